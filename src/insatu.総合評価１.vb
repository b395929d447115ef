' Draws the overall-evaluation page of a precise seismic diagnosis report onto a Graphics surface.
' All positions are page units relative to PLeft and PTop, and the shared cursor InjiTop moves
' down the page as each block is drawn. Before any drawing, PTypeChk is settled in one of two
' ways: a helper-process handshake through a work file, or registry values checked by
' PasswordCHK10. If it ends at 1, the form is asked to close. The page then holds a header, the
' weakest-floor verdict sentence, a per-floor score table with a legend (one of two layouts,
' chosen by HokokusyoBango), and a six-item damage checklist. Unless PTypeChk holds one of two
' values, the gates between blocks can end the output early.
Imports System.Drawing.Text.PrivateFontCollection
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Text
Partial Public Class insatu
    Inherits System.Windows.Forms.Form
    '************************************************************************************************
    '                                   総合評価
    '************************************************************************************************
    Private Sub 総合評価１(ByVal g As Graphics)

        ' Holds the first line of the work file, which is compared against the two diagnosis type
        ' names to decide which helper process must be running.
        Dim Mojinasi1 As String
        ' Element 0 keeps the lowest floor score found so far and element 1 keeps the judgement
        ' label that belongs to it. It is typed Object so that one array can hold both the number
        ' and the string.
        Dim Data1() As Object
        ' Holds the date read from the third line of the work file. Only its whole-day distance
        ' from Datechk matters.
        Dim fdatetime As Date
        ' Only indices 1 to 4 are used, as x, y, width and height of the grey title band. ReDim
        ' PbX(4) gives indices 0 to 4, so index 0 stays unused.
        Dim PbX() As Single
        Dim myfont As Font
        Dim i As Integer
        Dim FontSize As Single

        ' Used only to fill the grey title band in the non-2 header layout. Its colour is changed
        ' just before that fill.
        Dim gb As SolidBrush
        ' wide and high are measured again for every string, so that each string can be centred
        ' horizontally or vertically on a column or row midline.
        Dim wide As Single
        Dim high As Single
        'ペンの設定をします
        Dim pen1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))

        gb = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))

        ' The top-left drawing point computed for each string just before its DrawString call.
        Dim a As Single, b As Single
        FontSize = 9
        ' InsatuFont names the family for most text. On every size change the previous Font is
        ' disposed before a new one is made, so only one font object is alive at a time and Kaiho
        ' disposes the last one.
        myfont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        ' A default StringFormat shared by every MeasureString call. The 5000 layout width keeps
        ' measured strings on one line, so the returned width is the full single-line width.
        Dim sf As New StringFormat

        ReDim PbX(4)
        ReDim Data1(1)

        ' From here on, any runtime error (for example a bad date in the work file or invalid
        ' Base64) jumps to PrintError. There the page gets a watermark and the method then falls
        ' through to the disposal code.
        On Error GoTo PrintError
        ' The whole check runs only when PTypeChk is not already 1. When it is 1 on entry, control
        ' goes straight to the drawing code with the value unchanged.
        If PTypeChk <> 1 Then

            Dim PASS As String
            ' Choosing between the two checking modes: if either helper executable sits in the
            ' startup folder, the work-file handshake is used. Otherwise the registry values are
            ' read and handed to PasswordCHK10.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                ' When no work file exists in TempPath, PTypeChk becomes 1, and the form is asked
                ' to close further down.
                If Dir(TempPath & "Ta5work.DAT") <> "" Then

                    ' FreeFile returns an unused file number. It is stored in the shared field
                    ' fileNO and released by FileClose after the three reads.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    ' The work file is read as three lines in a fixed order: the diagnosis type
                    ' name, a value kept in the shared USBID field, and a date. Fewer lines or an
                    ' unparsable date raise an error that lands in PrintError.
                    Mojinasi1 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    fdatetime = CDate(LineInput(fileNO))
                    FileClose(fileNO)

                    ' The type name chooses which helper process has to be running and which value
                    ' PTypeChk receives. Any other name gives 1.
                    If Mojinasi1 = "一般耐震診断" Then
                        ' Every running process is scanned by name. ProcessName has no .exe
                        ' extension, so it is compared against the bare executable name.
                        For Each PP As Process In System.Diagnostics.Process.GetProcesses
                            If PP.ProcessName = "Ta5HspCk1" Then

                                ' DateDiff with "d" counts calendar-day boundaries, so the check
                                ' passes only when Datechk and the file date fall on the same
                                ' date. For example, 23:59 on one day against 00:01 on the next
                                ' gives 1 and fails.
                                If Math.Abs(DateDiff("d", Datechk, fdatetime)) < 1 Then
                                    ' Of the values this method can set, only the other diagnosis
                                    ' value below appears in the gate conditions later on. With
                                    ' this value the Siyoban5 and PrintkakuninChk gates still
                                    ' apply.
                                    PTypeChk = 859746220         '一般耐震診断の場合
                                Else
                                    PTypeChk = 1
                                End If
                                ' Leaves the loop as soon as the matching process is found, so the
                                ' fallback assignment after the loop is skipped. The label it
                                ' jumps to is an empty target just before the next branch.
                                GoTo ProcChk1
                            End If
                        Next
                        ' Reached only when the loop found no process with the required name.
                        PTypeChk = 1
ProcChk1:
                    ElseIf Mojinasi1 = "精密耐震診断" Then
                        For Each PP As Process In System.Diagnostics.Process.GetProcesses
                            If PP.ProcessName = "Ta5HspCk2" Then

                                If Math.Abs(DateDiff("d", Datechk, fdatetime)) < 1 Then
                                    ' This value is one of the two that every later gate tests, so
                                    ' with it all the Siyoban5 and PrintkakuninChk checks are
                                    ' bypassed and the whole page is drawn.
                                    PTypeChk = 859746225         '精密耐震診断の場合
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo ProcChk2
                            End If
                        Next
                        PTypeChk = 1
