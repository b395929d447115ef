' Draws one printed page of seismic-strength tables in millimetre units onto the supplied
' Graphics, for either of two report layouts chosen by HokokusyoBango. Before drawing it settles a
' print-permission value in PTypeChk from a work file plus a running helper process, or from
' stored registry settings. It then lays out, top to bottom, a title band, a per-floor-area
' required-strength table, a floor-area ratio row, a required-strength table with its coefficients
' and an upper-structure score table with X and Y rows for each storey. Vertical position is
' carried in the shared InjiTop cursor, with InjiWW1 and InjiWW2 marking box and column tops.
' Repeated permission gates can end the page early, and any runtime error jumps to a handler that
' stamps a large "Print Error" instead.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '*******************************************
    '       必要保有耐力  印刷４　　()
    '*******************************************
    Private Sub 必要保有耐力出力４(g As Graphics)
        ' Black pen shared by every rule on the page; its Width is reset to 0.3 for box edges and
        ' 0.1 for inner rules before each group, and is read in millimetres once PageUnit is
        ' switched below.
        Dim P1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' Starts black but is recoloured to light grey before it fills the title band in the
        ' second layout; text itself is drawn with Brushes.Black, not this brush.
        Dim Brush1 As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' Holds x, y, width and height for the grey title rectangle in slots 1 to 4; slot 0 is
        ' never used.
        Dim rect() As Single
        Dim Font2 As Font
        ' Font size in points; it is changed to 12 or 16 for titles, back to 9 for table text and
        ' 72 for the error stamp, and each change disposes the previous Font2 before building a
        ' new one.
        Dim Fh1 As Single = 9
        Font2 = New Font(InsatuFont, Fh1, FontStyle.Regular)

        Dim x, y As Single
        ' A default StringFormat passed to every MeasureString call together with a 5000 layout
        ' width, wide enough that the short labels here are measured as one line.
        Dim sf As New StringFormat
        Dim Titlesize As SizeF

        ' ReDim with upper bound 4 gives indices 0 to 4, so rect(4) is valid.
        ReDim rect(4)

        ' Any runtime error from here on, such as an unparsable date in the work file, bad Base64
        ' text or a number too long for the padding below, transfers control to ErrPrint, which
        ' draws the error stamp rather than the tables.
        On Error GoTo ErrPrint

        ' The permission check runs only when PTypeChk is not already 1; when it is 1 on entry,
        ' the header is drawn and the later gates alone decide how much of the page follows.
        If PTypeChk <> 1 Then
            ' Dir returns an empty string when no file matches, so this branch is taken when at
            ' least one of the two helper executables sits in the application's startup folder.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or
                Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                ' Without the work file there is nothing to validate against, so the else branch
                ' of this test forces PTypeChk to 1.
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                    ' FreeFile supplies an unused file number so this read cannot collide with
                    ' another open file handle.
                    fileNO = FreeFile()
                    ' The work file is read as plain text with three lines in a fixed order: a
                    ' diagnosis type string, a value stored into USBID and a date.
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input, OpenAccess.Default, OpenShare.Default)
                    Dim sntype As String
                    Dim dtname As Date

                    ' The three LineInput calls must stay in this order because each consumes the
                    ' next line of the file.
                    sntype = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ' CType to Date throws when the third line is not a date, which lands in
                    ' ErrPrint.
                    dtname = CType(LineInput(fileNO), Date)
                    ' Closing straight after the three reads releases the file number before the
                    ' process scan below.
                    FileClose(fileNO)       '判定ソフト利用可能な場合は全てセーフとする

                    ' The diagnosis type string selects which helper process name must be running
                    ' and which PTypeChk value a match sets.
                    If sntype = "一般耐震診断" Then
                        ' Scans every running process for the helper name; the first match decides
                        ' the result and jumps to label 30, so the fallback assignment after the
                        ' loop is skipped.
                        For Each p As Process In Process.GetProcesses
                            If p.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries between Datechk
                                ' and the file date, so only a date on the same calendar day as
                                ' Datechk gives 0 and passes; one day either side gives 1 and
                                ' fails.
                                If Math.Abs(DateDiff("d", Datechk, dtname)) < 1 Then
                                    ' This value differs from the two values the later gates
                                    ' accept, so in this branch sections past each gate print only
                                    ' when Siyoban5 is set and the matching PrintkakuninChk value
                                    ' holds.
                                    PTypeChk = 859746220
                                    ' Jumps past the fallback assignment so the value just set is
                                    ' kept.
                                    GoTo 30
                                Else
                                    '起動していない判定プログラムがあった場合は
                                    PTypeChk = 1
                                    ' The helper is running but the date does not match, so
                                    ' printing is marked as not permitted and the fallback is
                                    ' skipped.
                                    GoTo 30
                                End If
                            End If
                        Next p
                        '起動していない判定プログラムがあった場合は
                        PTypeChk = 1
30:
                    ElseIf sntype = "精密耐震診断" Then
                        ' Same scan as the branch above, but for the other helper process name and
                        ' with its own success value.
                        For Each p As Process In Process.GetProcesses
                            If p.ProcessName = "Ta5HspCk2" Then
                                ' Same calendar-day comparison as above: DateDiff of 0 days
                                ' passes, anything else falls to 1.
                                If Math.Abs(DateDiff("d", Datechk, dtname)) < 1 Then
                                    ' This is one of the two values every later gate accepts, so a
                                    ' match here lets all sections print regardless of Siyoban5
                                    ' and the PrintkakuninChk values.
                                    PTypeChk = 859746225
                                    ' Leaves the process loop at the first matching helper,
                                    ' skipping the fallback.
                                    GoTo 31
                                Else
                                    '起動していない判定プログラムがあった場合は
                                    PTypeChk = 1
                                    ' Helper found but dated on another day, so the page is marked
                                    ' as not permitted.
                                    GoTo 31
                                End If
                            End If
                        Next p
                        '起動していない判定プログラムがあった場合は
                        PTypeChk = 1
