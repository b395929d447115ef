Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws page A of the building summary survey form onto g. The method first settles the run
    ''' mode held in PTypeChk, but only when PTypeChk is not already 1. It then lays out the form
    ''' from top to bottom: it moves the shared cursor InjiTop down row by row and draws fixed
    ''' labels, values from EhimeSyosiki and ruled lines. At several row boundaries it can return
    ''' early, which leaves the page drawn only down to that row. Any runtime error jumps to the
    ''' handler at the end, which draws a large "Print Error" mark.
    ''' </summary>
    Private Sub 建物概要調査表Ａ(ByVal g As Graphics)
        Dim ktt As String
        Dim htbs2 As Date
        ' Pen1 draws every ruled line on the page. Its Width is switched between 0.3 and 0.1
        ' before each group of lines, so each line takes whichever width was set last above it.
        Dim Pen1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0))) '仮の罫線用
        ' Brush1 is used only for the grey title bar in the non-2 header layout, where its colour
        ' is overwritten before filling.
        Dim Brush1 As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0))) '塗りつぶしブラシ
        Dim i As Integer 'ＦＯＲ用
        ' InjiTop is the vertical drawing cursor. It starts at the page top margin PTop, and every
        ' row below moves it further down the page.
        InjiTop = PTop
        Dim f_size As Single = 9
        ' insatuFont2 is disposed and rebuilt each time the size changes: 12 or 16 for the title,
        ' then 9 for the body. Only one instance is alive at any point.
        Dim insatuFont2 As New Font(InsatuFont, f_size, FontStyle.Regular)  '印刷用フォント
        Dim MojiSize As SizeF
        Dim MojiPosX As Single, MojiPosY As Single
        ' sf is a default StringFormat. Every MeasureString call passes it with a 5000-unit layout
        ' width, which is far wider than any single label, so measurements reflect unwrapped
        ' single-line text.
        Dim sf As New StringFormat
        ' Elements 1 to 4 of recF carry the grey bar's x, y, width and height into FillRectangle.
        ' Element 0 is not referenced.
        Dim recF(4) As Single

        ' From here on, any runtime error goes to ErrorInsatuHandler. That includes file reads,
        ' date conversion, registry reads, Base64 decoding and drawing calls. The handler replaces
        ' the rest of the form with the error mark.
        On Error GoTo ErrorInsatuHandler

        ' The mode check runs only while PTypeChk differs from 1. When PTypeChk is already 1 on
        ' entry, the block is skipped and drawing starts straight away with the header.
        If PTypeChk <> 1 Then
            ' Which source decides the mode depends on whether either of two helper executables
            ' sits in the application's startup folder. If one does, a work file and the list of
            ' running processes are consulted. If neither does, registry settings are read
            ' instead.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" _
            Or Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                ' If the work file is absent from TempPath, the mode simply becomes 1 and the
                ' process scan is skipped.
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                    'ファイルオープン
                    fileNO = FreeFile()

                    ' The file is opened for sequential text input. LineInput calls then take
                    ' whole lines in order.
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)

                    ' The work file is read as exactly three lines in a fixed order: a category
                    ' text, a value stored in USBID, and a date text. The date text is converted
                    ' to Date on assignment to htbs2, so a third line that is not a date raises an
                    ' error.
                    ktt = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    htbs2 = LineInput(fileNO)

                    ' The file is closed right after the three reads, before the slower process
                    ' scan, so it is not held open while the processes are enumerated.
                    FileClose(fileNO)
                    '区分チェック(一般、精密)
                    If ktt = "一般耐震診断" Then
                        ' The scan writes 1 for each process whose name does not match and stops
                        ' at the first matching one. PTypeChk therefore ends at 1 unless a process
                        ' named Ta5HspCk1 is running. In that case the date comparison alone
                        ' decides the value.
                        Dim activeProcessaa As System.Diagnostics.Process
                        For Each activeProcessaa In System.Diagnostics.Process.GetProcesses()
                            If activeProcessaa.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries between Datechk
                                ' and htbs2. Abs(...) < 1 is true only when both fall on the same
                                ' date. For example, 09:00 and 22:00 of one day give 0, while
                                ' 23:59 and 00:01 of the next day give 1 and so yield 1.
                                If Math.Abs(DateDiff("d", Datechk, htbs2)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                ' Leaving the loop here keeps the value just chosen. Otherwise the
                                ' next non-matching process would reset it to 1.
                                Exit For
                            End If
                            ' This line is reached for every process before the match. A later
                            ' match still overwrites it, so the final value depends only on
                            ' whether a match exists.
                            PTypeChk = 1
                        Next
                    Else
                        ' The second category runs the same scan against Ta5HspCk2 with its own
                        ' result value. Any category text other than the two tested ends in 1.
                        If ktt = "精密耐震診断" Then
                            Dim activeProcessbb As System.Diagnostics.Process
                            For Each activeProcessbb In System.Diagnostics.Process.GetProcesses()
                                If activeProcessbb.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, htbs2)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    Exit For
                                End If
                                PTypeChk = 1
                            Next

                        Else
                            PTypeChk = 1
                        End If
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                'レジストリより代入
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                ' The stored setting is Base64 text. It is decoded to bytes and then read back as
                ' UTF-8 text. A value that is not valid Base64 throws and is caught by
                ' ErrorInsatuHandler.
                Dim bytEncodedText() As Byte = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytEncodedText)

                ' The second setting is optional and is decoded only when non-empty, so a missing
                ' key leaves PASSWORD3 as an empty string without a decode attempt.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then

                Else
                    bytEncodedText = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytEncodedText)
                End If

                ' Time_PASSWORD(0) is rebuilt from scratch out of four settings, Ktsc01 to Ktsc04,
                ' taken in that order. Each setting adds Mid(KSht, TegWbb, TegWbb) only if it is
                ' exactly four characters long. A missing or wrong-length setting adds nothing,
                ' and the following pieces close up. For instance, with TegWbb equal to 2, "abcd"
                ' would add "bc".
                Time_PASSWORD(0) = ""
                Dim KSht As String = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(KSht) = 4 Then Time_PASSWORD(0) = Mid(KSht, TegWbb, TegWbb)
                KSht = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(KSht) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KSht, TegWbb, TegWbb)
                KSht = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(KSht) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KSht, TegWbb, TegWbb)
                KSht = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(KSht) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KSht, TegWbb, TegWbb)


                ' Time_PASSWORD(3) is assembled the same way from values ProNo01 to ProNo04 under
                ' the HKEY_CURRENT_USER subkey named by abkTaPw. If the subkey cannot be opened,
                ' Time_PASSWORD(3) stays empty.
                Time_PASSWORD(3) = ""
                Dim regkey As Microsoft.Win32.RegistryKey
                Dim PRCNo As String
                regkey = Microsoft.Win32.Registry.CurrentUser
                regkey = regkey.OpenSubKey(abkTaPw)
                If regkey Is Nothing Then

                Else
                    ' GetValue returns Nothing for a value name that does not exist. Len(Nothing)
                    ' is 0, so such a value fails the length test and adds nothing.
                    PRCNo = regkey.GetValue("ProNo01")
                    If Len(PRCNo) = 4 Then Time_PASSWORD(3) = Mid(PRCNo, TegWbb, TegWbb)
                    PRCNo = regkey.GetValue("ProNo02")
                    If Len(PRCNo) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(PRCNo, TegWbb, TegWbb)
                    PRCNo = regkey.GetValue("ProNo03")
                    If Len(PRCNo) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(PRCNo, TegWbb, TegWbb)
                    PRCNo = regkey.GetValue("ProNo04")
                    If Len(PRCNo) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(PRCNo, TegWbb, TegWbb)
                End If

                ' PTypeChk is set to 1 before the password routine runs, so it stays 1 unless
                ' PasswordCHK10 changes it. When PASSWORD1 is empty, the call is skipped and the
                ' value remains 1.
                PTypeChk = 1

                If PASSWORD1 <> "" Then
                    Call PasswordCHK10()
                End If
            End If

            ' Both branches meet here. A final mode of 1 closes the form.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If
        ' The header layout depends on HokokusyoBango. Report number 2 gets a single row holding
        ' the title plus municipality-name and receipt-number cells. Every other number gets a
        ' grey bar with the title centred across the full 180-unit width.
        If HokokusyoBango = 2 Then
            Pen1.Width = 0.3 '太い罫線
            InjiTop = PTop
            InjiWW1 = InjiTop
            g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop) '上
            f_size = 12
            insatuFont2.Dispose()
            insatuFont2 = New Font(InsatuFont, f_size, FontStyle.Regular)
            W = "□　建物概要調査表 Ａ　□"
            ' Here the measurement is used only for its height, to centre the 12-point title on
            ' the midline InjiTop + 5 of the 10-unit header row.
            MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
            MojiPosX = PLeft + 5
            ' Vertical centring subtracts half the text height from the row midline. For example,
            ' a height of 6 puts the text top at InjiTop + 5 - 3 = InjiTop + 2, so it sits within
            ' the 10-unit row.
            MojiPosY = InjiTop + 5 - (MojiSize.Height / 2)
            g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY) 'フォーム名称枠

            f_size = 9
            insatuFont2.Dispose()
            insatuFont2 = New Font(InsatuFont, f_size, FontStyle.Regular)

            W = "市町村名"
            MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
            ' The label is centred on 116.5, the midpoint of the cell between the dividers at 110
            ' and 123. For a measured width of 12, it starts at PLeft + 116.5 - 6 = PLeft + 110.5.
            MojiPosX = PLeft + 116.5 - (MojiSize.Width / 2)
            MojiPosY = InjiTop + 5 - (MojiSize.Height / 2)
            g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

            ' The municipality value is left-aligned 2 units inside the cell that starts at the
            ' divider at 123. The receipt-number value below follows the same rule from the
            ' divider at 158.
            W = EhimeSyosiki(454)
            MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
            MojiPosX = PLeft + 125
            MojiPosY = InjiTop + 5 - (MojiSize.Height / 2)
            g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

            W = "受付番号"
            MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
            MojiPosX = PLeft + 151.5 - (MojiSize.Width / 2)
            MojiPosY = InjiTop + 5 - (MojiSize.Height / 2)
            g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

            W = EhimeSyosiki(455)
            MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
            MojiPosX = PLeft + 160
            MojiPosY = InjiTop + 5 - (MojiSize.Height / 2)
            g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

            ' The cursor moves to the bottom of the header row before any rules are drawn. The
            ' vertical dividers then reach 10 units back up, spanning exactly this row.
            InjiTop = InjiTop + 10
            g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop) '上
            Pen1.Width = 0.1 '細い罫線
            g.DrawLine(Pen1, PLeft + 110, InjiTop - 10, PLeft + 110, InjiTop) '中
            g.DrawLine(Pen1, PLeft + 123, InjiTop - 10, PLeft + 123, InjiTop) '中
            g.DrawLine(Pen1, PLeft + 145, InjiTop - 10, PLeft + 145, InjiTop) '中
            g.DrawLine(Pen1, PLeft + 158, InjiTop - 10, PLeft + 158, InjiTop) '中
            g.DrawLine(Pen1, PLeft + 180, InjiTop - 10, PLeft + 180, InjiTop) '右
        Else
            Pen1.Width = 0.3 '太い罫線
            InjiTop = PTop
            InjiWW1 = InjiTop
            '塗りつぶし
            Brush1.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
            recF(1) = PLeft
            recF(2) = InjiTop
            recF(3) = 180
            recF(4) = 10
            g.FillRectangle(Brush1, recF(1), recF(2), recF(3), recF(4))
            g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop) '上
            f_size = 16
            insatuFont2.Dispose()
            insatuFont2 = New Font(InsatuFont, f_size, FontStyle.Regular)
            W = "建物概要調査表 Ａ"
            MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
            ' The title is centred over the full width. A measured width of 60 gives PLeft + (180
            ' - 60) / 2 = PLeft + 60.
            MojiPosX = PLeft + (180 - MojiSize.Width) / 2
            MojiPosY = InjiTop + 5 - (MojiSize.Height / 2)
            g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY) 'フォーム名称枠
            InjiTop = InjiTop + 10
            g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop) '上
            ' InjiWW1 still holds the bar's top, so the side borders span exactly the 10-unit bar.
            g.DrawLine(Pen1, PLeft, InjiWW1, PLeft, InjiTop) 'LEFT
            g.DrawLine(Pen1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop) 'RIGHT
        End If

        ' All body text from here is 9-point. "＊" is measured only to set MojiSize, whose height
        ' centres the labels drawn before any other measurement is taken.
        f_size = 9
        insatuFont2.Dispose()
        insatuFont2 = New Font(InsatuFont, f_size, FontStyle.Regular)
        W = "＊"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        Pen1.Width = 0.3 '太い罫線
        ' A 4-unit gap separates the header from the body table. InjiWW1 records the table's top
        ' edge so that the outer borders and the column line at 25 can be drawn back up to it once
        ' the last rows are known.
        InjiTop = InjiTop + 4
        InjiWW1 = InjiTop
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop) '上
        ' This gate recurs before several later rows. If PTypeChk holds one of the listed values,
        ' with two of them counting only when TaiShindan is 1, drawing continues. Otherwise
        ' Siyoban5 must be non-empty and PrintkakuninChk0 must equal its constant, or the method
        ' returns. Each later gate tests a different PrintkakuninChk variable against a different
        ' constant, so the first failing one decides where the page stops.
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
            ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk0 <> &H40 Then Exit Sub
        End If
        ' Each ordinary row is 5 units tall. The cursor advances 2.5 to the row's midline, text is
        ' centred on that midline, and a further 2.5 reaches the row's bottom rule. A row whose
        ' top is at 40 therefore has its text midline at 42.5 and its rule at 45.
        InjiTop = InjiTop + 2.5

        W = "調査年月日"
        MojiPosX = PLeft + 2
        ' No fresh measurement is taken here. The vertical offset reuses the height measured from
        ' "＊", which in the same 9-point font matches any single-line label.
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        ' Field values start at PLeft + 27, 2 units right of the column line at 25 that separates
        ' labels from values. That line is drawn after the table is finished.
        W = EhimeSyosiki(72)
        MojiPosX = PLeft + 27
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = EhimeSyosiki(0)
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        ' Each date part is centred in its own slot just before its unit character. The year is
        ' centred on 41.5 with "年" at 49, the month on 60.5 with "月" at 68, and the day on 79.5
        ' with "日" at 87.
        MojiPosX = PLeft + 41.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "年"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 49
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = EhimeSyosiki(1)
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 60.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "月"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 68
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = EhimeSyosiki(2)
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 79.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "日"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 87
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        ' The Western-calendar year from EhimeSyosiki(70) is shown after a "西暦 " prefix at x 100,
        ' to the right of the era-based date parts.
        W = "西暦 " & EhimeSyosiki(70)
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 100
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        ' InjiWW2 marks the bottom of the survey-date row. The thick vertical line at 115 drawn
        ' near the end of this table starts here, so the date row stays unbroken across the full
        ' width.
        InjiWW2 = InjiTop '増改工事線理用
        Pen1.Width = 0.1
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5
        W = "申込者氏名"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 2
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = EhimeSyosiki(3)
        MojiPosX = PLeft + 27
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        ' Radio-style options show a filled circle only when the stored flag text is exactly
        ' "True" and an open circle for anything else, including empty. Checkbox-style items
        ' further down use "■" or "□" and test for the text "1" instead.
        If EhimeSyosiki(282) = "True" Then
            W = "● 1"
        Else
            W = "○ 1"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        ' The usage markers are centred on x 145, with their labels starting at 152. Together they
        ' fill the block between the dividers at 140 and 180.
        MojiPosX = PLeft + 145 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "専用住宅"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 152
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        Pen1.Width = 0.1
        InjiTop = InjiTop + 2.5
        ' Rules in this block are split into a left part up to 115 and a right part from 140. The
        ' gap between 115 and 140 is left open because the usage label cell spans several rows.
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 115, InjiTop) '上
        g.DrawLine(Pen1, PLeft + 140, InjiTop, PLeft + 180, InjiTop) '上
        ' Same gate as before the survey-date row, this time tested against PrintkakuninChk6.
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
            ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk6 <> &H3F Then Exit Sub
        End If

        InjiTop = InjiTop + 2.5
        W = "申込者住所"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 2
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = EhimeSyosiki(4)
        MojiPosX = PLeft + 27
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "用　途"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        ' The usage label is centred on 127.5, midway between the dividers at 115 and 140.
        MojiPosX = PLeft + 127.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(283) = "True" Then
            W = "● 2"
        Else
            W = "○ 2"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 145 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "併用住宅"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 152
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 115, InjiTop) '上
        g.DrawLine(Pen1, PLeft + 140, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5
        W = "郵便番号"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 2
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = EhimeSyosiki(5)
        MojiPosX = PLeft + 27
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(284) = "True" Then
            W = "● 3"
        Else
            W = "○ 3"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 145 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "その他"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 152
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 115, InjiTop) '上
        g.DrawLine(Pen1, PLeft + 140, InjiTop, PLeft + 180, InjiTop) '上
        ' The divider at 150 reaches 15 units back, covering the three usage-option rows, and
        ' separates each marker from its label.
        g.DrawLine(Pen1, PLeft + 150, InjiTop - 15, PLeft + 150, InjiTop) '中

        ' Same gate, now against PrintkakuninChk4.
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
            ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk4 <> &H58 Then Exit Sub
        End If
        InjiTop = InjiTop + 2.5
        ' No new measurement is taken, so the phone label is centred using the height of the last
        ' measured text, "その他".
        W = "電話番号"
        MojiPosX = PLeft + 2
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = EhimeSyosiki(6)
        MojiPosX = PLeft + 27
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 115, InjiTop) '上
        ' Only the part from 115 to 180 gets a thick rule. It closes the usage block, while the
        ' left-hand contact rows continue with thin rules.
        Pen1.Width = 0.3
        g.DrawLine(Pen1, PLeft + 115, InjiTop, PLeft + 180, InjiTop) '中
        Pen1.Width = 0.1
        ' The divider at 140 reaches 20 units back, covering the four rows from the applicant-name
        ' row through the phone row.
        g.DrawLine(Pen1, PLeft + 140, InjiTop - 20, PLeft + 140, InjiTop) '中

        InjiTop = InjiTop + 2.5
        W = "所有区分"
        MojiPosX = PLeft + 2
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(280) = "True" Then
            W = "● 1"
        Else
            W = "○ 1"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        ' Ownership markers are centred on 30 and 75, with their labels at 37 and 82. The short
        ' dividers at 35, 70 and 80 drawn after the row separate these pieces.
        MojiPosX = PLeft + 30 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "持家"
        MojiPosX = PLeft + 37
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(281) = "True" Then
            W = "● 2"
        Else
            W = "○ 2"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 75 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "借家"
        MojiPosX = PLeft + 82
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "柱半間スパン・柱小径"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        ' The column-size heading is centred on 147.5, the midpoint of the block between 115 and
        ' 180.
        MojiPosX = PLeft + 147.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 115, InjiTop) '上
        g.DrawLine(Pen1, PLeft + 115, InjiTop, PLeft + 180, InjiTop) '中
        ' These dividers reach back 5 units, which is exactly the ownership row.
        g.DrawLine(Pen1, PLeft + 35, InjiTop - 5, PLeft + 35, InjiTop) '中
        g.DrawLine(Pen1, PLeft + 70, InjiTop - 5, PLeft + 70, InjiTop) '中
        g.DrawLine(Pen1, PLeft + 80, InjiTop - 5, PLeft + 80, InjiTop) '中

        InjiTop = InjiTop + 2.5
        W = "建物名称"
        MojiPosX = PLeft + 2
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = EhimeSyosiki(7)
        MojiPosX = PLeft + 27
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "半間スパン"
        MojiPosX = PLeft + 117
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = EhimeSyosiki(9)
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        ' The half-span value is centred on 165 with "cm" fixed at 170. The column-diameter value
        ' on the next row uses the same positions, so the two numbers line up.
        MojiPosX = PLeft + 165 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "cm"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 170
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 115, InjiTop) '上
        g.DrawLine(Pen1, PLeft + 115, InjiTop, PLeft + 180, InjiTop) '中

        ' Unlike the other gates, this one comes after the cursor has already moved to the
        ' location row's midline.
        InjiTop = InjiTop + 2.5
        ' Same gate, against PrintkakuninChk7.
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
            ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk7 <> &H39 Then Exit Sub
        End If
        W = "建物所在地"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 2
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = EhimeSyosiki(8)
        MojiPosX = PLeft + 27
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "柱小径"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 117
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = EhimeSyosiki(10)
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 165 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "cm"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 170
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        ' InjiWW3 marks the top of the roof and wall material block. The dividers at 130 and 140
        ' are later drawn from here down to the end of the exposed-frame rows.
        InjiWW3 = InjiTop
        Pen1.Width = 0.3
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop) '上
        Pen1.Width = 0.1
        ' The divider at 140 reaches back 10 units, covering the two column-size value rows.
        g.DrawLine(Pen1, PLeft + 140, InjiTop - 10, PLeft + 140, InjiTop) '上
        InjiTop = InjiTop + 2.5
        ' With report number 4 and a non-zero month in EhimeSyosiki(482), the label and value
        ' include a month. Otherwise only the year is shown. Val returns 0 for empty or
        ' non-numeric text, so a missing month falls back to the year-only form.
        If HokokusyoBango = 4 And Val(EhimeSyosiki(482)) <> 0 Then
            W = "竣工年月"
        Else
            W = "竣工年"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 2
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = ""
        ' Each era flag that is "True" overwrites the previous choice, so if several are set, the
        ' last one tested wins. If none is set, the prefix stays empty and only the year number is
        ' printed.
        If EhimeSyosiki(285) = "True" Then
            W = "明治 "
        End If
        If EhimeSyosiki(286) = "True" Then
            W = "大正 "
        End If
        If EhimeSyosiki(287) = "True" Then
            W = "昭和 "
        End If
        If EhimeSyosiki(288) = "True" Then
            W = "平成 "
        End If
        If EhimeSyosiki(310) = "True" Then
            W = "令和 "
        End If


        If HokokusyoBango = 4 And Val(EhimeSyosiki(482)) <> 0 Then
            ' For example, the Shōwa flag with year "55" and month "6" produces "昭和 55 年 6 月".
            W = W & EhimeSyosiki(11) & " 年 " & EhimeSyosiki(482) & " 月"
            MojiPosX = PLeft + 27
            MojiPosY = InjiTop - (MojiSize.Height / 2)
            g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        Else
            W = W & EhimeSyosiki(11) & " 年"
            MojiPosX = PLeft + 27
            MojiPosY = InjiTop - (MojiSize.Height / 2)
            g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        End If

        ' The Western year from EhimeSyosiki(71) is placed at 70, after the era-based completion
        ' text.
        W = "西暦 " & EhimeSyosiki(71)
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 70
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        ' This heading is written vertically, one character per 3.5 units at x 122.5. The first
        ' character sits on this row's midline and the others fall into the roof rows below,
        ' ending 10.5 units lower.
        W = "屋"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 122.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        W = "根"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 122.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop + 3.5 - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        W = "材"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 122.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop + 7 - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        W = "料"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 122.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop + 10.5 - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        ' A value of exactly "1" ticks the box. Any other text, including empty, leaves it open.
        If EhimeSyosiki(84) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 135 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "瓦葺き"
        MojiPosX = PLeft + 142
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        Pen1.Width = 0.1
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 115, InjiTop) '上
        ' Roof-block rules start at 130, leaving the cell from 115 to 130 unruled so the vertical
        ' heading passes through it.
        g.DrawLine(Pen1, PLeft + 130, InjiTop, PLeft + 180, InjiTop) '上
        ' Same gate, against PrintkakuninChk9.
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
            ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk9 <> &H2A Then Exit Sub
        End If

        InjiTop = InjiTop + 2.5
        W = "築年数"
        MojiPosX = PLeft + 2
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = EhimeSyosiki(12) & " 年"
        MojiPosX = PLeft + 27
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(85) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 135 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "スレート瓦"
        MojiPosX = PLeft + 142
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        Pen1.Width = 0.1
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 115, InjiTop) '上
        g.DrawLine(Pen1, PLeft + 130, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5
        W = "階数"
        MojiPosX = PLeft + 2
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        ' Val returns 0 for an empty or non-numeric floor count. In that case a blank slot "地下
        ' 階" is printed so the layout stays the same. Any non-zero count is inserted between the
        ' words.
        If Val(EhimeSyosiki(14)) = 0 Then
            W = "地下   階"
        Else
            W = "地下 " & EhimeSyosiki(14) & " 階"
        End If

        MojiPosX = PLeft + 27
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        If Val(EhimeSyosiki(13)) = 0 Then
            W = "地上   階"
        Else
            W = "地上 " & EhimeSyosiki(13) & " 階"
        End If

        MojiPosX = PLeft + 55
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(86) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 135 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "鉄板葺き"
        MojiPosX = PLeft + 142
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        ' InjiWW4 marks the top of the structure rows. The divider at 35 for those rows is drawn
        ' from here once the last structure row is finished.
        InjiWW4 = InjiTop '増改工事線理用
        Pen1.Width = 0.1
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 115, InjiTop) '上
        g.DrawLine(Pen1, PLeft + 130, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(80) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 30 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        ' TaiShindanKOHO values 1 to 3 choose one of three construction-method texts. Any other
        ' value leaves W holding the box character set just above, and that character is what gets
        ' drawn at 37.
        If TaiShindanKOHO = 1 Then
            W = "木造在来軸組工法"
        Else
            If TaiShindanKOHO = 2 Then
                W = "木造伝統的構法"
            Else
                If TaiShindanKOHO = 3 Then
                    W = "木造枠組壁工法"
                End If

            End If
        End If
        MojiPosX = PLeft + 37
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(87) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 135 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "シングル葺き"
        MojiPosX = PLeft + 142
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        Pen1.Width = 0.1
        ' These rules start at 25, leaving the label column open so the "構造" label cell spans the
        ' structure rows.
        g.DrawLine(Pen1, PLeft + 25, InjiTop, PLeft + 115, InjiTop) '上
        g.DrawLine(Pen1, PLeft + 130, InjiTop, PLeft + 180, InjiTop) '上

        ' Same gate, against PrintkakuninChk5.
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
            ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk5 <> &HC Then Exit Sub
        End If

        InjiTop = InjiTop + 2.5
        W = "構造"
        MojiPosX = PLeft + 2
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(81) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 30 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "一部RC、ブロック造（浴室のみ)"
        MojiPosX = PLeft + 37
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(107) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 135 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        ' The free-text roof material in EhimeSyosiki(480) is printed only when its "other" box is
        ' ticked. Otherwise only the empty box appears.
        If EhimeSyosiki(107) = "1" Then
            W = EhimeSyosiki(480)
            MojiPosX = PLeft + 142
            MojiPosY = InjiTop - (MojiSize.Height / 2)
            g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        End If

        InjiTop = InjiTop + 2.5
        Pen1.Width = 0.1
        g.DrawLine(Pen1, PLeft + 25, InjiTop, PLeft + 115, InjiTop) '上
        ' A thick rule from 115 to 180 ends the roof-material block. The structure rows on the
        ' left continue with thin rules.
        Pen1.Width = 0.3
        g.DrawLine(Pen1, PLeft + 115, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(82) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 30 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "地下室と見なされる車庫を有す"
        MojiPosX = PLeft + 37
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        ' The exterior-wall heading is stacked vertically in the same way as the roof heading, in
        ' the 115 to 130 cell.
        W = "外"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 122.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        W = "壁"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 122.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop + 3.5 - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        W = "材"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 122.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop + 7 - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        W = "料"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 122.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop + 10.5 - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(88) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 135 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "角波鉄板"
        MojiPosX = PLeft + 142
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        Pen1.Width = 0.1
        g.DrawLine(Pen1, PLeft + 25, InjiTop, PLeft + 115, InjiTop) '上
        g.DrawLine(Pen1, PLeft + 130, InjiTop, PLeft + 180, InjiTop) '上

        ' Same gate, against PrintkakuninChk1.
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
            ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk1 <> &H62 Then Exit Sub
        End If
        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(83) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 30 - (MojiSize.Width / 2)
        ' This box is centred between the two text lines. An offset of 1.75 is half the 3.5 line
        ' spacing, placing the box midway between the first line's midline and the second's.
        MojiPosY = InjiTop + 1.75 - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "平面的、断面的に異種構造部分を有するが、"
        MojiPosX = PLeft + 37
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        W = "木造部分で独立している"
        MojiPosX = PLeft + 37
        MojiPosY = InjiTop + 3.5 - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(89) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 135 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "板張り、合板張り"
        MojiPosX = PLeft + 142
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        Pen1.Width = 0.1
        g.DrawLine(Pen1, PLeft + 130, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5
        If EhimeSyosiki(90) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 135 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "ラスモルタル"
        MojiPosX = PLeft + 142
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        Pen1.Width = 0.3
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 115, InjiTop) '上
        Pen1.Width = 0.1
        ' The divider at 35 runs from InjiWW4 down to here, covering every structure row,
        ' including the two-line one.
        g.DrawLine(Pen1, PLeft + 35, InjiWW4, PLeft + 35, InjiTop) '上
        g.DrawLine(Pen1, PLeft + 130, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5
        W = "構造的"
        MojiPosX = PLeft + 2
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "特記事項"
        MojiPosX = PLeft + 2
        MojiPosY = InjiTop + 3.5 - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        ' The special-notes text and a value in text_moji are set before TextHenkan is called. The
        ' lines that are then found in SyokenPrint, counted by SyokenPrintCount, are printed
        ' starting at x 27.
        W = EhimeSyosiki(15)
        text_moji = &H36
        Call TextHenkan()
        ' The count is capped at 12 lines. At 3.5 spacing, the twelfth line's midline sits 38.5
        ' units below the first, inside the wall-material rows that follow, which have no rules on
        ' the left.
        If SyokenPrintCount > 12 Then SyokenPrintCount = 12

        For i = 1 To SyokenPrintCount
            MojiPosX = PLeft + 27
            ' Line i is placed 3.5 × (i − 1) below the first midline. For example, the third line
            ' is placed 7 units lower.
            MojiPosY = InjiTop + 3.5 * (i - 1) - (MojiSize.Height / 2)
            g.DrawString(SyokenPrint(i - 1), insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        Next i


        If EhimeSyosiki(91) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 135 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "窯業系サイディング"
        MojiPosX = PLeft + 142
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        Pen1.Width = 0.1
        g.DrawLine(Pen1, PLeft + 130, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5
        If EhimeSyosiki(92) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 135 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "金属サイディング"
        MojiPosX = PLeft + 142
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        Pen1.Width = 0.1
        g.DrawLine(Pen1, PLeft + 130, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5
        If EhimeSyosiki(93) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 135 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "土塗壁"
        MojiPosX = PLeft + 142
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        Pen1.Width = 0.1
        g.DrawLine(Pen1, PLeft + 130, InjiTop, PLeft + 180, InjiTop) '上

        ' Same gate, against PrintkakuninChk3.
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
            ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk3 <> &H2F Then Exit Sub
        End If
        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(108) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 135 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        ' The free-text wall material in EhimeSyosiki(481) is printed only when its "other" box in
        ' EhimeSyosiki(108) is ticked.
        If EhimeSyosiki(108) = "1" Then
            W = EhimeSyosiki(481)
            MojiPosX = PLeft + 142
            MojiPosY = InjiTop - (MojiSize.Height / 2)
            g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        End If

        InjiTop = InjiTop + 2.5
        Pen1.Width = 0.3
        g.DrawLine(Pen1, PLeft + 115, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5
        W = "樋の"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 122.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "種類"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 122.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop + 3.5 - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(94) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 135 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "塩ビ"
        MojiPosX = PLeft + 142
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        Pen1.Width = 0.1
        g.DrawLine(Pen1, PLeft + 130, InjiTop, PLeft + 180, InjiTop) '上

        ' Same gate, against PrintkakuninChk2.
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
            ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk2 <> &H23 Then Exit Sub
        End If
        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(95) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 135 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "鉄板"
        MojiPosX = PLeft + 142
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        Pen1.Width = 0.1
        g.DrawLine(Pen1, PLeft + 130, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5
        If EhimeSyosiki(109) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 135 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        ' The free-text gutter type in EhimeSyosiki(110) is printed only when its box in
        ' EhimeSyosiki(109) is ticked.
        If EhimeSyosiki(109) = "1" Then
            W = EhimeSyosiki(110)
            MojiPosX = PLeft + 142
            MojiPosY = InjiTop - (MojiSize.Height / 2)
            g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        End If

        InjiTop = InjiTop + 2.5
        Pen1.Width = 0.3
        g.DrawLine(Pen1, PLeft + 115, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5
        W = "露出し"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 122.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        W = "た躯体"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 122.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop + 3.5 - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(96) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 135 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "梁"
        MojiPosX = PLeft + 142
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        Pen1.Width = 0.1
        g.DrawLine(Pen1, PLeft + 130, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5
        If EhimeSyosiki(97) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 135 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "柱"
        MojiPosX = PLeft + 142
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        Pen1.Width = 0.1
        g.DrawLine(Pen1, PLeft + 130, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5
        If EhimeSyosiki(98) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 135 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "土台"
        MojiPosX = PLeft + 142
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        Pen1.Width = 0.3
        ' This closes the whole upper table. A thick bottom rule is drawn, then a thick line at
        ' 115 from InjiWW2, the bottom of the survey-date row. Thin lines follow at 25 from the
        ' table top in InjiWW1, and at 130 and 140 from the top of the material block in InjiWW3.
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop) '上
        g.DrawLine(Pen1, PLeft + 115, InjiWW2, PLeft + 115, InjiTop) '上
        Pen1.Width = 0.1
        g.DrawLine(Pen1, PLeft + 25, InjiWW1, PLeft + 25, InjiTop) '上
        g.DrawLine(Pen1, PLeft + 130, InjiWW3, PLeft + 130, InjiTop) '上
        g.DrawLine(Pen1, PLeft + 140, InjiWW3, PLeft + 140, InjiTop) '上
        ' Same gate, against PrintkakuninChk8. It decides whether the full-width note and the
        ' floor-area table are drawn.
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
            ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk8 <> &H13 Then Exit Sub
        End If
        InjiTop = InjiTop + 2.5
        W = "異種構造部分は、本診断対象外であり、木造部分のみ検討します"
        MojiPosX = PLeft + 2
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        ' InjiWW2 is reused here as the top of the floor-area table. The column lines at 50, 75,
        ' 105, 130 and 140 are drawn down from it at the end.
        InjiWW2 = InjiTop '増改工事線理用
        Pen1.Width = 0.3
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5
        W = "面　積"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 90 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "小屋物置等補正"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 117.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        ' An empty value or "1" in EhimeSyosiki(45) gives the first-floor span heading, while "2"
        ' and "3" give the second and third floor. Any other value leaves W holding the previous
        ' heading text, which is then drawn at 155.
        If EhimeSyosiki(45) = "" Then
            W = "１階短辺方向スパン"
        Else
            If EhimeSyosiki(45) = "1" Then
                W = "１階短辺方向スパン"
            Else
                If EhimeSyosiki(45) = "2" Then
                    W = "２階短辺方向スパン"
                Else
                    If EhimeSyosiki(45) = "3" Then
                        W = "３階短辺方向スパン"
                    End If

                End If
            End If
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 155 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        Pen1.Width = 0.1
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5
        W = "小屋裏利用"
        MojiPosX = PLeft + 2
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(289) = "True" Then
            W = "● 1"
        Else
            W = "○ 1"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 30 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "有り"
        MojiPosX = PLeft + 37
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "３階床面積"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 62.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        ' Only positive values are printed, formatted with two decimals: "45.5" becomes "45.50".
        ' Zero, negative, empty or non-numeric values leave just the unit. The text is
        ' right-aligned so its right edge falls at 92, just before the unit at 95.
        If Val(EhimeSyosiki(485)) > 0 Then
            W = Format(Val(EhimeSyosiki(485)), "0.00")
            MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
            MojiPosX = PLeft + 92 - MojiSize.Width
            MojiPosY = InjiTop - (MojiSize.Height / 2)
            g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        End If
        W = "m2"
        MojiPosX = PLeft + 95
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        ' The second area column is right-aligned at 119, with its unit at 122, under the heading
        ' centred at 117.5.
        If Val(EhimeSyosiki(486)) > 0 Then
            W = Format(Val(EhimeSyosiki(486)), "0.00")
            MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
            MojiPosX = PLeft + 119 - MojiSize.Width
            MojiPosY = InjiTop - (MojiSize.Height / 2)
            g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        End If
        W = "m2"
        MojiPosX = PLeft + 122
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        W = "スパン"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 135 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        ' The span length from EhimeSyosiki(20) is printed with " m" only when it is positive.
        If Val(EhimeSyosiki(20)) > 0 Then
            W = EhimeSyosiki(20) & " m"
            MojiPosX = PLeft + 142
            MojiPosY = InjiTop - (MojiSize.Height / 2)
            g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        End If

        InjiTop = InjiTop + 2.5
        Pen1.Width = 0.1
        ' This rule starts at 25, leaving the attic-use label cell open over its two option rows.
        g.DrawLine(Pen1, PLeft + 25, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5
        If EhimeSyosiki(290) = "True" Then
            W = "● 2"
        Else
            W = "○ 2"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 30 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "無し"
        MojiPosX = PLeft + 37
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "２階床面積"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 62.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If Val(EhimeSyosiki(16)) > 0 Then
            W = Format(Val(EhimeSyosiki(16)), "0.00")
            MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
            MojiPosX = PLeft + 92 - MojiSize.Width
            MojiPosY = InjiTop - (MojiSize.Height / 2)
            g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        End If
        W = "m2"
        MojiPosX = PLeft + 95
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If Val(EhimeSyosiki(37)) > 0 Then
            W = Format(Val(EhimeSyosiki(37)), "0.00")
            MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
            MojiPosX = PLeft + 119 - MojiSize.Width
            MojiPosY = InjiTop - (MojiSize.Height / 2)
            g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        End If
        W = "m2"
        MojiPosX = PLeft + 122
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(291) = "True" Then
            W = "● 1"
        Else
            W = "○ 1"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 135 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "６ｍ以上"
        MojiPosX = PLeft + 142
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        Pen1.Width = 0.1
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop) '上
        ' The dividers at 25 and 35 reach back 10 units, covering the two attic-use option rows.
        g.DrawLine(Pen1, PLeft + 25, InjiTop - 10, PLeft + 25, InjiTop) '中
        g.DrawLine(Pen1, PLeft + 35, InjiTop - 10, PLeft + 35, InjiTop) '中

        InjiTop = InjiTop + 2.5
        W = "１階床面積"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 62.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If Val(EhimeSyosiki(17)) > 0 Then
            W = Format(Val(EhimeSyosiki(17)), "0.00")
            MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
            MojiPosX = PLeft + 92 - MojiSize.Width
            MojiPosY = InjiTop - (MojiSize.Height / 2)
            g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        End If
        W = "m2"
        MojiPosX = PLeft + 95
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If Val(EhimeSyosiki(38)) > 0 Then
            W = Format(Val(EhimeSyosiki(38)), "0.00")
            MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
            MojiPosX = PLeft + 119 - MojiSize.Width
            MojiPosY = InjiTop - (MojiSize.Height / 2)
            g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        End If
        W = "m2"
        MojiPosX = PLeft + 122
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(292) = "True" Then
            W = "● 2"
        Else
            W = "○ 2"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 135 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "４ｍ以上６ｍ未満"
        MojiPosX = PLeft + 142
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        Pen1.Width = 0.1
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5
        W = "地階床面積"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 62.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If Val(EhimeSyosiki(18)) > 0 Then
            W = Format(Val(EhimeSyosiki(18)), "0.00")
            MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
            MojiPosX = PLeft + 92 - MojiSize.Width
            MojiPosY = InjiTop - (MojiSize.Height / 2)
            g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        End If
        W = "m2"
        MojiPosX = PLeft + 95
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(293) = "True" Then
            W = "● 3"
        Else
            W = "○ 3"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 135 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "４ｍ未満"
        MojiPosX = PLeft + 142
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        Pen1.Width = 0.1
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5
        W = "延べ床面積"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 62.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If Val(EhimeSyosiki(19)) > 0 Then
            W = Format(Val(EhimeSyosiki(19)), "0.00")
            MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
            MojiPosX = PLeft + 92 - MojiSize.Width
            MojiPosY = InjiTop - (MojiSize.Height / 2)
            g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        End If
        W = "m2"
        MojiPosX = PLeft + 95
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        Pen1.Width = 0.3
        InjiTop = InjiTop + 2.5
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop) '上
        ' The outer borders run from InjiWW1, the body table's top, so the left and right edges
        ' cover everything from the survey date down to the total floor area.
        g.DrawLine(Pen1, PLeft, InjiWW1, PLeft, InjiTop) 'LEFT
        g.DrawLine(Pen1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop) 'RIGHT

        g.DrawLine(Pen1, PLeft + 50, InjiWW2, PLeft + 50, InjiTop) 'LEFT
        g.DrawLine(Pen1, PLeft + 130, InjiWW2, PLeft + 130, InjiTop) 'RIGHT

        Pen1.Width = 0.1
        g.DrawLine(Pen1, PLeft + 75, InjiWW2, PLeft + 75, InjiTop) 'LEFT
        g.DrawLine(Pen1, PLeft + 105, InjiWW2, PLeft + 105, InjiTop) 'RIGHT

        ' The divider at 140 starts 5 units below InjiWW2. This leaves the span heading row
        ' unbroken from 130 to 180, while the markers and labels below stay separated.
        g.DrawLine(Pen1, PLeft + 140, InjiWW2 + 5, PLeft + 140, InjiTop) 'RIGHT

        Pen1.Width = 0.3
        ' A 4-unit gap separates the renovation table. InjiWW1 is reset to that table's top edge
        ' for its outer borders and its dividers at 10, 35, 90 and 115.
        InjiTop = InjiTop + 4
        InjiWW1 = InjiTop
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5
        ' The table's vertical title is stacked one character per 3.5 units at x 5, inside the
        ' 10-unit column bounded by the divider at 10. The eighth character sits 24.5 below the
        ' first.
        W = "増"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "築"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop + 3.5 - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "・"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop + 7 - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "改"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop + 10.5 - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "造"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop + 14 - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "等"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop + 17.5 - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "工"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop + 21 - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "事"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop + 24.5 - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "工事種別"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 22.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "工事の有無"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 62.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "施工年"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 102.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "工事内容"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 147.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        InjiTop = InjiTop + 2.5
        ' InjiWW2 now marks the top of the renovation data rows below the column headings. The
        ' dividers at 45, 65 and 75 start here, so the headings row stays unbroken over those
        ' columns.
        InjiWW2 = InjiTop '増改工事線理用
        Pen1.Width = 0.1
        g.DrawLine(Pen1, PLeft + 10, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5
        ' Each of the four renovation rows has the same layout. The work type is centred on 22.5,
        ' the yes and no markers on 40 and 70, the year starts at 93 and the description at 117.
        ' Each row reads its own pair of flags and three text fields.
        W = EhimeSyosiki(21)
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 22.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(294) = "True" Then
            W = "● 1"
        Else
            W = "○ 1"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 40 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "有"
        MojiPosX = PLeft + 53
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(295) = "True" Then
            W = "● 2"
        Else
            W = "○ 2"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 70 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "無"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 82.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = EhimeSyosiki(22)
        MojiPosX = PLeft + 93
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = EhimeSyosiki(23)
        MojiPosX = PLeft + 117
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(Pen1, PLeft + 10, InjiTop, PLeft + 180, InjiTop) '上
        InjiTop = InjiTop + 2.5
        W = EhimeSyosiki(24)

        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 22.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(296) = "True" Then
            W = "● 1"
        Else
            W = "○ 1"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 40 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "有"
        MojiPosX = PLeft + 53
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(297) = "True" Then
            W = "● 2"
        Else
            W = "○ 2"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 70 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "無"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 82.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = EhimeSyosiki(25)
        MojiPosX = PLeft + 93
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = EhimeSyosiki(26)
        MojiPosX = PLeft + 117
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(Pen1, PLeft + 10, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5
        W = EhimeSyosiki(27)
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 22.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(298) = "True" Then
            W = "● 1"
        Else
            W = "○ 1"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 40 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "有"
        MojiPosX = PLeft + 53
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(299) = "True" Then
            W = "● 2"
        Else
            W = "○ 2"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 70 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "無"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 82.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = EhimeSyosiki(28)
        MojiPosX = PLeft + 93
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = EhimeSyosiki(29)
        MojiPosX = PLeft + 117
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(Pen1, PLeft + 10, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5
        W = EhimeSyosiki(30)
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 22.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(300) = "True" Then
            W = "● 1"
        Else
            W = "○ 1"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 40 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "有"
        MojiPosX = PLeft + 53
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(301) = "True" Then
            W = "● 2"
        Else
            W = "○ 2"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 70 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "無"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 82.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = EhimeSyosiki(31)
        MojiPosX = PLeft + 93
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = EhimeSyosiki(32)
        MojiPosX = PLeft + 117
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(Pen1, PLeft + 10, InjiTop, PLeft + 180, InjiTop) '上

        g.DrawLine(Pen1, PLeft + 45, InjiWW2, PLeft + 45, InjiTop) '上
        g.DrawLine(Pen1, PLeft + 65, InjiWW2, PLeft + 65, InjiTop) '上
        g.DrawLine(Pen1, PLeft + 75, InjiWW2, PLeft + 75, InjiTop) '上

        ' The dividers at 90 and 115 start from InjiWW1, so they also cut through the headings
        ' row, separating the year and description headings.
        g.DrawLine(Pen1, PLeft + 90, InjiWW1, PLeft + 90, InjiTop)
        g.DrawLine(Pen1, PLeft + 115, InjiWW1, PLeft + 115, InjiTop) 'RIGHT

        InjiTop = InjiTop + 2.5
        W = "特記事項"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 22.5 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        ' The renovation notes go through the same TextHenkan line-splitting with a different
        ' text_moji value. At most three lines are printed, starting at x 37.
        W = EhimeSyosiki(33)
        text_moji = &H54
        Call TextHenkan()
        If SyokenPrintCount > 3 Then SyokenPrintCount = 3

        For i = 1 To SyokenPrintCount
            MojiPosX = PLeft + 37
            MojiPosY = InjiTop + 3.5 * (i - 1) - (MojiSize.Height / 2)
            g.DrawString(SyokenPrint(i - 1), insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        Next i

        ' This notes row is 12 units tall instead of 5: 2.5 to the first midline plus 9.5 more.
        ' That fits three lines whose midlines sit 2.5, 6 and 9.5 below the row top.
        InjiTop = InjiTop + 9.5
        Pen1.Width = 0.3
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop) '上

        Pen1.Width = 0.1
        ' The dividers at 10 and 35 run the full height of the renovation table, including its
        ' notes row.
        g.DrawLine(Pen1, PLeft + 10, InjiWW1, PLeft + 10, InjiTop) '上
        g.DrawLine(Pen1, PLeft + 35, InjiWW1, PLeft + 35, InjiTop) '上

        InjiTop = InjiTop + 2.5

        W = "災害履歴"
        MojiPosX = PLeft + 2
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(99) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 30 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "床下浸水、床上浸水"
        MojiPosX = PLeft + 37
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "住宅金融公庫"
        MojiPosX = PLeft + 92
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "融資有無"
        MojiPosX = PLeft + 92
        MojiPosY = InjiTop + 3.5 - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(302) = "True" Then
            W = "● 1"
        Else
            W = "○ 1"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 120 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "金融公庫融資有り"
        MojiPosX = PLeft + 127
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(Pen1, PLeft + 25, InjiTop, PLeft + 90, InjiTop) '上
        g.DrawLine(Pen1, PLeft + 115, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(100) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 30 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "火災、ボヤ"
        MojiPosX = PLeft + 37
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(303) = "True" Then
            W = "● 2"
        Else
            W = "○ 2"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 120 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "金融公庫融資無し"
        MojiPosX = PLeft + 127
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5

        Pen1.Width = 0.3
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop) '上
        ' The dividers reach back 10 units, covering the two disaster-history and loan rows.
        g.DrawLine(Pen1, PLeft + 90, InjiTop - 10, PLeft + 90, InjiTop) '上
        Pen1.Width = 0.1
        g.DrawLine(Pen1, PLeft + 115, InjiTop - 10, PLeft + 115, InjiTop) '上
        g.DrawLine(Pen1, PLeft + 125, InjiTop - 10, PLeft + 125, InjiTop) '上

        InjiTop = InjiTop + 2.5
        W = "設計図書の"
        MojiPosX = PLeft + 2
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "有無"
        MojiPosX = PLeft + 2
        MojiPosY = InjiTop + 3.5 - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(304) = "True" Then
            W = "● 1"
        Else
            W = "○ 1"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 30 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "図面有り、筋かい・接合金物の配置記入有り（平面図内に記入有り）"
        MojiPosX = PLeft + 37
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(Pen1, PLeft + 25, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5
        If EhimeSyosiki(305) = "True" Then
            W = "● 2"
        Else
            W = "○ 2"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 30 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "図面有り、筋かい・接合金物の配置記入無し（立面のみ記入含む）"
        MojiPosX = PLeft + 37
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(Pen1, PLeft + 25, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5
        If EhimeSyosiki(306) = "True" Then
            W = "● 3"
        Else
            W = "○ 3"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 30 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "図面無し"
        MojiPosX = PLeft + 37
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(Pen1, PLeft + 25, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5
        If EhimeSyosiki(307) = "True" Then
            W = "● 4"
        Else
            W = "○ 4"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 30 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "図面有り、筋かいの配置記入有り"
        MojiPosX = PLeft + 37
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(Pen1, PLeft + 25, InjiTop, PLeft + 180, InjiTop) '上

        InjiTop = InjiTop + 2.5
        If EhimeSyosiki(308) = "True" Then
            W = "● 5"
        Else
            W = "○ 5"
        End If
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = PLeft + 30 - (MojiSize.Width / 2)
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        W = "図面有り、筋かいの配置記入無し"
        MojiPosX = PLeft + 37
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        InjiTop = InjiTop + 2.5
        Pen1.Width = 0.3
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop) '上
        Pen1.Width = 0.1
        ' The divider at 35 reaches back 35 units. That covers the two disaster rows and the five
        ' design-document rows, separating their markers from their texts.
        g.DrawLine(Pen1, PLeft + 35, InjiTop - 35, PLeft + 35, InjiTop) '上

        InjiTop = InjiTop + 2.5

        W = "整備図面"
        MojiPosX = PLeft + 2
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        ' Each drawing type is shown as one string, with the box character joined to the name. The
        ' strings are placed at fixed 20-unit steps from 27, except the last at 130, which leaves
        ' room after the longer foundation-plan label.
        If EhimeSyosiki(101) = "1" Then
            W = "■平面図"
        Else
            W = "□平面図"
        End If
        MojiPosX = PLeft + 27
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(102) = "1" Then
            W = "■立面図"
        Else
            W = "□立面図"
        End If
        MojiPosX = PLeft + 47
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(103) = "1" Then
            W = "■矩計図"
        Else
            W = "□矩計図"
        End If
        MojiPosX = PLeft + 67
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        If EhimeSyosiki(104) = "1" Then
            W = "■梁伏図"
        Else
            W = "□梁伏図"
        End If
        MojiPosX = PLeft + 87
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        If EhimeSyosiki(105) = "1" Then
            W = "■基礎伏図"
        Else
            W = "□基礎伏図"
        End If
        MojiPosX = PLeft + 107
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)

        If EhimeSyosiki(106) = "1" Then
            W = "■軸組図"
        Else
            W = "□軸組図"
        End If
        MojiPosX = PLeft + 130
        MojiPosY = InjiTop - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Black, MojiPosX, MojiPosY)
        Pen1.Width = 0.3
        InjiTop = InjiTop + 2.5
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop) '上
        ' The outer borders run from InjiWW1, the renovation table's top, down to here, enclosing
        ' the renovation, disaster, loan, design-document and drawing rows.
        g.DrawLine(Pen1, PLeft, InjiWW1, PLeft, InjiTop) 'LEFT
        g.DrawLine(Pen1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop) 'RIGHT

        Pen1.Width = 0.1 '細い罫線
        ' The label column line at 25 reaches back 40 units. That covers the drawings row, the
        ' five design-document rows and the two disaster rows.
        g.DrawLine(Pen1, PLeft + 25, InjiTop - 40, PLeft + 25, InjiTop) '中

        ' On the normal path the font, pen and brush are disposed, and Exit Sub keeps execution
        ' from falling into the error handler below.
        insatuFont2.Dispose()
        Pen1.Dispose()
        Brush1.Dispose()
        Exit Sub
' The handler replaces the font with a 72-point bold one and draws "Print Error" in silver, 140
' units below PTop. It is centred on x 105 measured from the page origin rather than from PLeft.
' For example, a measured width of 100 places it at x 55. The method then ends without resuming
' the form.
ErrorInsatuHandler:
        f_size = 72
        insatuFont2.Dispose()
        insatuFont2 = New Font("ＭＳ ゴシック", f_size, FontStyle.Bold)
        W = "Print Error"
        MojiSize = g.MeasureString(W, insatuFont2, 5000, sf)
        MojiPosX = 105 - (MojiSize.Width / 2)
        MojiPosY = PTop + 140 - (MojiSize.Height / 2)
        g.DrawString(W, insatuFont2, Brushes.Silver, MojiPosX, MojiPosY) 'タイトル用フォント
        insatuFont2.Dispose()
        Pen1.Dispose()
        Brush1.Dispose()

    End Sub

End Class
