Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one report page into g in two stages: first a check that may close the form, then a
    ''' page header and three ruled tables (floor loads per floor-area unit, and two support-weight
    ''' tables) filled from Sekoreikaju and HituyoQD. The shared cursor InjiTop moves down the page
    ''' in millimetres. InjiWW1 and InjiWW2 keep each table's top edge and the bottom of its title
    ''' row, which the frame and dividers use. Before each row a gate may end the method early. Any
    ''' runtime error after the On Error line jumps to ErrHandle, which stamps a large "Print Error"
    ''' instead.
    ''' </summary>
    Private Sub 必要保有耐力出力２(ByVal g As System.Drawing.Graphics)
        Dim data2 As String
        Dim data8 As Date
        ' One black pen is reused for every rule and only its Width changes: 0.3 for frames and
        ' section rules, 0.1 for row separators and column dividers. Once PageUnit is set below,
        ' both widths are in millimetres.
        Dim Pen1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim fr() As Single
        Dim Fontchk1 As Font
        ' This brush is used only for the grey band behind the title in the non-2 header style,
        ' and it is disposed right after the header.
        Dim Sbrush1 As New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim hatchchk1 As Boolean
        ' Ppointsize holds the font size in points. Fonts keep point sizing after PageUnit becomes
        ' millimetres, so 9 pt body text keeps its printed size.
        Dim Ppointsize = New Single
        Ppointsize = 9
        Fontchk1 = New Font(InsatuFont, Ppointsize, FontStyle.Regular)
        Dim X, Y As Single
        ' The same default StringFormat goes to every MeasureString call, so measured widths are
        ' all taken the same way. It is disposed at the normal end and in the handler.
        Dim SF1 As New System.Drawing.StringFormat
        ' Only fr(1) to fr(4) are used, as the left, top, width and height of the header band.
        ' Index 0 is never set.
        ReDim fr(4)
        ' From here on, any runtime error goes to ErrHandle. That includes file reads, date
        ' conversion, Base64 decoding, a negative Space count and drawing. The declarations above
        ' this line are not covered.
        On Error GoTo ErrHandle
        Dim sizef As SizeF

        '*********************************************
        If PTypeChk <> 1 Then

            ' This check runs only while PTypeChk is not already 1. If either helper executable
            ' exists in the startup folder, the state comes from the work file in TempPath.
            ' Otherwise it comes from stored settings and PasswordCHK10. Dir returns an empty
            ' string when a file is absent.
            If Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                ' A missing work file falls through to the Else that sets PTypeChk to 1, and the
                ' test further down then closes the form.
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    ' The work file must hold at least three lines in this order: a mode string,
                    ' the value kept in USBID, and a date. If the third line cannot convert to
                    ' Date, or the file has fewer lines, an error is raised and control goes to
                    ' ErrHandle.
                    data2 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    data8 = LineInput(fileNO)
                    FileClose(fileNO)
                    ' The mode string chooses which helper process must be running and which
                    ' PTypeChk value success gives. Any other mode string sets PTypeChk to 1.
                    If data2 = "一般耐震診断" Then
                        Dim p As Process
                        ' Every running process is scanned by name. Only the first process named
                        ' Ta5HspCk1 decides the result, because the GoTo leaves the loop as soon
                        ' as one is found.
                        Dim my_process As Process() = Process.GetProcesses()
                        For Each p In my_process
                            If p.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff with "d" counts whole days between Datechk and the date
                                ' from the file, and the absolute value must be below 1. A file
                                ' date a day or more away from Datechk, in either direction, gives
                                ' 1 even while the process runs.
                                If Math.Abs(DateDiff("d", Datechk, data8)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                ' This jump skips the fallback assignment below, which is only for
                                ' the case where the loop finishes without finding a matching
                                ' process.
                                GoTo aaa_flag
                            End If
                        Next
                        ' Reached only when no running process had the expected name.
                        PTypeChk = 1
aaa_flag:
                    ElseIf data2 = "精密耐震診断" Then
                        ' This is the same scan as the branch above, but it looks for the
                        ' Ta5HspCk2 process and sets a different success value.
                        Dim p As Process
                        Dim my_process As Process() = Process.GetProcesses()
                        For Each p In my_process
                            If p.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, data8)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                ' Once a matching process has been found, this skips the fallback
                                ' assignment below.
                                GoTo bbb_flag
                            End If
                        Next
                        PTypeChk = 1
bbb_flag:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' Without either helper executable, the stored settings under RG1REED and RG2REED
                ' supply the values that PasswordCHK10 uses. The first value is Base64 text of
                ' UTF-8 bytes and is decoded in place.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    ' Me.Close does not end this method. Execution continues with the decode below
                    ' and with all the drawing that follows.
                    Me.Close()
                End If
                ' Text that is not valid Base64 raises an error here and leads to ErrHandle.
                Dim data() As Byte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(data)

                ' The second stored value is optional. If it is empty it stays empty; otherwise it
                ' is decoded the same way as the first.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    Dim data3() As Byte = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(data3)
                End If
                ' Time_PASSWORD(0) is built from the four settings Ktsc01 to Ktsc04, read in that
                ' order. Each value adds Mid(value, TegWbb, TegWbb), that is TegWbb characters
                ' starting at position TegWbb, but only if the value is exactly four characters
                ' long. Any other length, including a missing setting, adds nothing, so the result
                ' can have fewer than four pieces.
                Time_PASSWORD(0) = ""
                data2 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(data2) = 4 Then
                    Time_PASSWORD(0) = Mid(data2, TegWbb, TegWbb)
                End If
                data2 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(data2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(data2, TegWbb, TegWbb)
                End If
                data2 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(data2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(data2, TegWbb, TegWbb)
                End If
                data2 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(data2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(data2, TegWbb, TegWbb)
                End If

                ' Time_PASSWORD(3) is built the same way from the values ProNo01 to ProNo04 under
                ' the current-user key abkTaPw. If the key does not exist, it stays an empty
                ' string.
                Time_PASSWORD(3) = ""
                Dim r As Microsoft.Win32.RegistryKey
                r = Microsoft.Win32.Registry.CurrentUser
                r = r.OpenSubKey(abkTaPw)
                If r Is Nothing Then
                Else
                    ' GetValue returns Nothing for a missing value, and Len of Nothing is 0. A
                    ' missing value is therefore skipped like any value that is not four
                    ' characters long.
                    data2 = r.GetValue("ProNo01")
                    If Len(data2) = 4 Then
                        Time_PASSWORD(3) = Mid(data2, TegWbb, TegWbb)
                    End If
                    data2 = r.GetValue("ProNo02")
                    If Len(data2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(data2, TegWbb, TegWbb)
                    End If
                    data2 = r.GetValue("ProNo03")
                    If Len(data2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(data2, TegWbb, TegWbb)
                    End If
                    data2 = r.GetValue("ProNo04")
                    If Len(data2) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(data2, TegWbb, TegWbb)
                    End If
                End If

                ' PTypeChk is set to 1 first. Unless PasswordCHK10 assigns a different value, the
                ' test below closes the form, and PasswordCHK10 is called only when the first
                ' decoded value is not empty.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK10()
                End If

            End If
            ' As above, Close does not return from the method. The header and any rows allowed by
            ' the gates further down are still drawn into g.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        ' From here, all coordinates and pen widths are in millimetres. PLeft and PTop are the
        ' page origin, every rule and table is 180 mm wide, and InjiTop moves down as each part is
        ' drawn.
        g.PageUnit = GraphicsUnit.Millimeter


        ' HokokusyoBango equal to 2 selects a plain header: a 12 pt title, 5 mm in from PLeft,
        ' between two rules 10 mm apart. Any other value draws a shaded, boxed band with a centred
        ' 16 pt title.
        If HokokusyoBango = 2 Then
            Pen1.Width = 0.3
            ' InjiTop is reset to PTop, so this page always starts at the top, whatever cursor
            ' position earlier drawing left behind.
            InjiTop = PTop
            InjiWW1 = InjiTop
            g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
            Ppointsize = 12
            ' The 9 pt font made at the start is disposed before Fontchk1 takes the larger header
            ' font. The same swap happens every time the size changes.
            Fontchk1.Dispose()
            Fontchk1 = New Font(InsatuFont, Ppointsize, FontStyle.Regular)
            W = "□　荷重表・支持重量　□"
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 5
            ' This centres the title vertically in the 10 mm band: with InjiTop at PTop, the
            ' middle of the text lands at PTop + 5.
            Y = (InjiTop + 5) - sizef.Height / 2
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            ' The cursor moves to the bottom of the band, so InjiTop equals PTop + 10 after either
            ' header style.
            InjiTop = InjiTop + 10
            g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
        Else
            Pen1.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            ' The light grey 180 by 10 mm fill is painted first, so the rules and title drawn
            ' afterwards appear on top of it.
            Sbrush1.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
            fr(1) = PLeft
            fr(2) = InjiTop
            fr(3) = 180
            fr(4) = 10
            g.FillRectangle(Sbrush1, fr(1), fr(2), fr(3), fr(4))
            g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

            Ppointsize = 16
            Fontchk1.Dispose()
            Fontchk1 = New Font(InsatuFont, Ppointsize, FontStyle.Regular)
            W = "荷 重 表 ・ 支 持 重 量"
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            ' This centres the title horizontally: a title 60 mm wide starts at PLeft + 60,
            ' leaving 60 mm on each side of the 180 mm band.
            X = PLeft + (180 - sizef.Width) / 2
            Y = (InjiTop + 5) - sizef.Height / 2
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            InjiTop = InjiTop + 10
            g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
            ' The side borders join the top rule at InjiWW1 to the bottom rule just drawn, which
            ' closes the box.
            g.DrawLine(Pen1, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(Pen1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        End If
        ' The brush is needed only for the grey band, so it is released here, before the tables.
        Sbrush1.Dispose()

        ' This gate is repeated before each later row. If PTypeChk is 859746225 or 759746315,
        ' drawing continues. Otherwise Siyoban5 must not be empty and a specific PrintkakuninChk
        ' field must equal its own constant (here PrintkakuninChk3 and 47), or the method returns
        ' with only what is already drawn.
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Then
        Else
            If Siyoban5 = "" Then
                Exit Sub
            Else
                If PrintkakuninChk3 <> 47 Then
                    Exit Sub
                End If
            End If
        End If


        ' Body text in all three tables is 9 pt, so the header font is swapped back here.
        Ppointsize = 9
        Fontchk1.Dispose()
        Fontchk1 = New Font(InsatuFont, Ppointsize, FontStyle.Regular)

        '荷重表
        Pen1.Width = 0.3
        ' A 5 mm gap separates the header from the first table. InjiWW1 marks the table's top for
        ' the side borders drawn after its last row.
        InjiTop = InjiTop + 5
        InjiWW1 = InjiTop
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' Each row is 7 mm tall. The cursor moves 3.5 mm to the row's centre line, text is centred
        ' on it, then the cursor moves another 3.5 mm to the row's bottom rule.
        InjiTop = InjiTop + 3.5

        W = "荷重表　（床面積当たり）"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        ' The title row spans the full width and is centred on PLeft + 90, the middle of the 180
        ' mm table.
        X = PLeft + 90 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        InjiTop = InjiTop + 3.5
        ' InjiWW2 records the bottom of the title row. Column dividers start here, so the title
        ' row stays undivided.
        InjiWW2 = InjiTop
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5

        ' Load-table columns: the label column runs from 0 to 16 mm, centred at 8. The next four
        ' are 16 mm wide, centred at 24, 40, 56 and 72. The last five are 20 mm wide, centred at
        ' 90, 110, 130, 150 and 170. These match the dividers drawn after the last row.
        W = "階"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 8 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "外壁荷重"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 24 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "内壁荷重"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 40 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "床荷重"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 56 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "積載荷重"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 72 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "屋根荷重"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 90 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "内外壁荷重"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 110 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "床・積載荷重"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 130 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "ﾊﾞﾙｺﾆ-荷重"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 150 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "小屋物置荷重"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 170 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        ' The units line sits 4.5 mm below the column names rather than 3.5, so the header below
        ' the title is 3.5 + 4.5 + 3.5 = 11.5 mm tall.
        InjiTop = InjiTop + 4.5
        ' Every data column has the same unit, so the text is measured once and that width is
        ' reused for all nine centred copies.
        W = "(kN/㎡)"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 24 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 40 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 56 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 72 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 90 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 110 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 130 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 150 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 170 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        ' Row separators inside a table use the thin 0.1 mm pen. Only outer frames and section
        ' rules use 0.3 mm.
        Pen1.Width = 0.1
        InjiTop = InjiTop + 3.5
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)


        '**************************************
        '3Kaisou
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Then
        Else
            ' The same gate, placed before the third-floor row, uses PrintkakuninChk7 and 57.
            If Siyoban5 = "" Then
                Exit Sub
            Else
                If PrintkakuninChk7 <> 57 Then
                    Exit Sub
                End If
            End If
        End If
        ' Kaidate sets how many floor rows appear. 0 skips both the third-floor and second-floor
        ' rows, 1 skips only the third-floor row, and any other value draws all three. The
        ' second-floor gate sits inside this block, so it is not checked when Kaidate is 0.
        If Kaidate = 0 Then
        Else
            If Kaidate = 1 Then
            Else
                InjiTop = InjiTop + 3.5

                ' Sekoreikaju index pattern: the third floor uses 17 to 20 for the first four load
                ' columns, 58 to 60 for the next three and 65 to 66 for the last two. The second
                ' floor uses 12 to 15, 55 to 57 and 63 to 64; the first floor uses 7 to 10, 52 to
                ' 54 and 61 to 62. Between floors the groups step by 5, 3 and 2.
                W = "３階"
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 8 - sizef.Width / 2
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
                ' Val converts each entry, and anything without a leading number becomes 0. Unlike
                ' the support-weight tables, every load cell is printed, so a missing value shows
                ' as 0.00.
                W = Format(Val(Sekoreikaju(17)), "0.00")
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 24 - sizef.Width / 2
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
                W = Format(Val(Sekoreikaju(18)), "0.00")
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 40 - sizef.Width / 2
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
                W = Format(Val(Sekoreikaju(19)), "0.00")
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 56 - sizef.Width / 2
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
                W = Format(Val(Sekoreikaju(20)), "0.00")
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 72 - sizef.Width / 2
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
                W = Format(Val(Sekoreikaju(58)), "0.00")
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 90 - sizef.Width / 2
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
                W = Format(Val(Sekoreikaju(59)), "0.00")
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 110 - sizef.Width / 2
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
                W = Format(Val(Sekoreikaju(60)), "0.00")
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 130 - sizef.Width / 2
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
                W = Format(Val(Sekoreikaju(65)), "0.00")
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 150 - sizef.Width / 2
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
                W = Format(Val(Sekoreikaju(66)), "0.00")
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 170 - sizef.Width / 2
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

                Pen1.Width = 0.1
                InjiTop = InjiTop + 3.5
                g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
            End If

            '******************************************
            '2kaisou
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Then
            Else
                ' This is the gate for the second-floor row, using PrintkakuninChk4 and 88.
                If Siyoban5 = "" Then
                    Exit Sub
                Else
                    If PrintkakuninChk4 <> 88 Then
                        Exit Sub
                    End If
                End If
            End If
            InjiTop = InjiTop + 3.5
            W = "２階"
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 8 - sizef.Width / 2
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            W = Format(Val(Sekoreikaju(12)), "0.00")
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 24 - sizef.Width / 2
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            W = Format(Val(Sekoreikaju(13)), "0.00")
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 40 - sizef.Width / 2
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            W = Format(Val(Sekoreikaju(14)), "0.00")
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 56 - sizef.Width / 2
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            W = Format(Val(Sekoreikaju(15)), "0.00")
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 72 - sizef.Width / 2
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            W = Format(Val(Sekoreikaju(55)), "0.00")
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 90 - sizef.Width / 2
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            W = Format(Val(Sekoreikaju(56)), "0.00")
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 110 - sizef.Width / 2
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            W = Format(Val(Sekoreikaju(57)), "0.00")
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 130 - sizef.Width / 2
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            W = Format(Val(Sekoreikaju(63)), "0.00")
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 150 - sizef.Width / 2
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            W = Format(Val(Sekoreikaju(64)), "0.00")
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 170 - sizef.Width / 2
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

            Pen1.Width = 0.1
            InjiTop = InjiTop + 3.5
            g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
        End If

        ' This is the gate for the first-floor row, using PrintkakuninChk6 and 63. Unlike the
        ' upper floors, it is checked for every Kaidate value.
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Then
        Else
            If Siyoban5 = "" Then
                Exit Sub
            Else
                If PrintkakuninChk6 <> 63 Then
                    Exit Sub
                End If
            End If
        End If

        ' InjiTop continues from the last row drawn, so the first-floor row sits directly under
        ' whichever upper rows Kaidate allowed.
        InjiTop = InjiTop + 3.5
        '１階
        W = "１階"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 8 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        W = Format(Val(Sekoreikaju(7)), "0.00")
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 24 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        W = Format(Val(Sekoreikaju(8)), "0.00")
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 40 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        W = Format(Val(Sekoreikaju(9)), "0.00")
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 56 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        W = Format(Val(Sekoreikaju(10)), "0.00")
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 72 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        W = Format(Val(Sekoreikaju(52)), "0.00")
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 90 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        W = Format(Val(Sekoreikaju(53)), "0.00")
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 110 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        W = Format(Val(Sekoreikaju(54)), "0.00")
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 130 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        W = Format(Val(Sekoreikaju(61)), "0.00")
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 150 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        W = Format(Val(Sekoreikaju(62)), "0.00")
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 170 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)


        ' To close the table, the bottom rule and the 0.3 mm side borders run down from InjiWW1.
        ' The frame therefore encloses the title row as well as every floor row drawn.
        Pen1.Width = 0.3
        InjiTop = InjiTop + 3.5
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(Pen1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(Pen1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        Pen1.Width = 0.1
        ' The thin dividers run from InjiWW2 down to the bottom rule. The pair at 80 and 80.5
        ' forms a double line between the first five columns and the five 20 mm columns to their
        ' right.
        g.DrawLine(Pen1, PLeft + 16, InjiWW2, PLeft + 16, InjiTop)

        g.DrawLine(Pen1, PLeft + 32, InjiWW2, PLeft + 32, InjiTop)

        g.DrawLine(Pen1, PLeft + 48, InjiWW2, PLeft + 48, InjiTop)

        g.DrawLine(Pen1, PLeft + 64, InjiWW2, PLeft + 64, InjiTop)

        g.DrawLine(Pen1, PLeft + 80, InjiWW2, PLeft + 80, InjiTop)

        g.DrawLine(Pen1, PLeft + 80.5, InjiWW2, PLeft + 80.5, InjiTop)


        g.DrawLine(Pen1, PLeft + 100, InjiWW2, PLeft + 100, InjiTop)

        g.DrawLine(Pen1, PLeft + 120, InjiWW2, PLeft + 120, InjiTop)

        g.DrawLine(Pen1, PLeft + 140, InjiWW2, PLeft + 140, InjiTop)

        g.DrawLine(Pen1, PLeft + 160, InjiWW2, PLeft + 160, InjiTop)
        Pen1.Width = 0.3

        ' Another 5 mm gap follows. The new InjiWW1 becomes the top of the first support-weight
        ' table, and the top rule uses the 0.3 mm width set just above.
        InjiTop = InjiTop + 5
        InjiWW1 = InjiTop
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' This gate, with PrintkakuninChk2 and 35, guards the start of the support-weight tables.
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Then
        Else
            If Siyoban5 = "" Then
                Exit Sub
            Else
                If PrintkakuninChk2 <> 35 Then
                    Exit Sub
                End If
            End If
        End If

        '支持重量の計算
        InjiTop = InjiTop + 3.5
        W = "支持重量の計算－１"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 90 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        InjiTop = InjiTop + 3.5
        InjiWW2 = InjiTop
        ' This rule under the title is drawn with the 0.3 mm width still set on Pen1.
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' First support-weight table: a 12 mm label column, then twelve 14 mm columns with
        ' dividers at 12, 26, 40 and so on up to 166. Headers are centred in each column, for
        ' example at 19 for the column from 12 to 26. Values are right-aligned 2 mm inside the
        ' right divider, at 24 for that column and 178 for the last.
        InjiTop = InjiTop + 3.5
        W = "層"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 6 - sizef.Width / 2
        ' This label is drawn 3.5 mm lower than the other first-line headers, so it sits centred
        ' across the first two header lines.
        Y = (InjiTop + 3.5 - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "床面積"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 19 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "屋根部分"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 33 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "ﾊﾞﾙｺﾆ-"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 47 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "小屋物置"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 61 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "短辺割増"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 75 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "上階内外"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 89 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "下階内外"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 103 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "床・積載"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 117 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "ﾊﾞﾙｺﾆ-"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 131 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "小屋物置"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 145 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "屋根単位"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 159 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        W = "積雪割増"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 173 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        ' On the second header line several columns share the same word, so one measurement serves
        ' every copy, placed at the same centres as above.
        InjiTop = InjiTop + 3.5
        W = "面積"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 33 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 47 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 61 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "短辺6m"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 75 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "壁荷重"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 89 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 103 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "荷重"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 117 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 131 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 145 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 159 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 173 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        ' The third header line holds the units. With three 3.5 mm steps plus 3.5 mm to the rule,
        ' the header below InjiWW2 is 14 mm tall.
        InjiTop = InjiTop + 3.5
        W = "(㎡)"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 19 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 33 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 47 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 61 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "未満"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 75 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "(kN/㎡)"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 89 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 103 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 117 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 131 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 145 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 159 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 173 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        Pen1.Width = 0.1
        InjiTop = InjiTop + 3.5
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)


        '************************************
        '３層目
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Then
        Else
            ' This gate guards the third-storey row, using PrintkakuninChk8 and 19. It is followed
            ' by the same Kaidate rule as the load table.
            If Siyoban5 = "" Then
                Exit Sub
            Else
                If PrintkakuninChk8 <> 19 Then
                    Exit Sub
                End If
            End If
        End If
        If Kaidate = 0 Then
        Else
            If Kaidate = 1 Then
            Else
                InjiTop = InjiTop + 3.5
                W = "３層"
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 6 - sizef.Width / 2
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

                ' Each value cell is printed only if Val of it is greater than 0. Zero, negative
                ' or non-numeric entries leave the cell blank.
                If Val(HituyoQD(3, 0)) > 0 Then
                    W = Format(HituyoQD(3, 0), "0.00")
                    ' Right-alignment: the number is padded with spaces to 10 characters, and X
                    ' subtracts the whole measured width so the text ends at the column's right
                    ' edge. For 85.5, "85.50" gains five leading spaces and ends at PLeft + 24. If
                    ' the formatted text is longer than 10 characters, Space gets a negative
                    ' count, which raises an error and leads to ErrHandle.
                    W = Space(10 - Len(W)) & W
                    sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                    X = PLeft + 24 - sizef.Width
                    Y = (InjiTop - sizef.Height / 2)
                    g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
                End If

                ' The first five cells read HituyoQD(row, k) with k = 0, 1, 17, 18 and 6, ending
                ' at 24, 38, 52, 66 and 80, with two decimals.
                If Val(HituyoQD(3, 1)) > 0 Then
                    W = Format(HituyoQD(3, 1), "0.00")
                    W = Space(10 - Len(W)) & W
                    sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                    X = PLeft + 38 - sizef.Width
                    Y = (InjiTop - sizef.Height / 2)
                    g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
                End If

                If Val(HituyoQD(3, 17)) > 0 Then
                    W = Format(HituyoQD(3, 17), "0.00")
                    W = Space(10 - Len(W)) & W
                    sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                    X = PLeft + 52 - sizef.Width
                    Y = (InjiTop - sizef.Height / 2)
                    g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
                End If

                If Val(HituyoQD(3, 18)) > 0 Then
                    W = Format(HituyoQD(3, 18), "0.00")
                    W = Space(10 - Len(W)) & W
                    sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                    X = PLeft + 66 - sizef.Width
                    Y = (InjiTop - sizef.Height / 2)
                    g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
                End If

                If Val(HituyoQD(3, 6)) > 0 Then
                    W = Format(HituyoQD(3, 6), "0.00")
                    W = Space(10 - Len(W)) & W
                    sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                    X = PLeft + 80 - sizef.Width
                    Y = (InjiTop - sizef.Height / 2)
                    g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
                End If

                ' The load cells at 94, 108 and 122 read k = 2, 3 and 4 and use three decimals,
                ' like every cell to their right.
                If Val(HituyoQD(3, 2)) > 0 Then
                    W = Format(HituyoQD(3, 2), "0.000")
                    W = Space(10 - Len(W)) & W
                    sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                    X = PLeft + 94 - sizef.Width
                    Y = (InjiTop - sizef.Height / 2)
                    g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
                End If

                If Val(HituyoQD(3, 3)) > 0 Then
                    W = Format(HituyoQD(3, 3), "0.000")
                    W = Space(10 - Len(W)) & W
                    sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                    X = PLeft + 108 - sizef.Width
                    Y = (InjiTop - sizef.Height / 2)
                    g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
                End If

                If Val(HituyoQD(3, 4)) > 0 Then
                    W = Format(HituyoQD(3, 4), "0.000")
                    W = Space(10 - Len(W)) & W
                    sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                    X = PLeft + 122 - sizef.Width
                    Y = (InjiTop - sizef.Height / 2)
                    g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
                End If

                ' The cells ending at 136 and 150 print HituyoQD(row, 19) and (row, 20). They are
                ' guarded by the area values (row, 17) and (row, 18), so each shows only when its
                ' matching area is positive, whatever its own value.
                If Val(HituyoQD(3, 17)) > 0 Then
                    W = Format(HituyoQD(3, 19), "0.000")
                    W = Space(10 - Len(W)) & W
                    sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                    X = PLeft + 136 - sizef.Width
                    Y = (InjiTop - sizef.Height / 2)
                    g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
                End If

                If Val(HituyoQD(3, 18)) > 0 Then
                    W = Format(HituyoQD(3, 20), "0.000")
                    W = Space(10 - Len(W)) & W
                    sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                    X = PLeft + 150 - sizef.Width
                    Y = (InjiTop - sizef.Height / 2)
                    g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
                End If

                ' The last two cells, k = 7 and 8, are printed for this storey without a positive
                ' check, so a zero shows as 0.000.
                W = Format(HituyoQD(3, 7), "0.000")
                W = Space(10 - Len(W)) & W
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 164 - sizef.Width
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

                W = Format(HituyoQD(3, 8), "0.000")
                W = Space(10 - Len(W)) & W
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 178 - sizef.Width
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

                Pen1.Width = 0.1
                InjiTop = InjiTop + 3.5
                g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
            End If

            '*************************************************
            '2層目
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Then
            Else
                ' This gate guards the second-storey row, using PrintkakuninChk5 and 12. Because
                ' it sits inside the Kaidate block, it is not checked when Kaidate is 0.
                If Siyoban5 = "" Then
                    Exit Sub
                Else
                    If PrintkakuninChk5 <> 12 Then
                        Exit Sub
                    End If
                End If
            End If
            InjiTop = InjiTop + 3.5
            W = "２層"
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 6 - sizef.Width / 2
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

            ' This row has the same eleven cells, guards and positions as the third-storey row,
            ' reading HituyoQD(2, k).
            If Val(HituyoQD(2, 0)) > 0 Then
                W = Format(HituyoQD(2, 0), "0.00")
                W = Space(10 - Len(W)) & W
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 24 - sizef.Width
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            End If

            If Val(HituyoQD(2, 1)) > 0 Then
                W = Format(HituyoQD(2, 1), "0.00")
                W = Space(10 - Len(W)) & W
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 38 - sizef.Width
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            End If

            If Val(HituyoQD(2, 17)) > 0 Then
                W = Format(HituyoQD(2, 17), "0.00")
                W = Space(10 - Len(W)) & W
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 52 - sizef.Width
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            End If

            If Val(HituyoQD(2, 18)) > 0 Then
                W = Format(HituyoQD(2, 18), "0.00")
                W = Space(10 - Len(W)) & W
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 66 - sizef.Width
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            End If

            If Val(HituyoQD(2, 6)) > 0 Then
                W = Format(HituyoQD(2, 6), "0.00")
                W = Space(10 - Len(W)) & W
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 80 - sizef.Width
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            End If

            If Val(HituyoQD(2, 2)) > 0 Then
                W = Format(HituyoQD(2, 2), "0.000")
                W = Space(10 - Len(W)) & W
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 94 - sizef.Width
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            End If

            If Val(HituyoQD(2, 3)) > 0 Then
                W = Format(HituyoQD(2, 3), "0.000")
                W = Space(10 - Len(W)) & W
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 108 - sizef.Width
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            End If

            If Val(HituyoQD(2, 4)) > 0 Then
                W = Format(HituyoQD(2, 4), "0.000")
                W = Space(10 - Len(W)) & W
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 122 - sizef.Width
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            End If

            If Val(HituyoQD(2, 17)) > 0 Then
                W = Format(HituyoQD(2, 19), "0.000")
                W = Space(10 - Len(W)) & W
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 136 - sizef.Width
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            End If

            If Val(HituyoQD(2, 18)) > 0 Then
                W = Format(HituyoQD(2, 20), "0.000")
                W = Space(10 - Len(W)) & W
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 150 - sizef.Width
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            End If

            W = Format(HituyoQD(2, 7), "0.000")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 164 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

            W = Format(HituyoQD(2, 8), "0.000")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 178 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

            Pen1.Width = 0.1
            InjiTop = InjiTop + 3.5
            g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
        End If


        '******************************************
        '1kaisou

        If PTypeChk = 859746225 Or PTypeChk = 759746315 Then
        Else
            ' This gate guards the first-storey row, using PrintkakuninChk9 and 42, and is checked
            ' for every Kaidate value.
            If Siyoban5 = "" Then
                Exit Sub
            Else
                If PrintkakuninChk9 <> 42 Then
                    Exit Sub
                End If
            End If
        End If
        InjiTop = InjiTop + 3.5
        W = "１層"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 6 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        ' The cells and guards are again the same, reading HituyoQD(1, k).
        If Val(HituyoQD(1, 0)) > 0 Then
            W = Format(HituyoQD(1, 0), "0.00")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 24 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(1, 1)) > 0 Then
            W = Format(HituyoQD(1, 1), "0.00")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 38 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(1, 17)) > 0 Then
            W = Format(HituyoQD(1, 17), "0.00")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 52 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(1, 18)) > 0 Then
            W = Format(HituyoQD(1, 18), "0.00")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 66 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(1, 6)) > 0 Then
            W = Format(HituyoQD(1, 6), "0.00")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 80 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(1, 2)) > 0 Then
            W = Format(HituyoQD(1, 2), "0.000")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 94 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(1, 3)) > 0 Then
            W = Format(HituyoQD(1, 3), "0.000")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 108 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(1, 4)) > 0 Then
            W = Format(HituyoQD(1, 4), "0.000")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 122 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(1, 17)) > 0 Then
            W = Format(HituyoQD(1, 19), "0.000")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 136 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(1, 18)) > 0 Then
            W = Format(HituyoQD(1, 20), "0.000")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 150 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        W = Format(HituyoQD(1, 7), "0.000")
        W = Space(10 - Len(W)) & W
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 164 - sizef.Width
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = Format(HituyoQD(1, 8), "0.000")
        W = Space(10 - Len(W)) & W
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 178 - sizef.Width
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        Pen1.Width = 0.1
        InjiTop = InjiTop + 3.5
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

        hatchchk1 = False
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Then
        Else
            ' This gate guards the ground-floor row, using PrintkakuninChk1 and 98.
            If Siyoban5 = "" Then
                Exit Sub
            Else
                If PrintkakuninChk1 <> 98 Then
                    Exit Sub
                End If
            End If
        End If

        '１階の床　集計
        InjiTop = InjiTop + 3.5
        ' The ground-floor row reads HituyoQD(0, k) and differs from the storey rows in two ways.
        ' It has no cell in the column ending at 80 (k = 6), and its last two cells, k = 7 and 8,
        ' are printed only when positive.
        W = "１階床"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 6 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        If Val(HituyoQD(0, 0)) > 0 Then
            W = Format(HituyoQD(0, 0), "0.00")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 24 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(0, 1)) > 0 Then
            W = Format(HituyoQD(0, 1), "0.00")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 38 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(0, 17)) > 0 Then
            W = Format(HituyoQD(0, 17), "0.00")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 52 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(0, 18)) > 0 Then
            W = Format(HituyoQD(0, 18), "0.00")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 66 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(0, 2)) > 0 Then
            W = Format(HituyoQD(0, 2), "0.000")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 94 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(0, 3)) > 0 Then
            W = Format(HituyoQD(0, 3), "0.000")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 108 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(0, 4)) > 0 Then
            W = Format(HituyoQD(0, 4), "0.000")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 122 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(0, 17)) > 0 Then
            W = Format(HituyoQD(0, 19), "0.000")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 136 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(0, 18)) > 0 Then
            W = Format(HituyoQD(0, 20), "0.000")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 150 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(0, 7)) > 0 Then
            W = Format(HituyoQD(0, 7), "0.000")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 164 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(0, 8)) > 0 Then
            W = Format(HituyoQD(0, 8), "0.000")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 178 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If


        ' This draws the frame of the first support-weight table from InjiWW1. The twelve thin
        ' dividers below it, from InjiWW2, follow the 14 mm grid.
        InjiTop = InjiTop + 3.5
        Pen1.Width = 0.3
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(Pen1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(Pen1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        Pen1.Width = 0.1
        g.DrawLine(Pen1, PLeft + 12, InjiWW2, PLeft + 12, InjiTop)

        g.DrawLine(Pen1, PLeft + 26, InjiWW2, PLeft + 26, InjiTop)

        g.DrawLine(Pen1, PLeft + 40, InjiWW2, PLeft + 40, InjiTop)

        g.DrawLine(Pen1, PLeft + 54, InjiWW2, PLeft + 54, InjiTop)

        g.DrawLine(Pen1, PLeft + 68, InjiWW2, PLeft + 68, InjiTop)

        g.DrawLine(Pen1, PLeft + 82, InjiWW2, PLeft + 82, InjiTop)

        g.DrawLine(Pen1, PLeft + 96, InjiWW2, PLeft + 96, InjiTop)

        g.DrawLine(Pen1, PLeft + 110, InjiWW2, PLeft + 110, InjiTop)

        g.DrawLine(Pen1, PLeft + 124, InjiWW2, PLeft + 124, InjiTop)

        g.DrawLine(Pen1, PLeft + 138, InjiWW2, PLeft + 138, InjiTop)

        g.DrawLine(Pen1, PLeft + 152, InjiWW2, PLeft + 152, InjiTop)

        g.DrawLine(Pen1, PLeft + 166, InjiWW2, PLeft + 166, InjiTop)

        ' A 5 mm gap comes before the second support-weight table, whose top rule position becomes
        ' the new InjiWW1.
        InjiTop = InjiTop + 5
        Pen1.Width = 0.3
        InjiWW1 = InjiTop
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' This gate, with PrintkakuninChk0 and 64, guards the whole second support-weight table.
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Then
        Else
            If Siyoban5 = "" Then
                Exit Sub
            Else
                If PrintkakuninChk0 <> 64 Then
                    Exit Sub
                End If
            End If
        End If

        '支持重量の計算－２
        InjiTop = InjiTop + 3.5
        W = "支持重量の計算－２"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 90 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        InjiTop = InjiTop + 3.5
        InjiWW2 = InjiTop
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Second support-weight table: a 12 mm label column, then eight 21 mm columns with
        ' dividers at 12, 33, 54 and so on up to 159. Headers are centred, for example at 22.5 for
        ' the column from 12 to 33. Values are right-aligned 5 mm inside each right divider, at 28
        ' for that column and 175 for the last.
        InjiTop = InjiTop + 3.5
        W = "層"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 6 - sizef.Width / 2
        Y = (InjiTop + 3.5 - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "床部分"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 22.5 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "床部分"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 43.5 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "ﾊﾞﾙｺﾆ-"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 64.5 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "小屋物置"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 85.5 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "屋根部分"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 106.5 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "屋根部分"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 127.5 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "各層重量"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 148.5 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "支持重量"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 169.5 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        ' On the second header line, the two columns ending at 75 and 96 share one word, so its
        ' single measurement is reused.
        InjiTop = InjiTop + 3.5
        W = "内外壁重"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 22.5 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "床・積載荷重"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 43.5 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "荷重"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 64.5 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 85.5 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "内外壁重"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 106.5 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = "屋根荷重"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 127.5 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        InjiTop = InjiTop + 3.5
        ' All eight data columns share this unit, so it is measured once.
        W = "(kN)"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 22.5 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 43.5 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 64.5 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 85.5 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 106.5 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 127.5 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 148.5 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        X = PLeft + 169.5 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        Pen1.Width = 0.1
        InjiTop = InjiTop + 3.5
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' This gate uses PrintkakuninChk5 and 12, the same pair as the second-storey row of the
        ' first table. The Kaidate rule then picks which storey rows follow.
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Then
        Else
            If Siyoban5 = "" Then
                Exit Sub
            Else
                If PrintkakuninChk5 <> 12 Then
                    Exit Sub
                End If
            End If
        End If
        If Kaidate = 0 Then
        Else
            If Kaidate = 1 Then
            Else
                InjiTop = InjiTop + 3.5
                W = "３層"
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 6 - sizef.Width / 2
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

                ' The third-storey row does not split its floor value. HituyoQD(3, 5) fills the
                ' column ending at 49, and the wall column ending at 28 stays empty.
                If Val(HituyoQD(3, 5)) > 0 Then
                    W = Format(HituyoQD(3, 5), "0.00")
                    W = Space(10 - Len(W)) & W
                    sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                    X = PLeft + 49 - sizef.Width
                    Y = (InjiTop - sizef.Height / 2)
                    g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
                End If

                If Val(HituyoQD(3, 17)) > 0 Then
                    ' The columns ending at 70 and 91 print k = 21 and 22, guarded by the areas k
                    ' = 17 and 18, as in the first table.
                    W = Format(HituyoQD(3, 21), "0.00")
                    W = Space(10 - Len(W)) & W
                    sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                    X = PLeft + 70 - sizef.Width
                    Y = (InjiTop - sizef.Height / 2)
                    g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
                End If

                If Val(HituyoQD(3, 18)) > 0 Then
                    W = Format(HituyoQD(3, 22), "0.00")
                    W = Space(10 - Len(W)) & W
                    sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                    X = PLeft + 91 - sizef.Width
                    Y = (InjiTop - sizef.Height / 2)
                    g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
                End If

                If Val(HituyoQD(3, 9)) > 0 Then
                    W = Format(HituyoQD(3, 9), "0.00")
                    W = Space(10 - Len(W)) & W
                    sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                    X = PLeft + 112 - sizef.Width
                    Y = (InjiTop - sizef.Height / 2)
                    g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
                End If

                If Val(HituyoQD(3, 10)) > 0 Then
                    W = Format(HituyoQD(3, 10), "0.00")
                    W = Space(10 - Len(W)) & W
                    sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                    X = PLeft + 133 - sizef.Width
                    Y = (InjiTop - sizef.Height / 2)
                    g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
                End If

                ' The storey weight k = 11 and the support weight k = 12, ending at 154 and 175,
                ' are printed without a positive check.
                W = Format(HituyoQD(3, 11), "0.00")
                W = Space(10 - Len(W)) & W
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 154 - sizef.Width
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

                W = Format(HituyoQD(3, 12), "0.00")
                W = Space(10 - Len(W)) & W
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 175 - sizef.Width
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

                Pen1.Width = 0.1
                InjiTop = InjiTop + 3.5
                g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
            End If

            ' No separate gate comes before this row. The PrintkakuninChk5 gate above covers both
            ' the third-storey and second-storey rows of this table.
            InjiTop = InjiTop + 3.5
            W = "２層"
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 6 - sizef.Width / 2
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

            ' From the second storey down, HituyoQD(row, 5) is split across two cells: k = 23 in
            ' the first column and (row, 5) minus (row, 23) in the second. For example, 120.00 and
            ' 45.00 print as 45.00 and 75.00.
            If Val(HituyoQD(2, 23)) > 0 Then
                W = Format(HituyoQD(2, 23), "0.00")
                W = Space(10 - Len(W)) & W
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 28 - sizef.Width
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            End If

            ' For the second storey, the remainder is printed whenever (2, 5) itself is positive,
            ' so a remainder of zero or below can still appear. The rows below test the difference
            ' instead.
            If Val(HituyoQD(2, 5)) > 0 Then
                W = Format(HituyoQD(2, 5) - HituyoQD(2, 23), "0.00")
                W = Space(10 - Len(W)) & W
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 49 - sizef.Width
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            End If

            If Val(HituyoQD(2, 17)) > 0 Then
                W = Format(HituyoQD(2, 21), "0.00")
                W = Space(10 - Len(W)) & W
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 70 - sizef.Width
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            End If

            If Val(HituyoQD(2, 18)) > 0 Then
                W = Format(HituyoQD(2, 22), "0.00")
                W = Space(10 - Len(W)) & W
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 91 - sizef.Width
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            End If

            If Val(HituyoQD(2, 9)) > 0 Then
                W = Format(HituyoQD(2, 9), "0.00")
                W = Space(10 - Len(W)) & W
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 112 - sizef.Width
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            End If

            If Val(HituyoQD(2, 10)) > 0 Then
                W = Format(HituyoQD(2, 10), "0.00")
                W = Space(10 - Len(W)) & W
                sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
                X = PLeft + 133 - sizef.Width
                Y = (InjiTop - sizef.Height / 2)
                g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
            End If

            W = Format(HituyoQD(2, 11), "0.00")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 154 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

            W = Format(HituyoQD(2, 12), "0.00")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 175 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

            Pen1.Width = 0.1
            InjiTop = InjiTop + 3.5
            g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
        End If

        ' This gate guards the first-storey row, using PrintkakuninChk7 and 57, the pair also used
        ' before the load table's third-floor row.
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Then
        Else
            If Siyoban5 = "" Then
                Exit Sub
            Else
                If PrintkakuninChk7 <> 57 Then
                    Exit Sub
                End If
            End If
        End If
        InjiTop = InjiTop + 3.5
        W = "１層"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 6 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        If Val(HituyoQD(1, 23)) > 0 Then
            W = Format(HituyoQD(1, 23), "0.00")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 28 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        ' Here the remainder is printed only when Val of (1, 5) minus Val of (1, 23) is positive.
        If Val(HituyoQD(1, 5)) - Val(HituyoQD(1, 23)) > 0 Then
            W = Format(HituyoQD(1, 5) - HituyoQD(1, 23), "0.00")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 49 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(1, 17)) > 0 Then
            W = Format(HituyoQD(1, 21), "0.00")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 70 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(1, 18)) > 0 Then
            W = Format(HituyoQD(1, 22), "0.00")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 91 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(1, 9)) > 0 Then
            W = Format(HituyoQD(1, 9), "0.00")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 112 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(1, 10)) > 0 Then
            W = Format(HituyoQD(1, 10), "0.00")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 133 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        W = Format(HituyoQD(1, 11), "0.00")
        W = Space(10 - Len(W)) & W
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 154 - sizef.Width
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        W = Format(HituyoQD(1, 12), "0.00")
        W = Space(10 - Len(W)) & W
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 175 - sizef.Width
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        Pen1.Width = 0.1
        InjiTop = InjiTop + 3.5
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' This gate guards the ground-floor row, using PrintkakuninChk6 and 63.
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Then
        Else
            If Siyoban5 = "" Then
                Exit Sub
            Else
                If PrintkakuninChk6 <> 63 Then
                    Exit Sub
                End If
            End If
        End If
        InjiTop = InjiTop + 3.5
        W = "１階床"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = PLeft + 6 - sizef.Width / 2
        Y = (InjiTop - sizef.Height / 2)
        g.DrawString(W, Fontchk1, Brushes.Black, X, Y)

        If Val(HituyoQD(0, 23)) > 0 Then
            W = Format(HituyoQD(0, 23), "0.00")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 28 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(0, 5)) - Val(HituyoQD(0, 23)) > 0 Then
            W = Format(HituyoQD(0, 5) - HituyoQD(0, 23), "0.00")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 49 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(0, 17)) > 0 Then
            W = Format(HituyoQD(0, 21), "0.00")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 70 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(0, 18)) > 0 Then
            W = Format(HituyoQD(0, 22), "0.00")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 91 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(0, 9)) > 0 Then
            W = Format(HituyoQD(0, 9), "0.00")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 112 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        If Val(HituyoQD(0, 10)) > 0 Then
            W = Format(HituyoQD(0, 10), "0.00")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 133 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        ' The ground-floor row prints the storey weight k = 11 only when it is positive, and it
        ' has no support-weight cell.
        If Val(HituyoQD(0, 11)) > 0 Then
            W = Format(HituyoQD(0, 11), "0.00")
            W = Space(10 - Len(W)) & W
            sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
            X = PLeft + 154 - sizef.Width
            Y = (InjiTop - sizef.Height / 2)
            g.DrawString(W, Fontchk1, Brushes.Black, X, Y)
        End If

        ' This draws the frame and the eight thin dividers of the second support-weight table,
        ' from InjiWW1 and InjiWW2.
        InjiTop = InjiTop + 3.5
        Pen1.Width = 0.3
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(Pen1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(Pen1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        Pen1.Width = 0.1
        g.DrawLine(Pen1, PLeft + 12, InjiWW2, PLeft + 12, InjiTop)

        g.DrawLine(Pen1, PLeft + 33, InjiWW2, PLeft + 33, InjiTop)

        g.DrawLine(Pen1, PLeft + 54, InjiWW2, PLeft + 54, InjiTop)

        g.DrawLine(Pen1, PLeft + 75, InjiWW2, PLeft + 75, InjiTop)

        g.DrawLine(Pen1, PLeft + 96, InjiWW2, PLeft + 96, InjiTop)

        g.DrawLine(Pen1, PLeft + 117, InjiWW2, PLeft + 117, InjiTop)

        g.DrawLine(Pen1, PLeft + 138, InjiWW2, PLeft + 138, InjiTop)

        g.DrawLine(Pen1, PLeft + 159, InjiWW2, PLeft + 159, InjiTop)
        ' At the normal end the font, string format and pen are released. Exit Sub stops execution
        ' from running into the handler below.
        Fontchk1.Dispose()
        SF1.Dispose()
        Pen1.Dispose()
        Exit Sub

' The error handler draws a 72 pt bold silver "Print Error" over whatever was already drawn. It is
' centred at 105 mm across, ignoring PLeft, and PTop + 140 mm down; for example, text 100 mm wide
' starts at 55. There is no Resume, so the method ends here. An error raised inside the handler is
' not caught by it and passes to the caller.
ErrHandle:
        Ppointsize = 72
        Fontchk1.Dispose()
        ' The handler uses a fixed font name rather than InsatuFont, and it disposes whichever
        ' font was active when the error occurred.
        Fontchk1 = New Font("ＭＳ ゴシック", Ppointsize, FontStyle.Bold)
        W = "Print Error"
        sizef = g.MeasureString(W, Fontchk1, 5000, SF1)
        X = 105 - (sizef.Width / 2)
        Y = PTop + 140 - sizef.Height / 2
        g.DrawString(W, Fontchk1, Brushes.Silver, X, Y)
        Fontchk1.Dispose()
        SF1.Dispose()
        Pen1.Dispose()
        Sbrush1.Dispose()

    End Sub
End Class