31:
                    Else
                        ' Any other diagnosis type string in the work file counts as not
                        ' permitted.
                        PTypeChk = 1
                    End If
                Else        '判定ソフトがない場合は処理モードをみて印字可能かどうかチェック
                    ' Helper executable present but no work file, so the value is set to 1.
                    PTypeChk = 1
                End If
            Else
                'パスワード読込
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                ' With no stored first password the form is asked to close; Close does not return
                ' from this method, so the decoding and drawing below still run.
                If PASSWORD1 = "" Then Me.Close()
                ' Scratch buffer reused for both Base64 decodes.
                Dim Temp() As Byte
                ' The stored value is Base64 text; FromBase64String throws on malformed text,
                ' which sends control to ErrPrint.
                Temp = System.Convert.FromBase64String(PASSWORD1)
                ' The decoded bytes are read back as UTF-8 to recover the password string.
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(Temp)
                ' The third password is optional: it is decoded only when a value was stored,
                ' otherwise it stays an empty string.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    Temp = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(Temp)
                End If

                'パスワード3の確認方法（追加　2012/08/09)
                Time_PASSWORD(0) = ""
                ' Time_PASSWORD(0) is built by taking a slice of each of four stored settings, in
                ' the order 01 to 04.
                Dim w0 As String
                w0 = GetSetting("MineLix", "Settei", "Ktsc01")
                ' A setting counts only when it is exactly four characters long; Mid$ then takes
                ' TegWbb characters starting at position TegWbb, so with TegWbb = 2 and the value
                ' "abcd" the slice is "bc". Values of any other length add nothing.
                If Len(w0) = 4 Then Time_PASSWORD(0) = Mid$(w0, TegWbb, TegWbb)
                w0 = GetSetting("MineLix", "Settei", "Ktsc02")
                ' Each later slice is appended, so the result's length depends on how many of the
                ' four settings are exactly four characters long.
                If Len(w0) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(w0, TegWbb, TegWbb)
                w0 = GetSetting("MineLix", "Settei", "Ktsc03")
                If Len(w0) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(w0, TegWbb, TegWbb)
                w0 = GetSetting("MineLix", "Settei", "Ktsc04")
                If Len(w0) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(w0, TegWbb, TegWbb)
                ' Time_PASSWORD(3) is assembled from registry values the same way and stays empty
                ' when the key is absent.
                Time_PASSWORD(3) = ""
                ' Opens under HKEY_CURRENT_USER; OpenSubKey returns Nothing when the subkey
                ' abkTaPw does not exist, which the next test handles.
                Dim regkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                regkey = regkey.OpenSubKey(abkTaPw)
                If regkey Is Nothing Then
                Else
                    ' GetValue returns Nothing for a missing value, Len of Nothing is 0 and the
                    ' four-character test then skips it.
                    w0 = CType(regkey.GetValue("ProNo01"), String)
                    ' Same slicing rule as for the settings above: only four-character values
                    ' contribute, TegWbb characters from position TegWbb.
                    If Len(w0) = 4 Then Time_PASSWORD(3) = Mid$(w0, TegWbb, TegWbb)
                    w0 = CType(regkey.GetValue("ProNo02"), String)
                    If Len(w0) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(w0, TegWbb, TegWbb)
                    w0 = CType(regkey.GetValue("ProNo03"), String)
                    If Len(w0) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(w0, TegWbb, TegWbb)
                    w0 = CType(regkey.GetValue("ProNo04"), String)
                    If Len(w0) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(w0, TegWbb, TegWbb)
                End If
                ' Defaults to not permitted; only PasswordCHK10 can change it on this path, and it
                ' is called only when a first password was stored.
                PTypeChk = 1    '未確認なら印字不可
                ' PasswordCHK10 is called after the password and the two slice strings are filled,
                ' since it runs with them already set.
                If PASSWORD1 <> "" Then PasswordCHK10()
            End If

            ' A value still at 1 after the checks asks the form to close; the title band below is
            ' still drawn, and the gates that follow decide whether the tables appear.
            If PTypeChk = 1 Then Me.Close()
        End If

        '印刷ページ設定をmm単位に
        g.PageUnit = GraphicsUnit.Millimeter

        ''*********************************************
        ''   印刷エリアに枠組み印刷
        ''*********************************************
        If HokokusyoBango = 2 Then

            ' In this layout the band is a plain ruled strip with a left-aligned 12-point title;
            ' every horizontal rule on the page runs from PLeft to PLeft+180, so the tables are
            ' 180 mm wide.
            P1.Width = 0.3

            ' InjiTop is the running vertical cursor in millimetres shared with the rest of the
            ' class; each row advances it before or after drawing.
            InjiTop = PTop
            ' InjiWW1 remembers the top of the current box so its side borders can be drawn once
            ' the bottom is known.
            InjiWW1 = InjiTop
            g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)


            '*********************************************
            '   上部構造評点計算書　　標題
            '*********************************************
            Fh1 = 12
            ' The old font is disposed before a new one replaces it so each GDI font handle is
            ' released.
            Font2.Dispose()
            Font2 = New Font(InsatuFont, Fh1, FontStyle.Regular)
            W = "□　上部構造評点計算表　□"
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = PLeft + 5
            ' Centres the text vertically in a 10 mm band: the band middle is InjiTop+5, minus
            ' half the measured height; for a 5 mm tall title y = InjiTop+2.5.
            y = InjiTop + 5 - (Titlesize.Height / 2)
            g.DrawString(W, Font2, Brushes.Black, x, y)

            ' Moves the cursor to the bottom of the 10 mm band where the closing rule is drawn.
            InjiTop += 10
            g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)
        Else

            ' In this layout the band is filled grey, boxed on all sides and carries a centred
            ' 16-point title.
            P1.Width = 0.3

            InjiTop = PTop
            InjiWW1 = InjiTop


            ' RGB builds an OLE colour value and FromOle converts it to a Color, here a light grey
            ' for the band fill.
            Brush1.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
            ' rect slots 1 to 4 are the left, top, width and height passed to FillRectangle: a 180
            ' by 10 mm band.
            rect(1) = PLeft
            rect(2) = InjiTop
            rect(3) = 180
            rect(4) = 10
            ' The fill is drawn before the rules so that the lines sit on top of the grey.
            g.FillRectangle(Brush1, rect(1), rect(2), rect(3), rect(4))
            g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)

            '*********************************************
            '   耐震用必要耐力・保有耐力計算表　　標題
            '*********************************************
            Fh1 = 16
            Font2.Dispose()
            Font2 = New Font(InsatuFont, Fh1, FontStyle.Regular)
            W = "必 要 耐 力 ・ 保 有 耐 力"
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            ' Centres horizontally within the 180 mm width: a title 80 mm wide gives x =
            ' PLeft+(180-80)/2 = PLeft+50.
            x = PLeft + ((180 - Titlesize.Width) / 2)
            y = InjiTop + 5 - (Titlesize.Height / 2)
            g.DrawString(W, Font2, Brushes.Black, x, y)

            ' Advances to the band bottom so the rule and side borders close the 10 mm box.
            InjiTop += 10
            g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)
            ' The side borders run from the saved top InjiWW1 down to the current cursor, closing
            ' the title box.
            g.DrawLine(P1, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(P1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        End If

        '***************************************************PrintkakuninChk5
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk5 <> 12) Then Exit Sub
        '***************************************************PrintkakuninChk5

        Fh1 = 9
        ' Past the gate before this point, drawing continues only when PTypeChk is 859746225 or
        ' 759746315, or when Siyoban5 is non-empty and PrintkakuninChk5 equals 12; otherwise the
        ' method ends after the title. Table text then returns to 9 points.
        Font2.Dispose()
        Font2 = New Font(InsatuFont, Fh1, FontStyle.Regular)

        '計算なしの場合
        If TairyokuKeisan = 3 Then GoTo 25

        ' When TairyokuKeisan is 3 the per-area table and the floor-area ratio row are skipped and
        ' drawing resumes at label 25; otherwise this 5 mm gap opens the per-area table.
        P1.Width = 0.3
        InjiTop += 5
        ' Top of the per-area box, used for its outer side borders at the end of the table.
        InjiWW1 = InjiTop
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)

        '*********************************************
        '   床面積あたりの必要耐力（略算法）
        '*********************************************
        InjiTop += 3.5
        W = "床面積あたりの必要耐力（略算法）"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        ' Centred on PLeft+90, the middle of the 180 mm width, half a 7 mm caption row below the
        ' rule.
        x = (PLeft + 90) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        InjiTop += 3.5
        ' InjiWW2 marks the bottom of the caption row so the column dividers start below it rather
        ' than cutting through the caption.
        InjiWW2 = InjiTop
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop += 3.5
        ' The building-weight label comes from YaneSyurui 0, 1 or 2 and is printed above the
        ' required-strength column.
        If YaneSyurui = 0 Then W = "軽い建物"
        If YaneSyurui = 1 Then W = "重い建物"
        If YaneSyurui = 2 Then W = "非常に重い建物"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 40) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        ' The column-header row sits 4 mm lower; "必要耐力" is drawn here and its unit line a further
        ' 4 mm below it.
        InjiTop += 4
        W = "階"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        ' Each label is centred on a column middle by subtracting half its measured width;
        ' PLeft+10 is the middle of the first 20 mm column.
        x = (PLeft + 10) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        W = "必要耐力"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        ' PLeft+40 is the middle of the 20 to 60 mm column that holds the per-area coefficient.
        x = (PLeft + 40) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        W = "(kN/㎡)"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 40) - Titlesize.Width / 2
        y = InjiTop + 4 - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        ' The six QKfl headers sit at column middles between the dividers drawn at 60, 75, 90, ...
        ' 150 mm, 15 mm apart; for example 67.5 is midway between 60 and 75.
        W = "QＫfl1"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 67.5) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        W = "QＫfl2"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 82.5) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        W = "QＫfl3"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        ' Drawn at 97.2 while the value placed under it later uses 97.5; both lie within the 90 to
        ' 105 mm column.
        x = (PLeft + 97.2) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        W = "QＫfl4"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 112.5) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        W = "QＫfl5"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 127.5) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        W = "QＫfl6"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 142.5) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        W = "面積必要耐力"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        ' Two-line header for the last column, centred on PLeft+165 (midway between 150 and 180),
        ' placed 2 mm above and below the row line.
        x = (PLeft + 165) - Titlesize.Width / 2
        y = InjiTop - 2 - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        W = "(kN/㎡)"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 165) - Titlesize.Width / 2
        y = InjiTop + 2 - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        ' Inner rules are thinner than the box edges.
        P1.Width = 0.1
        ' 6 mm clears the two-line header before the first data rule.
        InjiTop += 6
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)

        '***************************************************PrintkakuninChk6
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk6 <> 63) Then Exit Sub
        '***************************************************PrintkakuninChk6

        '平家
        If Kaidate = 0 Then GoTo Noskip2

        '１階建・平家建以外
        If Kaidate = 1 Then GoTo Noskip3

        '*************************************************
        '
        '   ３階　地震用
        '
        '*************************************************

        InjiTop += 3.5
        ' After the PrintkakuninChk6 gate, Kaidate chooses which storey rows appear: 0 jumps to
        ' the first-floor row only, 1 jumps past this block to the second and first floors, and
        ' any other value prints the third floor here first, so rows run top storey down.
        W = "３階"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 10) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        ' The storey nearest the roof always receives the lightest coefficient set, 0.28, 0.40 or
        ' 0.64 by YaneSyurui, whichever storey that is.
        If YaneSyurui = 0 Then W = "0.28"
        If YaneSyurui = 1 Then W = "0.40"
        If YaneSyurui = 2 Then W = "0.64"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 40) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        '       分母の数値を表示
        W = Format(HituyoTK(6), "0.00")
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 142.5) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        '       分母の面積必要耐力
        W = Format(HituyoTAK(3), "0.00")
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 165) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        ' Each data row is 3.5 mm tall and closed by a thin rule.
        P1.Width = 0.1
        InjiTop += 3.5
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)
' Entry point for two-storey buildings, which skip the third-floor row.
Noskip3:

        '***************************************************PrintkakuninChk1
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk1 <> 98) Then Exit Sub
        '***************************************************PrintkakuninChk1

        '*************************************************
        '
        '   ２階　地震用
        '
        '*************************************************

        InjiTop += 3.5
        ' After the PrintkakuninChk1 gate the second-floor row is drawn; the same gate pattern
        ' precedes every further section.
        W = "２階"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 10) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        ' For a two-storey building the second floor is the top storey and uses the roof-level
        ' set; for three storeys it is the middle storey and uses 0.72, 0.92 or 1.22.
        If Kaidate = 1 Then
            If YaneSyurui = 0 Then W = "0.28"
            If YaneSyurui = 1 Then W = "0.40"
            If YaneSyurui = 2 Then W = "0.64"
        ElseIf Kaidate = 2 Then
            If YaneSyurui = 0 Then W = "0.72"
            If YaneSyurui = 1 Then W = "0.92"
            If YaneSyurui = 2 Then W = "1.22"
        End If
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 40) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        '       分母の数値を表示
        If Kaidate = 1 Then
            W = Format(HituyoTK(2), "0.00")
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 82.5) - Titlesize.Width / 2
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)

        ElseIf Kaidate = 2 Then
            ' For three storeys the second floor shows indices 4 and 5, placed at 67.5+15*3 =
            ' 112.5 and 67.5+15*4 = 127.5.
            W = Format(HituyoTK(4), "0.00")
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 112.5) - Titlesize.Width / 2
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)

            W = Format(HituyoTK(5), "0.00")
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 127.5) - Titlesize.Width / 2
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)
        End If

        '       分母の面積必要耐力
        W = Format(HituyoTAK(2), "0.00")
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 165) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        P1.Width = 0.1
        InjiTop += 3.5
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)
' Entry point for single-storey buildings, which go straight to the first-floor row.
Noskip2:


        '***************************************************PrintkakuninChk8
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk8 <> 19) Then Exit Sub
        '***************************************************PrintkakuninChk8


        '*************************************************
        '
        '   １階 地震用
        '
        '*************************************************
        InjiTop += 3.5
        ' After the PrintkakuninChk8 gate the first-floor row is drawn for every building height.
        W = "１階"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 10) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        ' The first-floor coefficient set depends on how many storeys sit above it: single storey
        ' 0.28/0.40/0.64, two storeys 0.72/0.92/1.22, three storeys 1.16/1.44/1.80, each by
        ' YaneSyurui.
        If Kaidate = 0 Then
            If YaneSyurui = 0 Then W = "0.28"
            If YaneSyurui = 1 Then W = "0.40"
            If YaneSyurui = 2 Then W = "0.64"
        ElseIf Kaidate = 1 Then
            If YaneSyurui = 0 Then W = "0.72"
            If YaneSyurui = 1 Then W = "0.92"
            If YaneSyurui = 2 Then W = "1.22"
        ElseIf Kaidate = 2 Then
            If YaneSyurui = 0 Then W = "1.16"
            If YaneSyurui = 1 Then W = "1.44"
            If YaneSyurui = 2 Then W = "1.80"
        End If
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 40) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        '------ 分母の数値を表示
        If Kaidate = 1 Then
            W = Format(HituyoTK(1), "0.00")
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 67.5) - Titlesize.Width / 2
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)

        ElseIf Kaidate = 2 Then
            W = Format(HituyoTK(3), "0.00")
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 97.5) - Titlesize.Width / 2
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)

        End If

        '-------- 分母の面積必要耐力
        W = Format(HituyoTAK(1), "0.00")
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 165) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        ' The closing rule and side borders use the thick pen and run from InjiWW1, the top of the
        ' per-area box.
        P1.Width = 0.3
        InjiTop += 3.5
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(P1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(P1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        P1.Width = 0.1

        ' The eight column dividers start at InjiWW2, below the caption row, and fix the column
        ' edges that the centred positions above are based on.
        g.DrawLine(P1, PLeft + 20, InjiWW2, PLeft + 20, InjiTop)
        g.DrawLine(P1, PLeft + 60, InjiWW2, PLeft + 60, InjiTop)
        g.DrawLine(P1, PLeft + 75, InjiWW2, PLeft + 75, InjiTop)
        g.DrawLine(P1, PLeft + 90, InjiWW2, PLeft + 90, InjiTop)
        g.DrawLine(P1, PLeft + 105, InjiWW2, PLeft + 105, InjiTop)
        g.DrawLine(P1, PLeft + 120, InjiWW2, PLeft + 120, InjiTop)
        g.DrawLine(P1, PLeft + 135, InjiWW2, PLeft + 135, InjiTop)
        g.DrawLine(P1, PLeft + 150, InjiWW2, PLeft + 150, InjiTop)

        '*********************************************
        '  崩壊形　立面的架構組
        '*********************************************

        '***************************************************PrintkakuninChk4
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk4 <> 88) Then Exit Sub
        '***************************************************PrintkakuninChk4

        '平家
        If Kaidate = 0 Then GoTo 25


        ' After the PrintkakuninChk4 gate, single-storey buildings jump to label 25 because there
        ' is no upper floor to compare; otherwise a new box starts 3 mm below the last.
        P1.Width = 0.3
        InjiTop += 3
        InjiWW1 = InjiTop
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)


        InjiTop += 3.5
        ' The floor-area ratio label occupies the first 20 mm cell.
        W = "Ｒf1"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 10) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        '床面積を使用している場合
        If TyokuYukaMensekiChk = True Then
            ' Prints the ratio as "upper area / lower area = value" using the directly entered
            ' areas when TyokuYukaMensekiChk is True and the summed areas otherwise; the quotient
            ' is Rf1 as already held, for example 50.00 / 80.00 = 0.63.
            W = Format(TyokuYukaMenseki(2), "0.00") + " / " +
             Format(TyokuYukaMenseki(1), "0.00") + " = " +
             Format(Rf1, "0.00")
        Else
            W = Format(SumYukaMenseki(2), "0.00") + " / " +
             Format(SumYukaMenseki(1), "0.00") + " = " +
             Format(Rf1, "0.00")
        End If

        ' The expression is left-aligned at PLeft+25; the vertical offset reuses the height
        ' measured for the label, which matches because the font is unchanged.
        x = (PLeft + 25)
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        ' A two-storey building has only Rf1, so the Rf2 cells stay empty.
        If Kaidate = 1 Then GoTo Noskip4

        W = "Ｒf2"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 100) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        '床面積を使用している場合
        If TyokuYukaMensekiChk = True Then
            ' Rf2 compares the third floor with the second floor, using the same area source
            ' choice as Rf1.
            W = Format(TyokuYukaMenseki(3), "0.00") + " / " +
             Format(TyokuYukaMenseki(2), "0.00") + " = " +
             Format(Rf2, "0.00")
        Else
            W = Format(SumYukaMenseki(3), "0.00") + " / " +
             Format(SumYukaMenseki(2), "0.00") + " = " +
             Format(Rf2, "0.00")
        End If

        ' Left-aligned at PLeft+125, just right of the divider drawn at PLeft+120.
        x = (PLeft + 125)
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