ProcChk2:
                    Else
                        ' A type name that matches neither diagnosis leaves PTypeChk at 1.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else '通常処理
                ' GetSetting reads the application-settings store using names held in the RG1REED,
                ' RG2REED and RG3REED fields. It returns an empty string when the value is absent.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")        '起動回数
                ' Close only asks the form to close and does not leave this method. With an empty
                ' value, the Base64 decode that follows yields an empty string, PasswordCHK10 is
                ' then skipped, and PTypeChk stays 1.
                If PASSWORD1 = "" Then
                    Me.Close()
                End If

                '文字列をデコードする
                Dim bs As Byte() = Convert.FromBase64String(PASSWORD1)

                '結果表示
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bs)

                ' The second stored value is optional. Empty is left as it is, and anything else
                ' is Base64-decoded to UTF-8 text the same way as the first. Text that is not
                ' valid Base64 raises an error that goes to PrintError.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")        'フラグ等
                If PASSWORD3 = "" Then

                Else
                    '文字列をデコードする
                    bs = Convert.FromBase64String(PASSWORD3)

                    '結果表示
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(bs)
                End If

                ' Time_PASSWORD(0) is built by concatenating one slice from each of four numbered
                ' settings. A setting counts only when it is exactly four characters long, so
                ' missing or malformed ones are silently left out and the result can be shorter.
                Time_PASSWORD(0) = ""
                ' Each of the four reads pairs GetSetting with a fixed application and section
                ' name and a numbered key, with an empty default when absent.
                PASS = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(PASS) = 4 Then
                    ' Mid takes TegWbb as both start and length. For example, with TegWbb = 2 and
                    ' the value "ABCD" the slice is "BC".
                    Time_PASSWORD(0) = Mid(PASS, TegWbb, TegWbb)
                End If
                PASS = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(PASS) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(PASS, TegWbb, TegWbb)
                End If
                PASS = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(PASS) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(PASS, TegWbb, TegWbb)
                End If
                PASS = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(PASS) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(PASS, TegWbb, TegWbb)
                End If

                ' Time_PASSWORD(3) is built by the same four-slice scheme, this time from raw
                ' registry values under a current-user subkey.
                Time_PASSWORD(3) = ""
                Dim RG As Microsoft.Win32.RegistryKey
                RG = Microsoft.Win32.Registry.CurrentUser    ' キーCurrentUserを開く

                ' キーCurrentUser\abkTaPwを開く
                RG = RG.OpenSubKey(abkTaPw)
                ' OpenSubKey returns Nothing when the subkey does not exist. In that case
                ' Time_PASSWORD(3) stays empty.
                If RG Is Nothing Then

                Else
                    ' GetValue returns Object, which is converted to String here. A missing value
                    ' comes back as Nothing, Len gives 0, and that slice is skipped.
                    PASS = RG.GetValue("ProNo01")
                    If Len(PASS) = 4 Then
                        Time_PASSWORD(3) = Mid(PASS, TegWbb, TegWbb)
                    End If

                    PASS = RG.GetValue("ProNo02")
                    If Len(PASS) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(PASS, TegWbb, TegWbb)
                    End If

                    PASS = RG.GetValue("ProNo03")
                    If Len(PASS) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(PASS, TegWbb, TegWbb)
                    End If

                    PASS = RG.GetValue("ProNo04")
                    If Len(PASS) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(PASS, TegWbb, TegWbb)
                    End If

                End If
                ' PTypeChk is reset to 1 before the check, so it stays 1 unless PasswordCHK10
                ' changes it. PasswordCHK10 is only called when the first decoded value is
                ' non-empty.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK10()
                End If
            End If

            ' The close request does not end this method, so the drawing code below still runs on
            ' g.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If


        ' With HokokusyoBango 2 the header is a ruled row holding a small title plus municipality
        ' and reception-number cells. Any other value gives a large centred title on a grey band.
        If HokokusyoBango = 2 Then
            pen1.Width = 0.3

            ' InjiTop is the shared vertical cursor. InjiWW1 remembers where the current box
            ' started, so its side borders can be drawn from that point down once the box is
            ' complete.
            InjiTop = PTop
            InjiWW1 = InjiTop
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
            FontSize = 12
            myfont.Dispose()
            myfont = New Font(InsatuFont, FontSize, FontStyle.Regular)
            W = "□　耐震精密診断法１による総合評価　□"
            ' The header row is 10 units tall, and each string is centred vertically on its
            ' midline, InjiTop + 5. For example, with high = 5 the text top lands at InjiTop +
            ' 2.5.
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 5
            b = InjiTop + 5 - high / 2
            g.DrawString(W, myfont, Brushes.Black, a, b)

            FontSize = 9
            myfont.Dispose()
            myfont = New Font(InsatuFont, FontSize, FontStyle.Regular)

            W = "市町村名"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            ' Centred at 116.5, the midpoint of the cell between the dividers at 110 and 123 drawn
            ' below.
            a = PLeft + 116.5 - wide / 2
            b = InjiTop + 5 - high / 2
            g.DrawString(W, myfont, Brushes.Black, a, b)

            ' EhimeSyosiki entries 454 and 455 supply the municipality and reception-number text,
            ' per the trailing comments.
            W = EhimeSyosiki(454)       '市町村
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            ' The value sits left-aligned 2 units to the right of the divider at 123.
            a = PLeft + 125
            b = InjiTop + 5 - high / 2
            g.DrawString(W, myfont, Brushes.Black, a, b)


            W = "受付番号"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            ' Centred at 151.5, the midpoint of the cell between the dividers at 145 and 158.
            a = PLeft + 151.5 - wide / 2
            b = InjiTop + 5 - high / 2
            g.DrawString(W, myfont, Brushes.Black, a, b)

            W = EhimeSyosiki(455)       '受付番号
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            ' Left-aligned 2 units to the right of the divider at 158.
            a = PLeft + 160
            b = InjiTop + 5 - high / 2
            g.DrawString(W, myfont, Brushes.Black, a, b)

            InjiTop = InjiTop + 10
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
            pen1.Width = 0.1
            ' The dividers run from InjiTop - 10 back up to the top of the row, which is why they
            ' can only be drawn after the cursor has advanced.
            g.DrawLine(pen1, PLeft + 110, InjiTop - 10, PLeft + 110, InjiTop)
            g.DrawLine(pen1, PLeft + 123, InjiTop - 10, PLeft + 123, InjiTop)
            g.DrawLine(pen1, PLeft + 145, InjiTop - 10, PLeft + 145, InjiTop)
            g.DrawLine(pen1, PLeft + 158, InjiTop - 10, PLeft + 158, InjiTop)
            g.DrawLine(pen1, PLeft + 180, InjiTop - 10, PLeft + 180, InjiTop)
        Else
            pen1.Width = 0.3

            InjiTop = PTop
            InjiWW1 = InjiTop
            ' The shared brush is recoloured to light grey for the band. FromOle turns the RGB
            ' integer into a Color.
            gb.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
            PbX(1) = PLeft
            PbX(2) = InjiTop
            PbX(3) = 180
            PbX(4) = 10
            ' The band is 180 wide and 10 tall, matching the title row. It is filled before the
            ' border lines so that those lines are drawn on top of it.
            g.FillRectangle(gb, PbX(1), PbX(2), PbX(3), PbX(4))
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
            FontSize = 16
            myfont.Dispose()
            myfont = New Font(InsatuFont, FontSize, FontStyle.Regular)
            W = "耐震精密診断法１による総合評価"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            ' Centres the title across the 180-unit width. For example, with wide = 100 the text
            ' starts at PLeft + 40.
            a = PLeft + (180 - wide) / 2
            b = InjiTop + 5 - high / 2
            g.DrawString(W, myfont, Brushes.Black, a, b)
            InjiTop = InjiTop + 10
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

            ' These side borders close the title box, running from its top (InjiWW1) to its bottom
            ' (InjiTop).
            g.DrawLine(pen1, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(pen1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        End If

        ' Leaves a 10-unit gap after the header and opens the verdict box with its top border.
        InjiTop = InjiTop + 10
        pen1.Width = 0.3
        InjiWW1 = InjiTop
        g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' This is the first of several gates. Unless PTypeChk is one of the two listed values,
        ' drawing stops here when Siyoban5 is empty or PrintkakuninChk3 is not 47. Each later gate
        ' checks a different PrintkakuninChk field against its own number.
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 Then
            If Siyoban5 = "" Or PrintkakuninChk3 <> 47 Then     '保証判定が未入力なら
                Exit Sub
            End If
        End If

        ' Rows in the rest of the page are 7 units tall. The cursor is moved to a row's midline
        ' (3.5 down), text is centred on it, and the next 3.5 reaches the row's bottom line.
        InjiTop = InjiTop + 3.5  '耐震精密診断法１による総合評価

        ' Running minimum across floors and directions. It starts with the first-floor X score and
        ' is replaced only by a strictly lower one, so on a tie the earlier entry and its label
        ' are kept. For example, 1F X 0.8, 1F Y 0.6 and 2F X 0.6 leave 0.6 with the 1F Y label.
        Data1(0) = 0
        ' Val reads only the leading numeric part of the label text. A blank or non-numeric label
        ' counts as 0, which then becomes the minimum.
        Data1(0) = Val(maincad.Label精評1階X点.Text)
        Data1(1) = maincad.Label精評1階X判定.Text
        If Data1(0) > Val(maincad.Label精評1階Y点.Text) Then
            Data1(0) = Val(maincad.Label精評1階Y点.Text)
            Data1(1) = maincad.Label精評1階Y判定.Text
        End If

        ' Kaidate 0 compares only the first floor and 1 stops after the second floor. Any other
        ' value also includes the third floor.
        If Kaidate = 0 Then
            GoTo syosikigo2
        End If

        If Data1(0) > Val(maincad.Label精評2階X点.Text) Then
            Data1(0) = Val(maincad.Label精評2階X点.Text)
            Data1(1) = maincad.Label精評2階X判定.Text
        End If
        If Data1(0) > Val(maincad.Label精評2階Y点.Text) Then
            Data1(0) = Val(maincad.Label精評2階Y点.Text)
            Data1(1) = maincad.Label精評2階Y判定.Text
        End If

        If Kaidate = 1 Then
            GoTo syosikigo2
        End If

        If Data1(0) > Val(maincad.Label精評3階X点.Text) Then
            Data1(0) = Val(maincad.Label精評3階X点.Text)
            Data1(1) = maincad.Label精評3階X判定.Text
        End If
        If Data1(0) > Val(maincad.Label精評3階Y点.Text) Then
            Data1(0) = Val(maincad.Label精評3階Y点.Text)
            Data1(1) = maincad.Label精評3階Y判定.Text
        End If
syosikigo2:
        FontSize = 10.5
        myfont.Dispose()
        myfont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Regular)
        ' The judgement label that belongs to the lowest score is inserted into the verdict
        ' sentence.
        W = "この住宅は、建築基準法の想定する大地震で、" & Data1(1) & "。"
        high = g.MeasureString(W, myfont, 5000, sf).Height
        wide = g.MeasureString(W, myfont, 5000, sf).Width
        a = PLeft + (180 - wide) / 2
        ' The sentence is centred on the cursor and the row is closed 3.5 lower, giving the same
        ' 7-unit row height used throughout.
        b = InjiTop - high / 2 - 0
        g.DrawString(W, myfont, Brushes.Black, a, b)
        InjiTop = InjiTop + 3.5
        g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Closes the verdict box with side borders from its top border down to the line just
        ' drawn.
        g.DrawLine(pen1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(pen1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' Leaves a 10-unit gap before the per-floor section heading.
        InjiTop = InjiTop + 10

        FontSize = 10.5
        myfont.Dispose()
        myfont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        W = "各階の上部構造"
        high = g.MeasureString(W, myfont, 5000, sf).Height
        wide = g.MeasureString(W, myfont, 5000, sf).Width
        a = PLeft + 5
        b = InjiTop - high / 2 - 0
        g.DrawString(W, myfont, Brushes.Black, a, b)

        ' Only when Kouzoutai is above 1 is a second string drawn right-aligned on the heading
        ' line. A value of 1.5 or 1.25 selects the class text.
        If Kouzoutai > 1 Then      '0 5 'Ｉ型 Ⅱ型　Ⅲ型　最低評点が1.25倍以下は内容較正不可 
            If Kouzoutai = 1.5 Then
                W = "官庁施設耐震安全性 = Ⅰ類"
            End If
            If Kouzoutai = 1.25 Then
                W = "官庁施設耐震安全性 = Ⅱ類"
            End If
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            ' Right-aligned so that the string ends exactly at the right border, PLeft + 180.
            a = PLeft + 180 - wide
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)

        End If

        ' Gate before the score table, using PrintkakuninChk2 and its expected value 35.
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 Then
            If Siyoban5 = "" Or PrintkakuninChk2 <> 35 Then     '保証判定が未入力なら
                Exit Sub
            End If
        End If

        FontSize = 9
        myfont.Dispose()
        myfont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        pen1.Width = 0.3

        ' Opens the score table. InjiWW1 marks the table top, so the column dividers drawn at the
        ' end can span every row at once.
        InjiTop = InjiTop + 3.5
        InjiWW1 = InjiTop
        g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "階"
        high = g.MeasureString(W, myfont, 5000, sf).Height
        wide = g.MeasureString(W, myfont, 5000, sf).Width
        ' The header centres at 15, 45, 80 and 140 sit in the columns split by the dividers at 30,
        ' 60 and 100, which are drawn after the last floor.
        a = PLeft + 15 - wide / 2
        b = InjiTop - high / 2 - 0
        g.DrawString(W, myfont, Brushes.Black, a, b)
        W = "方　向"
        high = g.MeasureString(W, myfont, 5000, sf).Height
        wide = g.MeasureString(W, myfont, 5000, sf).Width
        a = PLeft + 45 - wide / 2
        b = InjiTop - high / 2 - 0
        g.DrawString(W, myfont, Brushes.Black, a, b)
        W = "上部構造評点"
        high = g.MeasureString(W, myfont, 5000, sf).Height
        wide = g.MeasureString(W, myfont, 5000, sf).Width
        a = PLeft + 80 - wide / 2
        b = InjiTop - high / 2 - 0
        g.DrawString(W, myfont, Brushes.Black, a, b)

        ' HokokusyoBango 3 builds each verdict from the score using the 1.0 and 0.7 thresholds,
        ' followed by a three-band legend. Any other value prints the judgement labels taken from
        ' maincad, followed by a four-band legend.
        If HokokusyoBango = 3 Then
            W = "耐震性の判断"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 140 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)

            pen1.Width = 0.1

            InjiTop = InjiTop + 3.5
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

            ' Floors are printed from the top floor down. Kaidate 0 jumps straight to the first
            ' floor and 1 jumps to the second, so the upper-floor rows are skipped without
            ' reserving space for them.
            If Kaidate = 0 Then
                GoTo syosikigo4_1
            End If

            If Kaidate = 1 Then
                GoTo syosikigo4_3
            End If

            InjiTop = InjiTop + 3.5
            W = "３階"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 15 - wide / 2
            ' The floor label is drawn 3.5 below the X row midline, which centres it across that
            ' floor's X and Y rows.
            b = InjiTop + 3.5 - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = "Ｘ"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 45 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = maincad.Label精評3階X点.Text     'X
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 80 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)

            ' A gate inside the third-floor block, so the output can stop after the X score and
            ' before its verdict text.
            If PTypeChk <> 859746225 And PTypeChk <> 759746315 Then
                If Siyoban5 = "" Or PrintkakuninChk6 <> 63 Then     '保証判定が未入力なら
                    Exit Sub
                End If
            End If

            ' Score bands: 1 or more gives low likelihood of collapse, 0.7 up to but below 1 gives
            ' possible collapse, and below 0.7 gives high likelihood. For example, 0.85 falls in
            ' the middle band, and a blank label counts as 0, which gives high likelihood.
            If Val(W) >= 1 Then
                W = "倒壊し又は崩壊する可能性が低い"
            ElseIf Val(W) >= 0.7 Then
                W = "倒壊し又は崩壊する可能性がある"
            Else
                W = "倒壊し又は崩壊する可能性が高い"
            End If

            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 110
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)

            pen1.Width = 0.1
            InjiTop = InjiTop + 3.5
            ' This thin line starts at 30, so it separates the X and Y rows without cutting
            ' through the shared floor-label cell.
            g.DrawLine(pen1, PLeft + 30, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "Ｙ"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 45 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = maincad.Label精評3階Y点.Text     'Y
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 80 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)

            If Val(W) >= 1 Then
                W = "倒壊し又は崩壊する可能性が低い"
            ElseIf Val(W) >= 0.7 Then
                W = "倒壊し又は崩壊する可能性がある"
            Else
                W = "倒壊し又は崩壊する可能性が高い"
            End If

            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 110
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            pen1.Width = 0.1

            InjiTop = InjiTop + 3.5
            ' A full-width line marks the end of one floor and the start of the next.
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
syosikigo4_3:
            ' The gate sits right after the label, so both the three-storey path and the
            ' two-storey jump pass through it before the second floor is printed.
            If PTypeChk <> 859746225 And PTypeChk <> 759746315 Then
                If Siyoban5 = "" Or PrintkakuninChk0 <> 64 Then     '保証判定が未入力なら
                    Exit Sub
                End If
            End If

            InjiTop = InjiTop + 3.5
            W = "２階"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 15 - wide / 2
            b = InjiTop + 3.5 - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = "Ｘ"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 45 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = maincad.Label精評2階X点.Text     'X
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 80 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)

            If Val(W) >= 1 Then
                W = "倒壊し又は崩壊する可能性が低い"
            ElseIf Val(W) >= 0.7 Then
                W = "倒壊し又は崩壊する可能性がある"
            Else
                W = "倒壊し又は崩壊する可能性が高い"
            End If

            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 110
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            pen1.Width = 0.1

            InjiTop = InjiTop + 3.5
            g.DrawLine(pen1, PLeft + 30, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "Ｙ"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 45 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = maincad.Label精評2階Y点.Text     'Y
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 80 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)

            If Val(W) >= 1 Then
                W = "倒壊し又は崩壊する可能性が低い"
            ElseIf Val(W) >= 0.7 Then
                W = "倒壊し又は崩壊する可能性がある"
            Else
                W = "倒壊し又は崩壊する可能性が高い"
            End If

            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 110
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)

            pen1.Width = 0.1

            InjiTop = InjiTop + 3.5
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
syosikigo4_1:
            InjiTop = InjiTop + 3.5
            W = "１階"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 15 - wide / 2
            b = InjiTop + 3.5 - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = "Ｘ"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 45 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = maincad.Label精評1階X点.Text     'X
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 80 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            ' Same three-band classification as the upper floors, applied to the first-floor X
            ' score.
            If Val(W) >= 1 Then
                W = "倒壊し又は崩壊する可能性が低い"
            ElseIf Val(W) >= 0.7 Then
                W = "倒壊し又は崩壊する可能性がある"
            Else
                W = "倒壊し又は崩壊する可能性が高い"
            End If
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 110
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)

            ' A gate in the middle of the first floor: the Y row is printed only when the check
            ' passes.
            If PTypeChk <> 859746225 And PTypeChk <> 759746315 Then
                If Siyoban5 = "" Or PrintkakuninChk4 <> 88 Then     '保証判定が未入力なら
                    Exit Sub
                End If
            End If

            pen1.Width = 0.1

            InjiTop = InjiTop + 3.5
            g.DrawLine(pen1, PLeft + 30, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "Ｙ"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 45 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = maincad.Label精評1階Y点.Text     'Y
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 80 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            If Val(W) >= 1 Then
                W = "倒壊し又は崩壊する可能性が低い"
            ElseIf Val(W) >= 0.7 Then
                W = "倒壊し又は崩壊する可能性がある"
            Else
                W = "倒壊し又は崩壊する可能性が高い"
            End If

            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 110
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            ' The bottom of the score table uses the thicker pen, matching the outer border.
            pen1.Width = 0.3

            InjiTop = InjiTop + 3.5
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

            ' Outer side borders of the score table, from the top marked at its header down to the
            ' current cursor.
            g.DrawLine(pen1, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(pen1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

            pen1.Width = 0.1
            ' The column dividers are drawn once over the full table height, which is why they
            ' wait until the last row is done.
            g.DrawLine(pen1, PLeft + 30, InjiWW1, PLeft + 30, InjiTop)
            g.DrawLine(pen1, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)
            g.DrawLine(pen1, PLeft + 100, InjiWW1, PLeft + 100, InjiTop)
            pen1.Width = 0.3

            ' Leaves a 4-unit gap and opens the legend box, resetting InjiWW1 to its top.
            InjiTop = InjiTop + 4
            InjiWW1 = InjiTop
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

            ' Gate before the legend, using PrintkakuninChk7 and its expected value 57.
            If PTypeChk <> 859746225 And PTypeChk <> 759746315 Then
                If Siyoban5 = "" Or PrintkakuninChk7 <> 57 Then     '保証判定が未入力なら
                    Exit Sub
                End If
            End If

            InjiTop = InjiTop + 3.5
            W = "上部構造評点"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 30 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)

            W = "耐震性の判断"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 120 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)

            InjiTop = InjiTop + 3.5
            pen1.Width = 0.1
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5
            ' The legend rows restate the same 1.0 and 0.7 thresholds used for the verdicts above.
            W = "1.0 以上"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 30 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = "地震の震動及び衝撃に対して、倒壊し又は崩壊する可能性が低い。"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 120 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            pen1.Width = 0.1

            InjiTop = InjiTop + 3.5
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

            If PTypeChk <> 859746225 And PTypeChk <> 759746315 Then
                ' A gate between the first and second legend rows, so the legend can end after its
                ' top band.
                If Siyoban5 = "" Or PrintkakuninChk1 <> 98 Then     '保証判定が未入力なら
                    Exit Sub
                End If
            End If

            InjiTop = InjiTop + 3.5
            W = "0.7 以上 ～ 1.0 未満"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 30 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = "地震の震動及び衝撃に対して、倒壊し又は崩壊する可能性がある。"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 120 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)

            InjiTop = InjiTop + 3.5
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "0.7 未満"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 30 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = "地震の震動及び衝撃に対して、倒壊し又は崩壊する可能性が高い。"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 120 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)

            pen1.Width = 0.3

            InjiTop = InjiTop + 3.5
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(pen1, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(pen1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

            pen1.Width = 0.1
            ' The legend has only one inner divider, at 60, between the score-range column and the
            ' description column.
            g.DrawLine(pen1, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)
        Else
            ' In this layout the fourth column is headed as a judgement, and its cells are filled
            ' with label text from maincad rather than computed here.
            W = "判　　　　定"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 140 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)

            If PTypeChk <> 859746225 And PTypeChk <> 759746315 Then
                ' Gate right after the table header, using PrintkakuninChk8 and its expected value
                ' 19.
                If Siyoban5 = "" Or PrintkakuninChk8 <> 19 Then     '保証判定が未入力なら
                    Exit Sub
                End If
            End If

            pen1.Width = 0.1

            InjiTop = InjiTop + 3.5
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

            ' The same top-floor-down order with the same Kaidate jumps as the other layout.
            If Kaidate = 0 Then
                GoTo syosikigo5_1
            End If

            If Kaidate = 1 Then
                GoTo syosikigo5_2
            End If

            InjiTop = InjiTop + 3.5
            W = "３階"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 15 - wide / 2
            b = InjiTop + 3.5 - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = "Ｘ"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 45 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = maincad.Label精評3階X点.Text     'X
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 80 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            ' The judgement is printed as given by maincad, with no threshold check in this
            ' method.
            W = maincad.Label精評3階X判定.Text
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 110
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)

            pen1.Width = 0.1
            InjiTop = InjiTop + 3.5
            g.DrawLine(pen1, PLeft + 30, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "Ｙ"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 45 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = maincad.Label精評3階Y点.Text     'Y
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 80 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = maincad.Label精評3階Y判定.Text
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 110
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            pen1.Width = 0.1

            InjiTop = InjiTop + 3.5
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
syosikigo5_2:
            InjiTop = InjiTop + 3.5
            W = "２階"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 15 - wide / 2
            b = InjiTop + 3.5 - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)

            ' This gate sits after the second-floor label but before its scores, so an early stop
            ' leaves just the label printed.
            If PTypeChk <> 859746225 And PTypeChk <> 759746315 Then
                If Siyoban5 = "" Or PrintkakuninChk5 <> 12 Then     '保証判定が未入力なら
                    Exit Sub
                End If
            End If

            W = "Ｘ"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 45 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = maincad.Label精評2階X点.Text     'X
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 80 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = maincad.Label精評2階X判定.Text
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 110
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            pen1.Width = 0.1

            InjiTop = InjiTop + 3.5
            g.DrawLine(pen1, PLeft + 30, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "Ｙ"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 45 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = maincad.Label精評2階Y点.Text     'Y
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 80 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = maincad.Label精評2階Y判定.Text
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 110
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)

            pen1.Width = 0.1

            InjiTop = InjiTop + 3.5
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
syosikigo5_1:
            InjiTop = InjiTop + 3.5
            W = "１階"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 15 - wide / 2
            b = InjiTop + 3.5 - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)

            ' Same placement for the first floor: label printed, then the gate, then the X and Y
            ' rows.
            If PTypeChk <> 859746225 And PTypeChk <> 759746315 Then
                If Siyoban5 = "" Or PrintkakuninChk9 <> 42 Then     '保証判定が未入力なら
                    Exit Sub
                End If
            End If

            W = "Ｘ"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 45 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = maincad.Label精評1階X点.Text     'X
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 80 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = maincad.Label精評1階X判定.Text
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 110
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            pen1.Width = 0.1

            InjiTop = InjiTop + 3.5
            g.DrawLine(pen1, PLeft + 30, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "Ｙ"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 45 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = maincad.Label精評1階Y点.Text     'Y
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 80 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = maincad.Label精評1階Y判定.Text
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 110
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            pen1.Width = 0.3

            InjiTop = InjiTop + 3.5
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

            g.DrawLine(pen1, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(pen1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

            pen1.Width = 0.1
            ' Column dividers for this layout's score table, spanning from its header row to its
            ' last row.
            g.DrawLine(pen1, PLeft + 30, InjiWW1, PLeft + 30, InjiTop)
            g.DrawLine(pen1, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)
            g.DrawLine(pen1, PLeft + 100, InjiWW1, PLeft + 100, InjiTop)
            pen1.Width = 0.3

            InjiTop = InjiTop + 4
            InjiWW1 = InjiTop
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "上部構造評点"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 30 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)

            W = "判　　　　定"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 120 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)

            InjiTop = InjiTop + 3.5
            pen1.Width = 0.1
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5
            ' This legend has four bands and adds a top band at 1.5, unlike the three-band legend
            ' in the other layout.
            W = "1.5 以上"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 30 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = "倒壊しない"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 120 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            pen1.Width = 0.1

            InjiTop = InjiTop + 3.5
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "1.0 以上 ～ 1.5 未満"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 30 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = "一応倒壊しない"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 120 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)

            InjiTop = InjiTop + 3.5
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "0.7 以上 ～ 1.0 未満"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 30 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = "倒壊する可能性がある"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 120 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)

            InjiTop = InjiTop + 3.5
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "0.7 未満"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 30 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = "倒壊する可能性が高い"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 120 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)

            pen1.Width = 0.3

            InjiTop = InjiTop + 3.5
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(pen1, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(pen1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

            pen1.Width = 0.1
            ' One divider at 60 splits the score ranges from the judgement text.
            g.DrawLine(pen1, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)
        End If

        ' Leaves a 10-unit gap before the damaged-parts section, which every layout reaches when
        ' no gate has stopped the output.
        InjiTop = InjiTop + 10

        FontSize = 10.5
        myfont.Dispose()
        myfont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        W = "その他に、以下の部位が大きく壊れる可能性があります。"
        high = g.MeasureString(W, myfont, 5000, sf).Height
        wide = g.MeasureString(W, myfont, 5000, sf).Width
        a = PLeft + 5
        b = InjiTop - high / 2 - 0
        g.DrawString(W, myfont, Brushes.Black, a, b)

        FontSize = 9
        myfont.Dispose()
        myfont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        pen1.Width = 0.3

        InjiTop = InjiTop + 3.5
        InjiWW1 = InjiTop
        ' Opens the damaged-parts table and marks its top for the side borders and dividers drawn
        ' after the last item.
        g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "部　　位"
        high = g.MeasureString(W, myfont, 5000, sf).Height
        wide = g.MeasureString(W, myfont, 5000, sf).Width
        ' The column headers centre at 40 and 122.5, the midpoints of the spans 15 to 65 and 65 to
        ' 180.
        a = PLeft + 40 - wide / 2
        b = InjiTop - high / 2 - 0
        g.DrawString(W, myfont, Brushes.Black, a, b)
        W = "箇 所 な ど"
        high = g.MeasureString(W, myfont, 5000, sf).Height
        wide = g.MeasureString(W, myfont, 5000, sf).Width
        a = PLeft + 122.5 - wide / 2
        b = InjiTop - high / 2 - 0
        g.DrawString(W, myfont, Brushes.Black, a, b)
        pen1.Width = 0.1

        InjiTop = InjiTop + 3.5
        g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

        '①地盤の崩壊等
        InjiTop = InjiTop + 3.5
        ' Each of the six items follows the same pattern: its name at 17, a checkbox glyph in the
        ' first column, and remarks only when the box is checked.
        W = "①地盤の崩壊等"
        high = g.MeasureString(W, myfont, 5000, sf).Height
        wide = g.MeasureString(W, myfont, 5000, sf).Width
        a = PLeft + 17
        b = InjiTop - high / 2 - 0
        g.DrawString(W, myfont, Brushes.Black, a, b)
        ' A checked item gets a filled square, and its remark text is split into lines and
        ' printed. An unchecked item gets an empty square and no remarks.
        If maincad.Check精密部位１.Checked Then
            W = "■"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            ' The glyph is centred at 7.5, the middle of the first column, which runs from 0 to
            ' 15.
            a = PLeft + 7.5 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = maincad.Text精密部位所見１.Text
            ' W holds the remark text and text_moji is set before TextHenkan runs. The lines
            ' printed are the ones it leaves in SyokenPrint, with their number in
            ' SyokenPrintCount.
            text_moji = 66
            TextHenkan()
            ' At most three lines are printed, because each item row has room for lines at offsets
            ' 0, 4 and 8 from its midline. A count of 0 prints nothing.
            If SyokenPrintCount > 3 Then
                SyokenPrintCount = 3
            End If
            For i = 1 To SyokenPrintCount
                high = g.MeasureString(CStr(SyokenPrint(i - 1)), myfont, 5000, sf).Height
                wide = g.MeasureString(CStr(SyokenPrint(i - 1)), myfont, 5000, sf).Width
                ' Remark lines start at 67, just right of the divider at 65.
                a = PLeft + 67
                ' Line i is centred 4 × (i − 1) below the midline. For example, i = 3 gives
                ' InjiTop + 8 − high / 2.
                b = InjiTop + 4 * (i - 1) - high / 2
                g.DrawString(CStr(SyokenPrint(i - 1)), myfont, Brushes.Black, a, b)
            Next
        Else
            W = "□"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 7.5 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
        End If
        ' Together with the 3.5 step before the item, this makes each item row 15 units tall. That
        ' leaves 3.5 above the first remark line and 3.5 below the third.
        InjiTop = InjiTop + 11.5
        g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

        '②基礎の破損・亀裂等
        InjiTop = InjiTop + 3.5
        W = "②基礎の破損・亀裂等"
        high = g.MeasureString(W, myfont, 5000, sf).Height
        wide = g.MeasureString(W, myfont, 5000, sf).Width
        a = PLeft + 17
        b = InjiTop - high / 2 - 0
        g.DrawString(W, myfont, Brushes.Black, a, b)
        If maincad.Check精密部位２.Checked Then
            W = "■"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 7.5 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = maincad.Text精密部位所見２.Text
            text_moji = 66
            TextHenkan()
            If SyokenPrintCount > 3 Then
                SyokenPrintCount = 3
            End If
            For i = 1 To SyokenPrintCount
                high = g.MeasureString(CStr(SyokenPrint(i - 1)), myfont, 5000, sf).Height
                wide = g.MeasureString(CStr(SyokenPrint(i - 1)), myfont, 5000, sf).Width
                a = PLeft + 67
                b = InjiTop + 4 * (i - 1) - high / 2
                g.DrawString(CStr(SyokenPrint(i - 1)), myfont, Brushes.Black, a, b)
            Next
        Else
            W = "□"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 7.5 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
        End If
        InjiTop = InjiTop + 11.5
        g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

        '③水平構面（床や屋根）の損傷
        InjiTop = InjiTop + 3.5
        W = "③水平構面（床や屋根）の損傷"
        high = g.MeasureString(W, myfont, 5000, sf).Height
        wide = g.MeasureString(W, myfont, 5000, sf).Width
        a = PLeft + 17
        b = InjiTop - high / 2 - 0
        g.DrawString(W, myfont, Brushes.Black, a, b)
        If maincad.Check精密部位３.Checked Then
            W = "■"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 7.5 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = maincad.Text精密部位所見３.Text
            text_moji = 66
            TextHenkan()
            If SyokenPrintCount > 3 Then
                SyokenPrintCount = 3
            End If
            For i = 1 To SyokenPrintCount
                high = g.MeasureString(CStr(SyokenPrint(i - 1)), myfont, 5000, sf).Height
                wide = g.MeasureString(CStr(SyokenPrint(i - 1)), myfont, 5000, sf).Width
                a = PLeft + 67
                b = InjiTop + 4 * (i - 1) - high / 2
                g.DrawString(CStr(SyokenPrint(i - 1)), myfont, Brushes.Black, a, b)
            Next
        Else
            W = "□"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 7.5 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
        End If
        InjiTop = InjiTop + 11.5
        g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

        '④横架材接合部の外れ
        InjiTop = InjiTop + 3.5
        W = "④横架材接合部の外れ"
        high = g.MeasureString(W, myfont, 5000, sf).Height
        wide = g.MeasureString(W, myfont, 5000, sf).Width
        a = PLeft + 17
        b = InjiTop - high / 2 - 0
        g.DrawString(W, myfont, Brushes.Black, a, b)
        If maincad.Check精密部位４.Checked Then
            W = "■"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 7.5 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = maincad.Text精密部位所見４.Text
            text_moji = 66
            TextHenkan()
            If SyokenPrintCount > 3 Then
                SyokenPrintCount = 3
            End If
            For i = 1 To SyokenPrintCount
                high = g.MeasureString(CStr(SyokenPrint(i - 1)), myfont, 5000, sf).Height
                wide = g.MeasureString(CStr(SyokenPrint(i - 1)), myfont, 5000, sf).Width
                a = PLeft + 67
                b = InjiTop + 4 * (i - 1) - high / 2
                g.DrawString(CStr(SyokenPrint(i - 1)), myfont, Brushes.Black, a, b)
            Next
        Else
            W = "□"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 7.5 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
        End If
        InjiTop = InjiTop + 11.5
        g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

        '⑤屋根葺き材の落下
        InjiTop = InjiTop + 3.5
        W = "⑤屋根葺き材の落下"
        high = g.MeasureString(W, myfont, 5000, sf).Height
        wide = g.MeasureString(W, myfont, 5000, sf).Width
        a = PLeft + 17
        b = InjiTop - high / 2 - 0
        g.DrawString(W, myfont, Brushes.Black, a, b)
        If maincad.Check精密部位５.Checked Then
            W = "■"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 7.5 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = maincad.Text精密部位所見５.Text
            text_moji = 66
            TextHenkan()
            If SyokenPrintCount > 3 Then
                SyokenPrintCount = 3
            End If
            For i = 1 To SyokenPrintCount
                high = g.MeasureString(CStr(SyokenPrint(i - 1)), myfont, 5000, sf).Height
                wide = g.MeasureString(CStr(SyokenPrint(i - 1)), myfont, 5000, sf).Width
                a = PLeft + 67
                b = InjiTop + 4 * (i - 1) - high / 2
                g.DrawString(CStr(SyokenPrint(i - 1)), myfont, Brushes.Black, a, b)
            Next
        Else
            W = "□"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 7.5 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
        End If
        InjiTop = InjiTop + 11.5
        g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

        '⑥柱の折損
        InjiTop = InjiTop + 3.5
        W = "⑥柱の折損"
        high = g.MeasureString(W, myfont, 5000, sf).Height
        wide = g.MeasureString(W, myfont, 5000, sf).Width
        a = PLeft + 17
        b = InjiTop - high / 2 - 0
        g.DrawString(W, myfont, Brushes.Black, a, b)
        If maincad.Check精密部位６.Checked Then
            W = "■"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 7.5 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
            W = maincad.Text精密部位所見６.Text
            text_moji = 66
            TextHenkan()
            If SyokenPrintCount > 3 Then
                SyokenPrintCount = 3
            End If
            For i = 1 To SyokenPrintCount
                high = g.MeasureString(CStr(SyokenPrint(i - 1)), myfont, 5000, sf).Height
                wide = g.MeasureString(CStr(SyokenPrint(i - 1)), myfont, 5000, sf).Width
                a = PLeft + 67
                b = InjiTop + 4 * (i - 1) - high / 2
                g.DrawString(CStr(SyokenPrint(i - 1)), myfont, Brushes.Black, a, b)
            Next
        Else
            W = "□"
            high = g.MeasureString(W, myfont, 5000, sf).Height
            wide = g.MeasureString(W, myfont, 5000, sf).Width
            a = PLeft + 7.5 - wide / 2
            b = InjiTop - high / 2 - 0
            g.DrawString(W, myfont, Brushes.Black, a, b)
        End If
        ' The bottom border of the table uses the thicker pen.
        pen1.Width = 0.3

        InjiTop = InjiTop + 11.5
        g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' Side borders of the damaged-parts table, drawn from InjiWW1 now that the last item is
        ' placed.
        g.DrawLine(pen1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(pen1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        pen1.Width = 0.1
        ' Dividers at 15 and 65 separate the checkbox, part-name and remarks columns over the full
        ' table height.
        g.DrawLine(pen1, PLeft + 15, InjiWW1, PLeft + 15, InjiTop)
        g.DrawLine(pen1, PLeft + 65, InjiWW1, PLeft + 65, InjiTop)

        ' The normal path jumps over the error block to the shared disposal code.
        GoTo Kaiho
' Entered from any runtime error once error handling is armed. It disposes the current font and
' stamps a large silver "Print Error" on the page.
PrintError:
        FontSize = 72
        myfont.Dispose()
        myfont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
        W = "Print Error"
        high = g.MeasureString(W, myfont, 5000, sf).Height
        wide = g.MeasureString(W, myfont, 5000, sf).Width
        ' x is based on a fixed 105 with no PLeft, so the text is centred on x = 105 page units,
        ' and it sits 140 units below PTop.
        a = 105 - wide / 2
        b = PTop + 140 - high / 2
        g.DrawString(W, myfont, Brushes.Silver, a, b)
' Both the normal path and the error path end here, where the font, pen, brush and string format
' created in this method are disposed.
Kaiho:
        myfont.Dispose()
        pen1.Dispose()
        gb.Dispose()
        sf.Dispose()


    End Sub

End Class
