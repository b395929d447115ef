' Draws one printed page onto a Graphics surface: a header about joint specifications, a table
' that pairs N-value ranges with required strengths and fitting descriptions, and a box of notes
' on how N values are computed. Before drawing, a gate uses PTypeChk, helper executables, a work
' file, registry values and PasswordCHK10 to decide whether the form is asked to close. All layout
' is driven by one running vertical cursor, InjiTop. InjiWW1 and InjiWW2 mark the tops of boxed
' blocks, so their vertical borders can be drawn once each block's height is known. Margins come
' from the printer offsets PrOffsetX and PrOffsetY, and every block is 160 units wide from PLeft.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes the page's Graphics. Coordinates are in whatever page unit g already uses, because no
    ''' unit is set here. It depends on shared fields that must be filled before the call:
    ''' InsatuFont, PLeft, PTop, KanaITIRAN, Kanamono and the check flags. On return, InjiTop is
    ''' left at the bottom of the last box.
    ''' </summary>
    Private Sub 告示表三(ByVal g As System.Drawing.Graphics)
        ' Pen width is set per section: 0.3 for the header parts and 0.1 from the table onward.
        Dim Pane1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush1 As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' The 600-point size is only a starting value; the font built from it is disposed and
        ' replaced before any text is drawn.
        Dim TFontP As Single = 600.0
        Dim NewFont As System.Drawing.Font = New System.Drawing.Font(InsatuFont, TFontP, FontStyle.Regular)
        Dim X1 As Single
        Dim Y As Single
        ' A default StringFormat used only for measuring. The large layout widths passed to
        ' MeasureString (1000 to 5000) keep every string measured as a single line.
        Dim format As New StringFormat()
        ' Only indexes 1 to 4 are used, holding the left, top, width and height of the shaded
        ' title bar.
        Dim rect(4) As Single
        Dim strSize As SizeF

        ' Any PTypeChk value other than 1 runs the gate below; both of its routes end by setting
        ' PTypeChk, and the value 1 leads to Me.Close.
        If PTypeChk <> 1 Then

            ' Either helper executable in the startup folder selects the work-file route;
            ' otherwise settings are read from the registry.
            If Dir(Application.StartupPath + "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath + "\Ta5HspCk1.exe") <> "" Then
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    ' The work file is read as three lines: a mode string, the value stored in
                    ' USBID, and a date.
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Dim RdLine As String = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ' The third line is converted implicitly to Date, so text that cannot convert
                    ' raises an exception here.
                    Dim RdLine2 As Date = LineInput(fileNO)
                    FileClose(fileNO)
                    ' The mode string picks which helper process must be running and which
                    ' PTypeChk value is granted; any other string gives 1.
                    If RdLine = "一般耐震診断" Then
                        Dim HspFound As Boolean = False
                        ' The loop stops at the first process whose name matches; the value
                        ' granted then depends only on the date comparison.
                        For Each p As Process In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff counts days between Datechk and the file's date. Only a
                                ' difference of zero, in either direction, keeps the granted
                                ' value, so a date one day off gives 1.
                                If Math.Abs(DateDiff("d", Datechk, RdLine2)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                HspFound = True
                                Exit For
                            End If
                        Next
                        ' If no running process has the matching name, PTypeChk also ends as 1.
                        If Not HspFound Then
                            PTypeChk = 1
                        End If
                    ElseIf RdLine = "精密耐震診断" Then
                        Dim HspFound As Boolean = False
                        For Each p As Process In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, RdLine2)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                HspFound = True
                                Exit For
                            End If
                        Next
                        If Not HspFound Then
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' Without the work file in TempPath, this route ends with PTypeChk = 1.
                    PTypeChk = 1
                End If
            Else
                ' PASSWORD1 and PASSWORD3 are stored Base64-encoded and decoded here to UTF-8
                ' text. An invalid Base64 string makes FromBase64String throw.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    ' An empty PASSWORD1 asks the form to close.
                    Me.Close()
                End If
                Dim byteFromBase64() As Byte = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(byteFromBase64)
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                ' An empty PASSWORD3 is kept as it is, without decoding.
                If PASSWORD3 = "" Then
                Else
                    byteFromBase64 = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(byteFromBase64)
                End If
                Dim RegTrg As String
                ' Time_PASSWORD(0) is built from up to four settings, Ktsc01 to Ktsc04. Each
                ' contributes Mid(RegTrg, TegWbb, TegWbb) only when it is exactly four characters
                ' long, so a missing or wrong-length value is skipped and the result is shorter.
                Time_PASSWORD(0) = ""
                RegTrg = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(RegTrg) = 4 Then
                    Time_PASSWORD(0) = Mid(RegTrg, TegWbb, TegWbb)
                End If
                RegTrg = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(RegTrg) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(RegTrg, TegWbb, TegWbb)
                End If
                RegTrg = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(RegTrg) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(RegTrg, TegWbb, TegWbb)
                End If
                RegTrg = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(RegTrg) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(RegTrg, TegWbb, TegWbb)
                End If
                Time_PASSWORD(3) = ""
                ' Time_PASSWORD(3) is built the same way from ProNo01 to ProNo04 under the
                ' current-user subkey abkTaPw; when that subkey is absent it stays empty.
                Dim RegKey As Microsoft.Win32.RegistryKey
                RegKey = Microsoft.Win32.Registry.CurrentUser
                RegKey = RegKey.OpenSubKey(abkTaPw)
                If RegKey Is Nothing Then
                Else
                    ' GetValue returns Nothing for a missing value, and Len(Nothing) is 0, so a
                    ' missing entry fails the length test.
                    RegTrg = RegKey.GetValue("ProNo01")
                    If Len(RegTrg) = 4 Then
                        Time_PASSWORD(3) = Mid(RegTrg, TegWbb, TegWbb)
                    End If

                    RegTrg = RegKey.GetValue("ProNo02")
                    If Len(RegTrg) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(RegTrg, TegWbb, TegWbb)
                    End If
                    RegTrg = RegKey.GetValue("ProNo03")
                    If Len(RegTrg) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(RegTrg, TegWbb, TegWbb)
                    End If
                    RegTrg = RegKey.GetValue("ProNo04")
                    If Len(RegTrg) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(RegTrg, TegWbb, TegWbb)
                    End If
                End If
                ' PTypeChk is reset to 1 before PasswordCHK10 runs, so on this route only that
                ' call can leave it at another value. With an empty PASSWORD1 it stays 1.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK10()
                End If
            End If
            ' A value of 1 from either route asks the form to close.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        ' Left margin: for an offset of 5 or less, the printer's own offset is subtracted from 30,
        ' so PrOffsetX = 3 gives PLeft = 27. Larger offsets use a fixed 25.
        If PrOffsetX <= 5 Then
            PLeft = 30 - PrOffsetX
        Else
            PLeft = 25
        End If
        ' Top margin works the same way from 15, so PrOffsetY = 2 gives PTop = 13; above 5 it is
        ' fixed at 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        ' When Check接合 is ticked, the title is followed by a legend box of joint grades Ⅰ to Ⅳ and
        ' ●, then a framed caption; otherwise only the title is drawn.
        If Check接合.Checked = True Then
            ' HokokusyoBango = 2 draws a plain 12-point title between two rules, 5 units in from
            ' the left. Any other value draws a grey-filled, fully framed bar with a centred
            ' 16-point title.
            If HokokusyoBango = 2 Then
                Pane1.Width = 0.3
                InjiTop = PTop
                ' InjiWW1 marks the top of a block for vertical borders; this style draws none, so
                ' it is only kept up to date.
                InjiWW1 = InjiTop
                g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)

                TFontP = 12.0
                NewFont.Dispose()
                NewFont = New System.Drawing.Font(InsatuFont, TFontP, FontStyle.Regular)
                W = "□　接 合 部 の 仕 様　□"
                strSize = g.MeasureString(W, NewFont, 5000, format)
                X1 = PLeft + 5
                ' Y = InjiTop + 5 - height / 2 centres the text vertically in the 10-unit-high
                ' title band.
                Y = InjiTop + 5 - strSize.Height / 2
                g.DrawString(W, NewFont, Brushes.Black, X1, Y)

                InjiTop = InjiTop + 10
                g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
            Else
                Pane1.Width = 0.3
                InjiTop = PTop
                InjiWW1 = InjiTop
                ' The shared brush turns grey only for the fill; all text is drawn with
                ' Brushes.Black.
                myBrush1.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
                rect(1) = PLeft
                rect(2) = InjiTop
                rect(3) = 160
                rect(4) = 10
                g.FillRectangle(myBrush1, rect(1), rect(2), rect(3), rect(4))
                g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)

                TFontP = 16.0
                NewFont.Dispose()
                NewFont = New System.Drawing.Font(InsatuFont, TFontP, FontStyle.Regular)
                W = "接 合 部 の 仕 様"
                strSize = g.MeasureString(W, NewFont, 5000, format)
                ' Centred in the 160-wide box: a title 60 units wide starts at PLeft + 50.
                X1 = PLeft + (160 - strSize.Width) / 2
                Y = InjiTop + 5 - strSize.Height / 2
                g.DrawString(W, NewFont, Brushes.Black, X1, Y)

                InjiTop = InjiTop + 10
                g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
                ' The side borders can only be drawn now, after InjiTop has moved to the bottom of
                ' the band.
                g.DrawLine(Pane1, PLeft, InjiWW1, PLeft, InjiTop)
                g.DrawLine(Pane1, PLeft + 160, InjiWW1, PLeft + 160, InjiTop)
            End If

            ' A 4-unit gap separates the title from the legend box, whose top is recorded in
            ' InjiWW1.
            InjiTop = InjiTop + 4
            InjiWW1 = InjiTop
            g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
            ' Each legend row is 6 units tall. InjiTop moves 3 to the row's centre line, text is
            ' centred on it with Y = InjiTop - height / 2, and InjiTop then moves 3 more to the
            ' next rule.
            InjiTop = InjiTop + 3

            TFontP = 8.0
            NewFont.Dispose()
            NewFont = New System.Drawing.Font(InsatuFont, TFontP, FontStyle.Regular)
            W = "接合部"
            strSize = g.MeasureString(W, NewFont, 2000, format)
            ' Row labels are centred on PLeft + 13, the middle of the 26-wide first column;
            ' descriptions start at PLeft + 28, just right of its divider.
            X1 = PLeft + 13 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, NewFont, Brushes.Black, X1, Y)
            W = "仕　様"
            strSize = g.MeasureString(W, NewFont, 2000, format)
            X1 = PLeft + (160 - strSize.Width) / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, NewFont, Brushes.Black, X1, Y)

            InjiTop = InjiTop + 3
            g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
            InjiTop = InjiTop + 3
            W = "Ⅰ"
            strSize = g.MeasureString(W, NewFont, 2000, format)
            X1 = PLeft + 13 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, NewFont, Brushes.Black, X1, Y)
            W = "平成12年建設省告示第1460号に適する仕様"
            strSize = g.MeasureString(W, NewFont, 2000, format)
            X1 = PLeft + 28
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, NewFont, Brushes.Black, X1, Y)
            InjiTop = InjiTop + 3
            g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
            InjiTop = InjiTop + 3
            W = "Ⅱ"
            strSize = g.MeasureString(W, NewFont, 2000, format)
            X1 = PLeft + 13 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, NewFont, Brushes.Black, X1, Y)
            W = "羽子板ﾎﾞﾙﾄ、山形ﾌﾟﾚｰﾄVP、かど金物CP-T、CP-L、込み栓"
            strSize = g.MeasureString(W, NewFont, 2000, format)
            X1 = PLeft + 28
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, NewFont, Brushes.Black, X1, Y)
            InjiTop = InjiTop + 3
            g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
            InjiTop = InjiTop + 3
            W = "Ⅲ"
            strSize = g.MeasureString(W, NewFont, 2000, format)
            X1 = PLeft + 13 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, NewFont, Brushes.Black, X1, Y)
            W = "ほぞ差し、釘打ち、かすがい等（構面の両端が、通し柱の場合）"
            strSize = g.MeasureString(W, NewFont, 2000, format)
            X1 = PLeft + 28
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, NewFont, Brushes.Black, X1, Y)

            InjiTop = InjiTop + 3
            g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
            InjiTop = InjiTop + 3
            W = "Ⅳ"
            strSize = g.MeasureString(W, NewFont, 2000, format)
            X1 = PLeft + 13 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, NewFont, Brushes.Black, X1, Y)
            W = "ほぞ差し、釘打ち、かすがい等"
            strSize = g.MeasureString(W, NewFont, 2000, format)
            X1 = PLeft + 28
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, NewFont, Brushes.Black, X1, Y)
            InjiTop = InjiTop + 3
            g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
            InjiTop = InjiTop + 3
            W = "●"
            strSize = g.MeasureString(W, NewFont, 2000, format)
            X1 = PLeft + 13 - strSize.Width / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, NewFont, Brushes.Black, X1, Y)
            W = "接合部仕様不明"
            strSize = g.MeasureString(W, NewFont, 2000, format)
            X1 = PLeft + 28
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, NewFont, Brushes.Black, X1, Y)
            InjiTop = InjiTop + 3
            g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
            ' Once the heading and all five rows are drawn, the divider at 26 and both outer
            ' borders run from InjiWW1 down to the last rule.
            g.DrawLine(Pane1, PLeft + 26, InjiWW1, PLeft + 26, InjiTop)
            g.DrawLine(Pane1, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(Pane1, PLeft + 160, InjiWW1, PLeft + 160, InjiTop)
            ' A separate framed box, 8 units tall, holds the centred caption. Its bottom rule is
            ' the table's top rule below, which is drawn at the same InjiTop.
            InjiTop = InjiTop + 4
            InjiWW1 = InjiTop
            g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
            InjiTop = InjiTop + 4
            ' The font is recreated at the same 8 points; as everywhere here, the old instance is
            ' disposed first.
            TFontP = 8.0
            NewFont.Dispose()
            NewFont = New System.Drawing.Font(InsatuFont, TFontP, FontStyle.Regular)
            W = "平成12年建設省告示第1460号に適する仕様"
            strSize = g.MeasureString(W, NewFont, 1000, format)
            X1 = PLeft + (160 - strSize.Width) / 2
            Y = InjiTop - strSize.Height / 2
            g.DrawString(W, NewFont, Brushes.Black, X1, Y)
            InjiTop = InjiTop + 4
            g.DrawLine(Pane1, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(Pane1, PLeft + 160, InjiWW1, PLeft + 160, InjiTop)
        Else
            ' Without the legend, the same two title styles are used, and KanaKanriCHK switches to
            ' a longer title that names 告示表三.
            If HokokusyoBango = 2 Then
                Pane1.Width = 0.3
                InjiTop = PTop
                InjiWW1 = InjiTop
                g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)

                TFontP = 12.0
                NewFont.Dispose()
                NewFont = New System.Drawing.Font(InsatuFont, TFontP, FontStyle.Regular)
                If KanaKanriCHK = True Then
                    W = "□　接合部の仕様（告示表三に対応）　□"
                Else
                    W = "□　接 合 部 の 仕 様　□"
                End If
                strSize = g.MeasureString(W, NewFont, 5000, format)
                X1 = PLeft + 5
                Y = InjiTop + 5 - strSize.Height / 2
                g.DrawString(W, NewFont, Brushes.Black, X1, Y)

                InjiTop = InjiTop + 10
                g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
            Else
                Pane1.Width = 0.3
                InjiTop = PTop
                InjiWW1 = InjiTop
                myBrush1.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
                rect(1) = PLeft
                rect(2) = InjiTop
                rect(3) = 160
                rect(4) = 10
                g.FillRectangle(myBrush1, rect(1), rect(2), rect(3), rect(4))
                g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)

                TFontP = 16.0
                NewFont.Dispose()
                NewFont = New System.Drawing.Font(InsatuFont, TFontP, FontStyle.Regular)
                If KanaKanriCHK = True Then
                    W = "接合部の仕様（告示表三に対応）"
                Else
                    W = "接 合 部 の 仕 様"
                End If
                strSize = g.MeasureString(W, NewFont, 5000, format)
                X1 = PLeft + (160 - strSize.Width) / 2
                Y = InjiTop + 5 - strSize.Height / 2
                g.DrawString(W, NewFont, Brushes.Black, X1, Y)

                InjiTop = InjiTop + 10
                g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
                g.DrawLine(Pane1, PLeft, InjiWW1, PLeft, InjiTop)
                g.DrawLine(Pane1, PLeft + 160, InjiWW1, PLeft + 160, InjiTop)
            End If

            ' This leaves a 3-unit gap before the table. In the legend branch, the caption box
            ' instead ends flush with the table's top rule.
            InjiTop = InjiTop + 3
        End If

        '告示ここから
        Pane1.Width = 0.1
        ' From here every line uses the thinner 0.1 pen. The table has a 10-unit heading row and
        ' eleven 6-unit rows. Each row holds a range label in the 0–16 column, a code from
        ' KanaITIRAN(0, i) centred at 21, a required-strength figure right-aligned at 39, and
        ' Kanamono(i) from 44.
        InjiWW1 = InjiTop
        g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
        InjiTop = InjiTop + 5

        TFontP = 8.0
        NewFont.Dispose()
        NewFont = New System.Drawing.Font(InsatuFont, TFontP, FontStyle.Regular)
        W = "Ｎ　値"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        ' Heading labels are centred on column middles: 8 for 0–16, 21 for 16–26, 34 for 26–42 and
        ' 101 for 42–160.
        X1 = PLeft + 8 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        ' KanaKanriCHK chooses the second column's heading, which is split over two lines placed 2
        ' units above and below the row centre.
        If KanaKanriCHK Then
            W = "告示"
            strSize = g.MeasureString(W, NewFont, 2000, format)
            X1 = PLeft + 21 - strSize.Width / 2
            Y = InjiTop - 2 - strSize.Height / 2
            g.DrawString(W, NewFont, Brushes.Black, X1, Y)
            W = "表三"
            strSize = g.MeasureString(W, NewFont, 2000, format)
            X1 = PLeft + 21 - strSize.Width / 2
            Y = InjiTop + 2 - strSize.Height / 2
            g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        Else
            W = "金物"
            strSize = g.MeasureString(W, NewFont, 2000, format)
            X1 = PLeft + 21 - strSize.Width / 2
            Y = InjiTop - 2 - strSize.Height / 2
            g.DrawString(W, NewFont, Brushes.Black, X1, Y)
            W = "符号"
            strSize = g.MeasureString(W, NewFont, 2000, format)
            X1 = PLeft + 21 - strSize.Width / 2
            Y = InjiTop + 2 - strSize.Height / 2
            g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        End If

        ' The required-strength heading and its (kN) unit are stacked the same way, 2 units above
        ' and below the centre.
        W = "必要耐力"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 34 - strSize.Width / 2
        Y = InjiTop - 2 - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        W = "(kN)"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 34 - strSize.Width / 2
        Y = InjiTop + 2 - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)

        W = "金物等(これらと同等以上の接合方法を含む)"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 101 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)

        InjiTop = InjiTop + 5
        g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
        InjiTop = InjiTop + 3
        ' Range labels are left-aligned at PLeft + 2 instead of being centred.
        W = "0.0 以下"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)

        ' Row i reads index i of both KanaITIRAN(0, ·) and Kanamono, so both need entries 0 to 10.
        W = CStr(KanaITIRAN(0, 0))
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 21 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)

        W = "0.0"
        ' Padding to 10 characters and subtracting the measured width puts the right edge at PLeft
        ' + 39, 3 units inside the divider at 42. For example, "0.0" gets seven leading spaces. No
        ' string here is longer than 5 characters, so the Space count stays positive.
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 39 - strSize.Width
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        ' The asterisk is measured only for its line height, which centres the Kanamono text
        ' vertically; its width is not used.
        W = "*"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        W = Kanamono(0)
        X1 = PLeft + 44
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)

        InjiTop = InjiTop + 3
        g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
        InjiTop = InjiTop + 3
        W = "0.65以下"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)

        W = CStr(KanaITIRAN(0, 1))
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 21 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        W = "3.4"
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 39 - strSize.Width
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        W = "*"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        W = Kanamono(1)
        X1 = PLeft + 44
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)

        InjiTop = InjiTop + 3
        g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
        InjiTop = InjiTop + 3
        W = "1.0 以下"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)

        W = CStr(KanaITIRAN(0, 2))
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 21 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        W = "5.1"
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 39 - strSize.Width
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        W = "*"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        W = Kanamono(2)
        X1 = PLeft + 44
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)

        InjiTop = InjiTop + 3
        g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
        InjiTop = InjiTop + 3
        W = "1.4 以下"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)

        W = CStr(KanaITIRAN(0, 3))
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 21 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        W = "7.5"
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 39 - strSize.Width
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        W = "*"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        W = Kanamono(3)
        X1 = PLeft + 44
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)

        InjiTop = InjiTop + 3
        g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
        InjiTop = InjiTop + 3
        W = "1.6 以下"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)

        W = CStr(KanaITIRAN(0, 4))
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 21 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        W = "8.5"
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 39 - strSize.Width
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        W = "*"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        W = Kanamono(4)
        X1 = PLeft + 44
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)


        InjiTop = InjiTop + 3
        g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
        InjiTop = InjiTop + 3
        W = "1.8 以下"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)

        W = CStr(KanaITIRAN(0, 5))
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 21 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        W = "10.0"
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 39 - strSize.Width
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        W = "*"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        W = Kanamono(5)
        X1 = PLeft + 44
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)

        InjiTop = InjiTop + 3
        g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
        InjiTop = InjiTop + 3
        W = "2.8 以下"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)

        W = CStr(KanaITIRAN(0, 6))
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 21 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        W = "15.0"
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 39 - strSize.Width
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        W = "*"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        W = Kanamono(6)
        X1 = PLeft + 44
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)

        InjiTop = InjiTop + 3
        g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
        InjiTop = InjiTop + 3
        W = "3.7 以下"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)

        W = CStr(KanaITIRAN(0, 7))
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 21 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        W = "20.0"
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 39 - strSize.Width
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        W = "*"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        W = Kanamono(7)
        X1 = PLeft + 44
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)

        InjiTop = InjiTop + 3
        g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
        InjiTop = InjiTop + 3
        W = "4.7 以下"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)

        W = CStr(KanaITIRAN(0, 8))
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 21 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        W = "25.0"
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 39 - strSize.Width
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        W = "*"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        W = Kanamono(8)
        X1 = PLeft + 44
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)

        InjiTop = InjiTop + 3
        g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
        InjiTop = InjiTop + 3
        W = "5.6 以下"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)

        W = CStr(KanaITIRAN(0, 9))
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 21 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        W = "30.0"
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 39 - strSize.Width
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        W = "*"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        W = Kanamono(9)
        X1 = PLeft + 44
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)

        InjiTop = InjiTop + 3
        g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
        InjiTop = InjiTop + 3
        W = "5.6 超"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)

        W = CStr(KanaITIRAN(0, 10))
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 21 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        ' The last row has no fixed figure and prints the formula text N*5.3 instead.
        W = "N*5.3"
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, NewFont, 2000, format)
        X1 = PLeft + 39 - strSize.Width
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        W = "*"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        W = Kanamono(10)
        X1 = PLeft + 44
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)

        InjiTop = InjiTop + 3
        g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
        ' Column dividers at 16, 26 and 42, plus both outer borders, run from the table top at
        ' InjiWW1 to the last rule.
        g.DrawLine(Pane1, PLeft + 16, InjiWW1, PLeft + 16, InjiTop)
        g.DrawLine(Pane1, PLeft + 26, InjiWW1, PLeft + 26, InjiTop)
        g.DrawLine(Pane1, PLeft + 42, InjiWW1, PLeft + 42, InjiTop)
        g.DrawLine(Pane1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(Pane1, PLeft + 160, InjiWW1, PLeft + 160, InjiTop)
        '告示終了

        'Ｎ値算定ここから
        InjiTop = InjiTop + 4
        ' The notes box starts 4 units below the table, and InjiWW1 marks its top for the outer
        ' borders.
        InjiWW1 = InjiTop
        g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
        InjiTop = InjiTop + 4

        W = "Ｎ 値 算 定 の 補 足 説 明"
        ' The heading is centred on PLeft + 80, the middle of the box, and still uses the 8-point
        ' font.
        strSize = g.MeasureString(W, NewFont, 4000, format)
        X1 = PLeft + 80 - strSize.Width / 2
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        InjiTop = InjiTop + 4

        ' InjiWW2 marks where the divider at 25 begins, so the heading row stays one full-width
        ' cell.
        InjiWW2 = InjiTop
        g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
        InjiTop = InjiTop + 4

        ' Each note line moves 4 units down. The label sits at PLeft + 3 in the left column and
        ' the text at PLeft + 28 in the right one.
        W = "算　定　式"
        strSize = g.MeasureString(W, NewFont, 3000, format)
        X1 = PLeft + 3
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        W = "*"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        W = "２階　Ｎ２　＝(Ａ２＋α)×Ｂ２－Ｌ２"
        X1 = PLeft + 28
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        InjiTop = InjiTop + 4

        W = "*"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        W = "１階　Ｎ１　＝(Ａ１＋α)×Ｂ１－Ｌ１　　　　∴ ∑Ｎ＝Ｎ１＋Ｎ２"
        X1 = PLeft + 28
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        InjiTop = InjiTop + 4

        g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
        InjiTop = InjiTop + 4

        W = "*"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        W = "１階柱のＬ１"
        X1 = PLeft + 3
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        ' strSize still holds the asterisk's measurement and is reused to centre every line of
        ' this group vertically.
        W = "参考書に書かれている１階Ｌの数値を、∑Ｌとすると、　Ｌ１＝∑Ｌ－Ｌ２　となります。"
        X1 = PLeft + 28
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        InjiTop = InjiTop + 4
        W = "　について"
        X1 = PLeft + 3
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        W = "１階 出隅柱 1.00 - ２階 出隅柱 0.40 = 0.60"
        X1 = PLeft + 28
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        InjiTop = InjiTop + 4
        W = "１階 中　柱 1.60 - ２階 中　柱 0.60 = 1.00"
        X1 = PLeft + 28
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        InjiTop = InjiTop + 4
        ' L1HasiraCHK only changes the wording of the third subtraction line, adding that 1.00 is
        ' used instead of 1.20.
        If L1HasiraCHK Then
            W = "１階 中　柱 1.60 - ２階 出隅柱 0.40 = 1.20 ですが、 1.00 を採用します。"
        Else
            W = "１階 中　柱 1.60 - ２階 出隅柱 0.40 = 1.20"
        End If
        X1 = PLeft + 28
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        InjiTop = InjiTop + 4

        g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
        InjiTop = InjiTop + 4

        W = "*"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        W = "各方向補正"
        X1 = PLeft + 3
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        W = "軸組図では、１方向の計算をして、別方向の値と比較検討はしていません。接合部一覧表で"
        X1 = PLeft + 28
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        InjiTop = InjiTop + 4
        W = "各方向の値を検討して、不利側の耐力（大きな耐力）の符号を表示しています。"
        X1 = PLeft + 28
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        InjiTop = InjiTop + 4

        g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
        InjiTop = InjiTop + 4

        W = "*"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        W = "１階の補正"
        X1 = PLeft + 3
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        ' Long notes are split by hand into separate lines: DrawString is given a point rather
        ' than a rectangle, so it does not wrap.
        W = "「２階建ての１階部分の柱については、その直上にある２階部分の柱の引張力を土台若しく"
        X1 = PLeft + 28
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        InjiTop = InjiTop + 4
        W = "は基礎へと伝達する必要があるため、２階部分の柱の仕口の仕様と同等以上の仕様とする必"
        X1 = PLeft + 28
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        InjiTop = InjiTop + 4
        W = "要がある。」と、改正建築基準法（２年目施行）の解説に、掲載されています。"
        X1 = PLeft + 28
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        InjiTop = InjiTop + 4
        W = "よって、２階が不利な場合は、＊付の符号で表示し、１階のＮ値は表示しません。"
        X1 = PLeft + 28
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        InjiTop = InjiTop + 4

        g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
        InjiTop = InjiTop + 4

        W = "*"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        W = "出隅柱と中柱"
        X1 = PLeft + 3
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        W = "１・２階共、出隅柱とは建物の出隅部分の柱で、その他を中柱と区別できますが、出隅柱の"
        X1 = PLeft + 28
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        InjiTop = InjiTop + 4
        W = "指定がない限り、各階共各軸組の両端部分を出隅柱と仮定して計算しますので、必ず不利側"
        X1 = PLeft + 28
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        InjiTop = InjiTop + 4
        W = "の耐力（大きな耐力）で、表示されます。"
        X1 = PLeft + 28
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        InjiTop = InjiTop + 4

        g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
        InjiTop = InjiTop + 4

        W = "*"
        strSize = g.MeasureString(W, NewFont, 2000, format)
        W = "柱ズレ補正"
        X1 = PLeft + 3
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        W = "１階の柱がない場合、１階の両側の柱にその２階の軸力を考慮する。方法は、１階柱がない"
        X1 = PLeft + 28
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        InjiTop = InjiTop + 4
        W = "２階軸力と、両側の柱の２階軸力を比較して、大きい方を１階の軸力に加算します。"
        X1 = PLeft + 28
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        InjiTop = InjiTop + 4
        W = "その場合のみ、柱ズレの補正「有」と表示する。両側の柱それぞれに、同じ補正をします。"
        X1 = PLeft + 28
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        InjiTop = InjiTop + 4
        W = "柱間隔で、１ｍ以内は全て柱ズレ補正を行うように設定しています。"
        X1 = PLeft + 28
        Y = InjiTop - strSize.Height / 2
        g.DrawString(W, NewFont, Brushes.Black, X1, Y)
        InjiTop = InjiTop + 4

        g.DrawLine(Pane1, PLeft, InjiTop, PLeft + 160, InjiTop)
        ' The divider at 25 starts at InjiWW2, below the heading, while the outer borders start at
        ' InjiWW1.
        g.DrawLine(Pane1, PLeft + 25, InjiWW2, PLeft + 25, InjiTop)
        g.DrawLine(Pane1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(Pane1, PLeft + 160, InjiWW1, PLeft + 160, InjiTop)

        ' The font, brush, pen and StringFormat made in this method are disposed here; the
        ' Graphics belongs to the caller and is left as it is.
        NewFont.Dispose()
        myBrush1.Dispose()
        Pane1.Dispose()
        format.Dispose()
    End Sub
End Class