Noskip4:

        ' Closes the Rf box; the dividers at 20, 90 and 120 mm separate the two label-and-value
        ' pairs.
        P1.Width = 0.3
        InjiTop += 3.5
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)   '下ワク

        g.DrawLine(P1, PLeft, InjiWW1, PLeft, InjiTop) '◀
        g.DrawLine(P1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop) '▶

        P1.Width = 0.1
        g.DrawLine(P1, PLeft + 20, InjiWW1, PLeft + 20, InjiTop)  '上
        g.DrawLine(P1, PLeft + 90, InjiWW1, PLeft + 90, InjiTop)  '上
        g.DrawLine(P1, PLeft + 120, InjiWW1, PLeft + 120, InjiTop)  '上

25:

        ' Label 25 is reached from the no-calculation case and from single-storey buildings as
        ' well as by falling through; it opens the required-strength table 10 mm below.
        P1.Width = 0.3
        InjiTop += 10
        InjiWW1 = InjiTop
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop += 3.5
        ' Header labels are centred on the middles of eight 20 mm columns plus the last one, at
        ' 10, 30, ... 170 mm, matching dividers at 20 to 160 mm.
        W = "階"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 10) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        '床面積
        W = "床面積"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 30) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        W = "面積必要耐力"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 50) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        W = "積雪必要耐力"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 70) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        W = "地域係数"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 90) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        W = "軟弱地盤"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 110) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        W = "１階非木造"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 130) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        W = "形　　状"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 150) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        W = "必要耐力"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 170) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        ' The units line sits 4.5 mm below the header names.
        InjiTop += 4.5
        W = "(㎡)"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 30) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        W = "(kN/㎡)"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 50) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        ' The unit string measured for the area column is reused unchanged for the snow column at
        ' PLeft+70.
        x = (PLeft + 70) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        W = "Ｚ"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 90) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        W = "割増係数"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 110) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        ' The same multiplier caption is repeated under the two following columns, reusing the
        ' measured width.
        x = (PLeft + 130) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        x = (PLeft + 150) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        W = "Ｑr (kN)"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 170) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        P1.Width = 0.1
        ' Rule under the two-line header.
        InjiTop += 3.5
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)

        '***************************************************PrintkakuninChk9
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk9 <> 42) Then Exit Sub
        '***************************************************PrintkakuninChk9

        '平家
        If Kaidate = 0 Then GoTo Noskip7

        '１階建・平家建以外
        If Kaidate = 1 Then GoTo Noskip6

        ' After the PrintkakuninChk9 gate the same Kaidate jumps as before select the storeys: 0
        ' goes to the first floor only, 1 to the second and first, other values print the third
        ' floor here.
        InjiTop += 3.5
        W = "３階"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 10) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        '床面積を使用している場合
        If TyokuYukaMensekiChk = True Then
            ' The floor area follows the same source choice as the Rf row: direct areas when
            ' TyokuYukaMensekiChk is True, summed areas otherwise.
            W = Format(TyokuYukaMenseki(3), "0.00")
        Else
            W = Format(SumYukaMenseki(3), "0.00")
        End If

        ' Right-aligns by padding to ten characters and ending at PLeft+35; "123.45" gets four
        ' leading spaces. Formatted text longer than ten characters makes Space receive a negative
        ' count, which raises an error handled by ErrPrint.
        W = Space(10 - Len(W)) & W
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        ' Subtracting the whole measured width, not half, puts the right edge of the padded text
        ' at PLeft+35.
        x = (PLeft + 35) - Titlesize.Width
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        W = Format(HituyoTAK(3), "0.00")
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 50) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        ' Snow, regional, soil and structure multipliers are single values, so every storey row
        ' repeats the same numbers in these columns.
        W = Format(SekisetuTairyoku, "0.00")
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 70) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        W = Format(JisinTiikiKeisu, "0.00")
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 90) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        W = Format(JibanBairitu, "0.00")
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 110) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        W = Format(KonKozoWarimasi, "0.00")
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 130) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        ' Prints the larger of TanpenWarimasi and DfTanpenWarimasi for this storey; when they are
        ' equal the DfTanpenWarimasi value is shown.
        If TanpenWarimasi(3) > DfTanpenWarimasi(3) Then
            W = Format(TanpenWarimasi(3), "0.00")
        Else
            W = Format(DfTanpenWarimasi(3), "0.00")
        End If

        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 150) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        ' The storey's required strength is right-aligned at PLeft+175 with the same ten-character
        ' padding.
        W = Format(HituyoTairyoku(3), "0.00")
        W = Space(10 - Len(W)) & W
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 175) - Titlesize.Width
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        P1.Width = 0.1
        InjiTop += 3.5
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)
' Entry point for two-storey buildings in this table.
Noskip6:

        '***************************************************PrintkakuninChk3
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk3 <> 47) Then Exit Sub
        '***************************************************PrintkakuninChk3

        InjiTop += 3.5
        ' After the PrintkakuninChk3 gate, the second-floor row uses index 2 of the same arrays in
        ' the same column layout.
        W = "２階"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 10) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        '床面積を使用している場合
        If TyokuYukaMensekiChk = True Then
            W = Format(TyokuYukaMenseki(2), "0.00")
        Else
            W = Format(SumYukaMenseki(2), "0.00")
        End If

        ' Same ten-character right alignment at PLeft+35 as the third-floor row.
        W = Space(10 - Len(W)) & W
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 35) - Titlesize.Width
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        W = Format(HituyoTAK(2), "0.00")
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 50) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        W = Format(SekisetuTairyoku, "0.00")
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 70) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        W = Format(JisinTiikiKeisu, "0.00")
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 90) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        W = Format(JibanBairitu, "0.00")
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 110) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        W = Format(KonKozoWarimasi, "0.00")
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 130) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        ' Same larger-of-two choice for the second floor's shape multiplier.
        If TanpenWarimasi(2) > DfTanpenWarimasi(2) Then
            W = Format(TanpenWarimasi(2), "0.00")
        Else
            W = Format(DfTanpenWarimasi(2), "0.00")
        End If

        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 150) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        W = Format(HituyoTairyoku(2), "0.00")
        W = Space(10 - Len(W)) & W
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 175) - Titlesize.Width
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        P1.Width = 0.1
        InjiTop += 3.5
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)

' Entry point for single-storey buildings, after which the PrintkakuninChk7 gate guards the
' first-floor row.
Noskip7:

        '***************************************************PrintkakuninChk7
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk7 <> 57) Then Exit Sub
        '***************************************************PrintkakuninChk7

        InjiTop += 3.5
        ' The first-floor label and closing rule are always drawn, but its values appear only when
        ' KonKozoWarimasi equals 1, so a row printed here always shows 1.00 in that multiplier
        ' column.
        W = "１階"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 10) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        If KonKozoWarimasi = 1 Then
            If TyokuYukaMensekiChk = True Then
                W = Format(TyokuYukaMenseki(1), "0.00")
            Else
                W = Format(SumYukaMenseki(1), "0.00")
            End If

            ' Right-aligned at PLeft+35 by the same padding, with the same ten-character limit.
            W = Space(10 - Len(W)) & W
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 35) - Titlesize.Width
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)

            W = Format(HituyoTAK(1), "0.00")
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 50) - Titlesize.Width / 2
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)

            W = Format(SekisetuTairyoku, "0.00")
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 70) - Titlesize.Width / 2
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)


            W = Format(JisinTiikiKeisu, "0.00")
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 90) - Titlesize.Width / 2
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)


            W = Format(JibanBairitu, "0.00")
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 110) - Titlesize.Width / 2
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)


            W = Format(KonKozoWarimasi, "0.00")
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 130) - Titlesize.Width / 2
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)


            ' Larger of the two shape multipliers for the first floor, as for the upper storeys.
            If TanpenWarimasi(1) > DfTanpenWarimasi(1) Then
                W = Format(TanpenWarimasi(1), "0.00")
            Else
                W = Format(DfTanpenWarimasi(1), "0.00")
            End If

            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 150) - Titlesize.Width / 2
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)

            W = Format(HituyoTairyoku(1), "0.00")
            W = Space(10 - Len(W)) & W
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 175) - Titlesize.Width
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)
        End If

        ' Thick closing rule and side borders for the required-strength table, from its top at
        ' InjiWW1.
        P1.Width = 0.3

        InjiTop += 3.5
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(P1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(P1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        P1.Width = 0.1
        ' This table has no caption row, so its dividers start at InjiWW1 instead of InjiWW2.
        g.DrawLine(P1, PLeft + 20, InjiWW1, PLeft + 20, InjiTop)
        g.DrawLine(P1, PLeft + 40, InjiWW1, PLeft + 40, InjiTop)
        g.DrawLine(P1, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)
        g.DrawLine(P1, PLeft + 80, InjiWW1, PLeft + 80, InjiTop)
        g.DrawLine(P1, PLeft + 100, InjiWW1, PLeft + 100, InjiTop)
        g.DrawLine(P1, PLeft + 120, InjiWW1, PLeft + 120, InjiTop)
        g.DrawLine(P1, PLeft + 140, InjiWW1, PLeft + 140, InjiTop)
        g.DrawLine(P1, PLeft + 160, InjiWW1, PLeft + 160, InjiTop)

        ' A Kouzoutai above 1 adds a right-aligned note 3 mm below the table; 1.5 and 1.25 select
        ' the two texts.
        If Kouzoutai > 1 Then
            If Kouzoutai = 1.5 Then W = "※官庁施設耐震安全性 = Ⅰ類　係数 = 1.5 含む"
            If Kouzoutai = 1.25 Then W = "※官庁施設耐震安全性 = Ⅱ類　係数 = 1.25 含む"
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            ' Right-aligned so the note ends flush with the table's right edge at PLeft+180.
            x = (PLeft + 180) - Titlesize.Width
            y = InjiTop + 3 - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)

        End If

        P1.Width = 0.3
        ' The 13 mm gap leaves room for the optional note before the score table starts.
        InjiTop += 13
        InjiWW1 = InjiTop
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop += 3.5
        ' Caption centred on PLeft+90 in a 7 mm row, with InjiWW2 set below it for the column
        ' dividers.
        W = "上部構造評点"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 90) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        InjiTop += 3.5
        InjiWW2 = InjiTop
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)


        '***************************************************PrintkakuninChk2
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk2 <> 35) Then Exit Sub
        '***************************************************PrintkakuninChk2

        '階
        InjiTop += 3.5
        ' After the PrintkakuninChk2 gate, the header starts; its column middles match the 20 mm
        ' grid of the previous table.
        W = "階"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 10) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        '方向
        W = "方　向"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 30) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        '無開口壁耐力
        W = "無開口壁耐力"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 50) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        ' TaiShindanKOHO 1 or 3 selects the wall-with-openings column, any other value the
        ' column-strength column; the same test picks the unit label and the data below, so header
        ' and values stay paired.
        If TaiShindanKOHO = 1 Or TaiShindanKOHO = 3 Then
            '有開口壁耐力
            W = "有開口壁耐力"
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 70) - Titlesize.Width / 2
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)
        Else
            '柱耐力
            W = "柱耐力"
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 70) - Titlesize.Width / 2
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)
        End If

        '耐力計(kN)
        W = "耐力計"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 90) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        '剛性率低減
        W = "剛性率低減"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 110) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        '偏心率・床仕上げ係数
        W = "偏心率・床仕"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 130) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        '保有耐力
        W = "保有耐力"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 150) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        '上部構造
        W = "上部構造"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 170) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        ' Second header line carrying symbols and units, 4.5 mm below the names.
        InjiTop += 4.5

        W = "Ｑw (kN)"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 50) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        If TaiShindanKOHO = 1 Or TaiShindanKOHO = 3 Then 'Ｑwo
            W = "Ｑwo (kN)"
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 70) - Titlesize.Width / 2
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)
        Else
            W = "Ｑc (kN)"
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 70) - Titlesize.Width / 2
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)        'Ｑc
        End If

        W = "(kN)"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 90) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        W = "Ｆs"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 110) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        W = "低減 Ｆe"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 130) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        W = "edＱu (kN)"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 150) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        W = "評　点"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 170) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        P1.Width = 0.1
        ' Rule under the header; the PrintkakuninChk0 gate and Kaidate jumps follow, choosing
        ' storeys as in the earlier tables.
        InjiTop += 3.5
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)

        '***************************************************PrintkakuninChk0
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk0 <> 64) Then Exit Sub

        '平家
        If Kaidate = 0 Then GoTo Noprint2

        '１階建・平家建以外
        If Kaidate = 1 Then GoTo Noprint

        '***************************************************PrintkakuninChk0

        InjiTop += 3.5

        ' Each storey takes two 3.5 mm rows, X then Y; the storey label is drawn 3.5 mm lower so
        ' it sits centred across both rows.
        W = "３階"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 10) - Titlesize.Width / 2
        y = (InjiTop + 3.5) - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        W = "Ｘ方向"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 30) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        If TaiShindanKOHO = 1 Or TaiShindanKOHO = 3 Then
            ' The first value is the total wall strength minus the opening-wall share, and the
            ' second column shows that share, so the two add up to the total printed at PLeft+95;
            ' for example 30.00 - 5.00 prints 25.00, then 5.00, then 30.00.
            W = Format(SumKabeRyoXK(3) - SumZatuKabeRyoXK(3), "0.00")
            W = Space(10 - Len(W)) & W
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            ' Values in this table are right-aligned on column edges at 55, 75, 95 and 155 mm
            ' using the ten-character padding.
            x = (PLeft + 55) - Titlesize.Width
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)         'Ｑwo

            W = Format(SumZatuKabeRyoXK(3), "0.00")
            W = Space(10 - Len(W)) & W
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 75) - Titlesize.Width
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)
        Else
            ' With the other method the column strength is split out instead, with the same
            ' total-minus-part arrangement.
            W = Format(SumKabeRyoXK(3) - SumHasiraRyoXK(3), "0.00")
            W = Space(10 - Len(W)) & W
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 55) - Titlesize.Width
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)         'Ｑc

            W = Format(SumHasiraRyoXK(3), "0.00")
            W = Space(10 - Len(W)) & W
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 75) - Titlesize.Width
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)
        End If

        ' The total strength ends at PLeft+95, inside the 80 to 100 mm column.
        W = Format(SumKabeRyoXK(3), "0.00")
        W = Space(10 - Len(W)) & W
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 95) - Titlesize.Width
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)



        ' Both reduction factors are printed to three decimals, unlike the two-decimal strengths;
        ' the second index of GoseiTeigenX is fixed at 3 for every storey.
        W = Format(GoseiTeigenX(3, 3), "0.000")
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 110) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        W = Format(FepHensinX(3), "0.000")
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 130) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        ' The holding strength for the direction ends at PLeft+155.
        W = Format(HanteiKabeRyoXK(3), "0.00")
        W = Space(10 - Len(W)) & W
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 155) - Titlesize.Width
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        ' The score is copied from the text of a label on the main form, so the page shows
        ' whatever that label displays at print time and needs the main form to have filled it.
        W = maincad.Label精評3階X点.Text
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 170) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        P1.Width = 0.1
        InjiTop += 3.5
        ' The rule between the X and Y rows starts at PLeft+20 so the storey cell stays open
        ' across both rows.
        g.DrawLine(P1, PLeft + 20, InjiTop, PLeft + 180, InjiTop)

        InjiTop += 3.5

        W = "Ｙ方向"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 30) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        If TaiShindanKOHO = 1 Or TaiShindanKOHO = 3 Then
            ' Y direction repeats the X calculation with the Y arrays for the same storey.
            W = Format(SumKabeRyoYK(3) - SumZatuKabeRyoYK(3), "0.00")
            W = Space(10 - Len(W)) & W
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 55) - Titlesize.Width
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)         'Ｑwo

            W = Format(SumZatuKabeRyoYK(3), "0.00")
            W = Space(10 - Len(W)) & W
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 75) - Titlesize.Width
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)
        Else
            W = Format(SumKabeRyoYK(3) - SumHasiraRyoYK(3), "0.00")
            W = Space(10 - Len(W)) & W
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 55) - Titlesize.Width
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)         'Ｑc

            W = Format(SumHasiraRyoYK(3), "0.00")
            W = Space(10 - Len(W)) & W
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 75) - Titlesize.Width
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)
        End If

        W = Format(SumKabeRyoYK(3), "0.00")
        W = Space(10 - Len(W)) & W
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 95) - Titlesize.Width
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        W = Format(GoseiTeigenY(3, 3), "0.000")
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 110) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        W = Format(FepHensinY(3), "0.000")
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 130) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        W = Format(HanteiKabeRyoYK(3), "0.00")
        W = Space(10 - Len(W)) & W
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 155) - Titlesize.Width
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        W = maincad.Label精評3階Y点.Text
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 170) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        P1.Width = 0.1
        InjiTop += 3.5
        ' Full-width rule after the Y row closes the storey, including the storey cell.
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)

' Entry point for two-storey buildings: the second-floor pair of rows.
Noprint:

        InjiTop += 3.5

        ' Storey label dropped 3.5 mm to centre it across the X and Y rows.
        W = "２階"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 10) - Titlesize.Width / 2
        y = (InjiTop + 3.5) - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        W = "Ｘ方向"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 30) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        If TaiShindanKOHO = 1 Or TaiShindanKOHO = 3 Then
            ' Same total-minus-part split as the third floor, using index 2.
            W = Format(SumKabeRyoXK(2) - SumZatuKabeRyoXK(2), "0.00")
            W = Space(10 - Len(W)) & W
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 55) - Titlesize.Width
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)         'Ｑwo

            W = Format(SumZatuKabeRyoXK(2), "0.00")
            W = Space(10 - Len(W)) & W
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 75) - Titlesize.Width
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)
        Else
            W = Format(SumKabeRyoXK(2) - SumHasiraRyoXK(2), "0.00")
            W = Space(10 - Len(W)) & W
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 55) - Titlesize.Width
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)         'Ｑc

            W = Format(SumHasiraRyoXK(2), "0.00")
            W = Space(10 - Len(W)) & W
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 75) - Titlesize.Width
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)
        End If

        W = Format(SumKabeRyoXK(2), "0.00")
        W = Space(10 - Len(W)) & W
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 95) - Titlesize.Width
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        ' Second index of the stiffness reduction stays 3 while the first follows the storey.
        W = Format(GoseiTeigenX(2, 3), "0.000")
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 110) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        W = Format(FepHensinX(2), "0.000")
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 130) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        W = Format(HanteiKabeRyoXK(2), "0.00")
        W = Space(10 - Len(W)) & W
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 155) - Titlesize.Width
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        ' Second-floor X score taken from the main form's label text.
        W = maincad.Label精評2階X点.Text
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 170) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        P1.Width = 0.1
        InjiTop += 3.5
        ' Partial rule leaving the storey cell open across both rows.
        g.DrawLine(P1, PLeft + 20, InjiTop, PLeft + 180, InjiTop)

        InjiTop += 3.5

        W = "Ｙ方向"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 30) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        If TaiShindanKOHO = 1 Or TaiShindanKOHO = 3 Then
            ' Y direction values for the second floor, same layout.
            W = Format(SumKabeRyoYK(2) - SumZatuKabeRyoYK(2), "0.00")
            W = Space(10 - Len(W)) & W
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 55) - Titlesize.Width
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)         'Ｑwo

            W = Format(SumZatuKabeRyoYK(2), "0.00")
            W = Space(10 - Len(W)) & W
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 75) - Titlesize.Width
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)
        Else
            W = Format(SumKabeRyoYK(2) - SumHasiraRyoYK(2), "0.00")
            W = Space(10 - Len(W)) & W
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 55) - Titlesize.Width
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)         'Ｑc

            W = Format(SumHasiraRyoYK(2), "0.00")
            W = Space(10 - Len(W)) & W
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 75) - Titlesize.Width
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)
        End If

        W = Format(SumKabeRyoYK(2), "0.00")
        W = Space(10 - Len(W)) & W
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 95) - Titlesize.Width
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        W = Format(GoseiTeigenY(2, 3), "0.000")
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 110) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)


        W = Format(FepHensinY(2), "0.000")
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 130) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        W = Format(HanteiKabeRyoYK(2), "0.00")
        W = Space(10 - Len(W)) & W
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 155) - Titlesize.Width
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        ' Second-floor Y score from the main form's label.
        W = maincad.Label精評2階Y点.Text
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 170) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        P1.Width = 0.1
        InjiTop += 3.5
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)

' Entry point for single-storey buildings: only the first-floor pair of rows.
Noprint2:

        InjiTop += 3.5

        ' First-floor label centred across the X and Y rows it spans.
        W = "１階"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 10) - Titlesize.Width / 2
        y = (InjiTop + 3.5) - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        W = "Ｘ方向"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 30) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        ' As in the previous table, first-floor numbers appear only when KonKozoWarimasi equals 1;
        ' otherwise the rows keep only their labels and rules.
        If KonKozoWarimasi = 1 Then
            If TaiShindanKOHO = 1 Or TaiShindanKOHO = 3 Then
                W = Format(SumKabeRyoXK(1) - SumZatuKabeRyoXK(1), "0.00")
                W = Space(10 - Len(W)) & W
                Titlesize = g.MeasureString(W, Font2, 5000, sf)
                x = (PLeft + 55) - Titlesize.Width
                y = InjiTop - Titlesize.Height / 2
                g.DrawString(W, Font2, Brushes.Black, x, y)         'Ｑwo

                W = Format(SumZatuKabeRyoXK(1), "0.00")
                W = Space(10 - Len(W)) & W
                Titlesize = g.MeasureString(W, Font2, 5000, sf)
                x = (PLeft + 75) - Titlesize.Width
                y = InjiTop - Titlesize.Height / 2
                g.DrawString(W, Font2, Brushes.Black, x, y)
            Else
                W = Format(SumKabeRyoXK(1) - SumHasiraRyoXK(1), "0.00")
                W = Space(10 - Len(W)) & W
                Titlesize = g.MeasureString(W, Font2, 5000, sf)
                x = (PLeft + 55) - Titlesize.Width
                y = InjiTop - Titlesize.Height / 2
                g.DrawString(W, Font2, Brushes.Black, x, y)         'Ｑc

                W = Format(SumHasiraRyoXK(1), "0.00")
                W = Space(10 - Len(W)) & W
                Titlesize = g.MeasureString(W, Font2, 5000, sf)
                x = (PLeft + 75) - Titlesize.Width
                y = InjiTop - Titlesize.Height / 2
                g.DrawString(W, Font2, Brushes.Black, x, y)
            End If

            ' First-floor total strength ends at PLeft+95 like the upper storeys.
            W = Format(SumKabeRyoXK(1), "0.00")
            W = Space(10 - Len(W)) & W
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 95) - Titlesize.Width
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)


            W = Format(GoseiTeigenX(1, 3), "0.000")
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 110) - Titlesize.Width / 2
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)


            W = Format(FepHensinX(1), "0.000")
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 130) - Titlesize.Width / 2
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)

            W = Format(HanteiKabeRyoXK(1), "0.00")
            W = Space(10 - Len(W)) & W
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 155) - Titlesize.Width
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)

            ' First-floor X score from the main form's label text.
            W = maincad.Label精評1階X点.Text
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 170) - Titlesize.Width / 2
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)
        End If

        P1.Width = 0.1
        InjiTop += 3.5
        ' Partial rule between the first floor's X and Y rows.
        g.DrawLine(P1, PLeft + 20, InjiTop, PLeft + 180, InjiTop)

        InjiTop += 3.5

        W = "Ｙ方向"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        x = (PLeft + 30) - Titlesize.Width / 2
        y = InjiTop - Titlesize.Height / 2
        g.DrawString(W, Font2, Brushes.Black, x, y)

        ' Same KonKozoWarimasi condition guards the first-floor Y values.
        If KonKozoWarimasi = 1 Then
            If TaiShindanKOHO = 1 Or TaiShindanKOHO = 3 Then
                W = Format(SumKabeRyoYK(1) - SumZatuKabeRyoYK(1), "0.00")
                W = Space(10 - Len(W)) & W
                Titlesize = g.MeasureString(W, Font2, 5000, sf)
                x = (PLeft + 55) - Titlesize.Width
                y = InjiTop - Titlesize.Height / 2
                g.DrawString(W, Font2, Brushes.Black, x, y)         'Ｑwo

                W = Format(SumZatuKabeRyoYK(1), "0.00")
                W = Space(10 - Len(W)) & W
                Titlesize = g.MeasureString(W, Font2, 5000, sf)
                x = (PLeft + 75) - Titlesize.Width
                y = InjiTop - Titlesize.Height / 2
                g.DrawString(W, Font2, Brushes.Black, x, y)
            Else
                W = Format(SumKabeRyoYK(1) - SumHasiraRyoYK(1), "0.00")
                W = Space(10 - Len(W)) & W
                Titlesize = g.MeasureString(W, Font2, 5000, sf)
                x = (PLeft + 55) - Titlesize.Width
                y = InjiTop - Titlesize.Height / 2
                g.DrawString(W, Font2, Brushes.Black, x, y)         'Ｑc

                W = Format(SumHasiraRyoYK(1), "0.00")
                W = Space(10 - Len(W)) & W
                Titlesize = g.MeasureString(W, Font2, 5000, sf)
                x = (PLeft + 75) - Titlesize.Width
                y = InjiTop - Titlesize.Height / 2
                g.DrawString(W, Font2, Brushes.Black, x, y)
            End If

            W = Format(SumKabeRyoYK(1), "0.00")
            W = Space(10 - Len(W)) & W
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 95) - Titlesize.Width
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)


            W = Format(GoseiTeigenY(1, 3), "0.000")
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 110) - Titlesize.Width / 2
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)


            W = Format(FepHensinY(1), "0.000")
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 130) - Titlesize.Width / 2
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)

            W = Format(HanteiKabeRyoYK(1), "0.00")
            W = Space(10 - Len(W)) & W
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 155) - Titlesize.Width
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)

            ' First-floor Y score from the main form's label text.
            W = maincad.Label精評1階Y点.Text
            Titlesize = g.MeasureString(W, Font2, 5000, sf)
            x = (PLeft + 170) - Titlesize.Width / 2
            y = InjiTop - Titlesize.Height / 2
            g.DrawString(W, Font2, Brushes.Black, x, y)
        End If

        ' Thick closing rule and side borders for the score table, from InjiWW1.
        P1.Width = 0.3
        InjiTop += 3.5
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(P1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(P1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        P1.Width = 0.1
        ' Dividers start at InjiWW2 so the caption row stays undivided.
        g.DrawLine(P1, PLeft + 20, InjiWW2, PLeft + 20, InjiTop)
        g.DrawLine(P1, PLeft + 40, InjiWW2, PLeft + 40, InjiTop)
        g.DrawLine(P1, PLeft + 60, InjiWW2, PLeft + 60, InjiTop)
        g.DrawLine(P1, PLeft + 80, InjiWW2, PLeft + 80, InjiTop)
        g.DrawLine(P1, PLeft + 100, InjiWW2, PLeft + 100, InjiTop)
        g.DrawLine(P1, PLeft + 120, InjiWW2, PLeft + 120, InjiTop)
        g.DrawLine(P1, PLeft + 140, InjiWW2, PLeft + 140, InjiTop)
        g.DrawLine(P1, PLeft + 160, InjiWW2, PLeft + 160, InjiTop)

        ' Pen, brush and font are released on the normal path; Exit Sub stops control from falling
        ' into the error handler.
        P1.Dispose()
        Brush1.Dispose()
        Font2.Dispose()
        Exit Sub

ErrPrint:
        ' Error path: a 72-point bold stamp replaces the tables, drawn over whatever was already
        ' placed on the page.
        Fh1 = 72
        ' The current font is disposed before the large one replaces it, as on the normal path.
        Font2.Dispose()
        Font2 = New Font("ＭＳ ゴシック", Fh1, FontStyle.Bold)
        W = "Print Error"
        Titlesize = g.MeasureString(W, Font2, 5000, sf)
        ' Centred horizontally on 105 mm from the page origin and vertically on PTop+140, using
        ' the measured size.
        x = (105.0! - (Titlesize.Width / 2))
        y = PTop + 140 - (Titlesize.Height / 2)
        ' Silver keeps the stamp lighter than the black table text it may overlap.
        g.DrawString(W, Font2, Brushes.Silver, x, y)
        ' Resources are released here as well, since this path ends the method without reaching
        ' the normal cleanup.
        P1.Dispose()
        Brush1.Dispose()
        Font2.Dispose()
    End Sub

End Class
