' Draws one printed section on a millimetre-scaled page. It holds a title band for the
' rigidity-ratio calculation, a table of per-storey values for the X and Y directions, and a
' framed legend explaining the codes in wall-element labels. Before drawing, the method settles
' the class-level PTypeChk value, either from a work file and running processes or from registry
' settings and PasswordCHK10, and asks the form to close when that value ends at 1. The vertical
' position is carried in the shared InjiTop field, which every row advances; InjiWW1 and InjiWW2
' hold the top of the current frame and of its column area, so borders can be drawn once the
' height is known. Gates on PTypeChk, Siyoban5 and the PrintkakuninChk fields can end the method
' after a block, and any runtime error is routed to a handler that stamps "Print Error" on the
' page.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws onto the Graphics passed in by the caller, starting at the class fields PLeft and
    ''' PTop. It leaves InjiTop at the last position it reached, whether it returns at the end or
    ''' through one of the early exits.
    ''' </summary>
    Private Sub 耐力要素精密３(ByVal g As System.Drawing.Graphics)

        Dim Mz As String
        Dim Ti As Date
        Dim NN() As Single
        Dim Font11 As System.Drawing.Font
        Dim TextWidth As Single
        Dim B1 As SolidBrush
        ' Pen and brush start black; later only the pen width changes, and the brush is recoloured
        ' grey solely for the title band in the non-2 layout. Text itself is drawn with
        ' Brushes.Black, not B1.
        Dim P1 As New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        B1 = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' TextWidth is used as the font size in points, the default unit of this Font constructor,
        ' so the starting font is 9 pt.
        TextWidth = 9
        ' This font is replaced several times below; each replacement disposes the previous Font
        ' first, so only one instance is held at a time.
        Font11 = New Font(InsatuFont, TextWidth, FontStyle.Regular)
        Dim S_X As Single, S_Y As Single
        ' A default StringFormat used only with MeasureString; the 5000 layout width passed with
        ' it lets these short one-line strings be measured without wrapping.
        Dim SF As New System.Drawing.StringFormat

        ' Indices 1 to 4 hold the grey band's left, top, width and height; index 0 is not used.
        ReDim NN(4)

        ' Set after the drawing objects exist, so the handler can always dispose Font11 and draw
        ' with it. Any runtime error from here on, including a failed file read, date conversion
        ' or Base64 decode, jumps to ErrHandler.
        On Error GoTo ErrHandler
        Dim HW As SizeF
        ' When PTypeChk already equals 1, the whole check block is skipped, including the close at
        ' its end, and drawing starts at once.
        If PTypeChk <> 1 Then
            ' Dir$ returns an empty string when the file is absent, so the work-file route is
            ' taken if either executable sits beside the application; otherwise the registry route
            ' below runs.
            If ((Dir$(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "") Or (Dir$(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "")) Then

                ' TempPath is joined without a separator, so it must already end with one; a
                ' missing work file sets PTypeChk to 1.
                If Dir$(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then

                    ' The work file is read as three lines in fixed order: the mode text, USBID
                    ' and a date. A file with fewer lines raises an end-of-file error that lands
                    ' in ErrHandler.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Mz = LineInput(fileNO)
                    USBID = LineInput(fileNO) 'USBデバッキー      
                    ' The line is converted implicitly to Date; text that does not parse as a date
                    ' raises an error handled at ErrHandler.
                    Ti = LineInput(fileNO)
                    FileClose(fileNO)
                    ' The mode text picks which process to look for: 一般耐震診断 looks for Ta5HspCk1
                    ' and 精密耐震診断 looks for Ta5HspCk2; any other text gives 1.
                    If Mz = "一般耐震診断" Then
                        ' The GoTo leaves the loop at the first matching process and skips the
                        ' fallback assignment after it; if no process matches, the loop runs out
                        ' and PTypeChk becomes 1.
                        For Each p In Process.GetProcesses
                            ' ProcessName carries no .exe extension, which is why the bare name is
                            ' compared.
                            If p.ProcessName = "Ta5HspCk1" Then
                                ' Only a day difference of zero between Datechk and the file's
                                ' date keeps the non-1 value; a gap of one day in either direction
                                ' gives an absolute value of 1 and sets PTypeChk to 1.
                                If Math.Abs(DateDiff("d", Datechk, Ti)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo ProcChk1End
                            End If
                        Next
                        PTypeChk = 1
ProcChk1End:

                    ElseIf Mz = "精密耐震診断" Then
                        ' Same pattern as the first branch, with its own process name and value.
                        For Each p In Process.GetProcesses
                            If p.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, Ti)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo ProcChk2End
                            End If
                        Next
                        PTypeChk = 1
ProcChk2End:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else

                ' Registry route. Close() here does not leave the method, so with an empty setting
                ' execution still reaches the decode below; decoding an empty string yields an
                ' empty result rather than an error.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Close()
                End If

                ' Stored values are Base64 text of UTF-8 bytes; text that is not valid Base64
                ' throws and ends in ErrHandler.
                Dim tmp = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(tmp)

                ' An empty second setting is left empty rather than decoded.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                If PASSWORD3 = "" Then
                Else
                    tmp = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(tmp)
                End If


                ' Time_PASSWORD(0) is assembled from four settings, in order Ktsc01 to Ktsc04.
                ' Each contributes Mid(value, TegWbb, TegWbb), TegWbb characters starting at
                ' position TegWbb, and only when the value is exactly four characters long; any
                ' other length contributes nothing. For example, were TegWbb 2, a value "ABCD"
                ' would contribute "BC".
                Time_PASSWORD(0) = ""
                Mz = GetSetting("MineLix", "Settei", "Ktsc01")
                If Len(Mz) = 4 Then
                    Time_PASSWORD(0) = Mid(Mz, TegWbb, TegWbb)
                End If
                Mz = GetSetting("MineLix", "Settei", "Ktsc02")
                If Len(Mz) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Mz, TegWbb, TegWbb)
                End If
                Mz = GetSetting("MineLix", "Settei", "Ktsc03")
                If Len(Mz) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Mz, TegWbb, TegWbb)
                End If
                Mz = GetSetting("MineLix", "Settei", "Ktsc04")
                If Len(Mz) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Mz, TegWbb, TegWbb)
                End If

                ' Same assembly for Time_PASSWORD(3) from the ProNo values under the current-user
                ' key abkTaPw; when that key is absent, Time_PASSWORD(3) stays empty.
                Time_PASSWORD(3) = ""
                Dim regkey As Microsoft.Win32.RegistryKey
                regkey = Microsoft.Win32.Registry.CurrentUser
                ' キーを開く
                regkey = regkey.OpenSubKey(abkTaPw)
                If regkey Is Nothing Then
                Else

                    ' GetValue yields Nothing for a missing value, and Len of Nothing is 0, so a
                    ' missing value is skipped like a wrong-length one.
                    Mz = regkey.GetValue("ProNo01")
                    If Len(Mz) = 4 Then
                        Time_PASSWORD(3) = Mid(Mz, TegWbb, TegWbb)
                    End If
                    Mz = regkey.GetValue("ProNo02")
                    If Len(Mz) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Mz, TegWbb, TegWbb)
                    End If
                    Mz = regkey.GetValue("ProNo03")
                    If Len(Mz) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Mz, TegWbb, TegWbb)
                    End If
                    Mz = regkey.GetValue("ProNo04")
                    If Len(Mz) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Mz, TegWbb, TegWbb)
                    End If

                End If

                ' PTypeChk is set to 1 here. PasswordCHK10 is the only call before the check below
                ' that could leave it at another value, and it runs only when PASSWORD1 decoded to
                ' non-empty text.
                PTypeChk = 1

                If PASSWORD1 <> "" Then
                    PasswordCHK10()
                End If

            End If
            ' Close does not end this method either, so the section is still drawn after the form
            ' has been asked to close.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If


        ' From here every coordinate and width is in millimetres; the title band is 180 mm wide
        ' and the table and legend frames are 181 mm wide.
        g.PageUnit = GraphicsUnit.Millimeter

        ' Layout 2 gives a plain left-aligned 12 pt heading between two rules; any other value
        ' gives a 16 pt centred heading on a grey band with side borders.
        If HokokusyoBango = 2 Then
            P1.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)

            TextWidth = 12
            Font11.Dispose()
            Font11 = New Font(InsatuFont, TextWidth, FontStyle.Regular)

            W = "□　剛性率の算定　□"
            HW = g.MeasureString(W, Font11, 5000, SF)
            S_X = PLeft + 5
            ' Subtracting half the measured height centres the text vertically in the 10 mm band,
            ' whose middle is InjiTop + 5.
            S_Y = InjiTop + 5 - HW.Height / 2
            g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
            InjiTop = InjiTop + 10
            g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)
        Else
            P1.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            B1.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
            NN(1) = PLeft
            NN(2) = InjiTop
            NN(3) = 180
            NN(4) = 10
            ' The grey fill is drawn first so the rules and heading text land on top of it.
            g.FillRectangle(B1, NN(1), NN(2), NN(3), NN(4))
            g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)
            TextWidth = 16
            Font11.Dispose()
            Font11 = New Font(InsatuFont, TextWidth, FontStyle.Regular)

            W = "剛 性 率 の 算 定"
            HW = g.MeasureString(W, Font11, 5000, SF)
            ' Centres the heading in 180 mm: a heading measured 40 mm wide starts at PLeft + 70.
            S_X = PLeft + ((180 - HW.Width) / 2)
            S_Y = InjiTop + 5 - HW.Height / 2
            g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
            InjiTop = InjiTop + 10
            g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(P1, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(P1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        End If

        ' The table is drawn only when PTypeChk holds one of the two listed values, or when
        ' Siyoban5 is non-empty and PrintkakuninChk3 equals 47; otherwise the method ends after
        ' the heading. Every later block is gated by the same pattern, each with its own
        ' PrintkakuninChk field and value.
        If ((PTypeChk <> 859746225) And (PTypeChk <> 759746315)) And ((Siyoban5 = "") Or (PrintkakuninChk3 <> 47)) Then
            Exit Sub
        End If

        TextWidth = 9
        Font11.Dispose()
        Font11 = New Font(InsatuFont, TextWidth, FontStyle.Regular)
        P1.Width = 0.3
        ' A 5 mm gap separates the heading from the table, and InjiWW1 marks the table's top for
        ' the outer border drawn at the end.
        InjiTop = InjiTop + 5
        InjiWW1 = InjiTop
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 181, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "剛性率の算定"
        HW = g.MeasureString(W, Font11, 5000, SF)
        ' The caption is centred on PLeft + 90 and spans the full width, above the column area
        ' that starts at InjiWW2.
        S_X = PLeft + 90 - HW.Width / 2
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        InjiTop = InjiTop + 3.5
        ' InjiWW2 is where the column dividers will start, so the caption row above stays one
        ' undivided cell.
        InjiWW2 = InjiTop
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 181, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "方向"
        HW = g.MeasureString(W, Font11, 5000, SF)
        ' Column centres sit midway between the dividers drawn at the end (15, 30, 55, 80, 105,
        ' 130 and 155 mm); for example, 42.5 is halfway between 30 and 55.
        S_X = PLeft + 7.5 - HW.Width / 2
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        W = "階"
        HW = g.MeasureString(W, Font11, 5000, SF)
        S_X = PLeft + 22.5 - HW.Width / 2
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        W = "必要耐力"
        HW = g.MeasureString(W, Font11, 5000, SF)
        S_X = PLeft + 42.5 - HW.Width / 2
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        W = "剛性"
        HW = g.MeasureString(W, Font11, 5000, SF)
        S_X = PLeft + 67.5 - HW.Width / 2
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        W = "層間変形角"
        HW = g.MeasureString(W, Font11, 5000, SF)
        S_X = PLeft + 92.5 - HW.Width / 2
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        W = "層間変形角"
        HW = g.MeasureString(W, Font11, 5000, SF)
        S_X = PLeft + 117.5 - HW.Width / 2
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        W = "剛性率"
        HW = g.MeasureString(W, Font11, 5000, SF)
        S_X = PLeft + 142.5 - HW.Width / 2
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        W = "剛性低減"
        HW = g.MeasureString(W, Font11, 5000, SF)
        S_X = PLeft + 167.5 - HW.Width / 2
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)

        ' A second header row 4.5 mm lower holds units or continuations under the first-row
        ' titles; the 剛性率 column has no second line.
        InjiTop = InjiTop + 4.5
        W = "Ｑ(kN)"
        HW = g.MeasureString(W, Font11, 5000, SF)
        S_X = PLeft + 42.5 - HW.Width / 2
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        W = "(kN/rad)"
        HW = g.MeasureString(W, Font11, 5000, SF)
        S_X = PLeft + 67.5 - HW.Width / 2
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        W = "(rad)"
        HW = g.MeasureString(W, Font11, 5000, SF)
        S_X = PLeft + 92.5 - HW.Width / 2
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        W = "の逆数"
        HW = g.MeasureString(W, Font11, 5000, SF)
        S_X = PLeft + 117.5 - HW.Width / 2
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        W = "Ｆs"
        HW = g.MeasureString(W, Font11, 5000, SF)
        S_X = PLeft + 167.5 - HW.Width / 2
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)

        ' A thin 0.1 mm pen is used for the rule under the headers and all row separators; the
        ' outer frame switches back to 0.3 mm.
        P1.Width = 0.1
        InjiTop = InjiTop + 3.5
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 181, InjiTop)
        ' This gate comes before any data row; when it fails, the closing border and column
        ' dividers further down are never drawn.
        If ((PTypeChk <> 859746225) And (PTypeChk <> 759746315)) And ((Siyoban5 = "") Or (PrintkakuninChk8 <> 19)) Then
            Exit Sub
        End If

        InjiTop = InjiTop + 3.5
        W = "Ｘ方向"
        HW = g.MeasureString(W, Font11, 5000, SF)
        S_X = PLeft + 7.5 - HW.Width / 2
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)

        ' Kaidate chooses how many storey rows each direction gets: 0 gives only the 1階 row, 1
        ' gives 2階 and 1階, and any other value gives 3階, 2階 and 1階, always top storey first.
        If Kaidate = 0 Then

        Else
            If Kaidate = 1 Then

            Else
                '３階
                W = "３階"
                HW = g.MeasureString(W, Font11, 5000, SF)
                S_X = PLeft + 22.5 - HW.Width / 2
                S_Y = InjiTop - HW.Height / 2
                g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
                ' The number is right-aligned: the text is padded to 10 characters and placed so
                ' its measured right edge falls at 47.5 mm, 7.5 mm short of the divider at 55. For
                ' example, 123.45 formats as "123.45", gains four leading spaces, and still ends
                ' at 47.5.
                W = Format(HituyoTairyoku(3), "0.00")
                If Len(W) < 10 Then
                    W = Space(10 - Len(W)) & W
                End If
                HW = g.MeasureString(W, Font11, 5000, SF)
                S_X = PLeft + 47.5 - HW.Width
                S_Y = InjiTop - HW.Height / 2
                g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
                ' This value is shown through its default string conversion rather than a fixed
                ' format, then right-aligned at 72.5 mm like the column before.
                W = SumKabeRyoX(3)
                If Len(W) < 10 Then
                    W = Space(10 - Len(W)) & W
                End If
                HW = g.MeasureString(W, Font11, 5000, SF)
                S_X = PLeft + 72.5 - HW.Width
                S_Y = InjiTop - HW.Height / 2
                g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
                ' The second index of GoseiTeigenX selects the column: 0 fills 層間変形角 with three
                ' decimals, 1 the reciprocal column, 2 剛性率 with two decimals, and 3 剛性低減 Fs with
                ' three decimals.
                W = Format(GoseiTeigenX(3, 0), "0.000")
                HW = g.MeasureString(W, Font11, 5000, SF)
                S_X = PLeft + 92.5 - HW.Width / 2
                S_Y = InjiTop - HW.Height / 2
                g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)

                ' For storeys 3 and 2, KonKozoWarimasi = 1 adds only the reciprocal and 剛性率 cells,
                ' while for storey 1 it governs every value cell of the row.
                If KonKozoWarimasi = 1 Then
                    W = GoseiTeigenX(3, 1)
                    ' The three checks pad a one- to three-character value to four characters;
                    ' after one pad the later checks no longer match, and empty or longer values
                    ' pass unchanged.
                    If Len(W) = 1 Then
                        W = "   " & W
                    End If
                    If Len(W) = 2 Then
                        W = "  " & W
                    End If
                    If Len(W) = 3 Then
                        W = " " & W
                    End If
                    HW = g.MeasureString(W, Font11, 5000, SF)
                    S_X = PLeft + 117.5 - HW.Width / 2
                    S_Y = InjiTop - HW.Height / 2
                    g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
                    W = Format(GoseiTeigenX(3, 2), "0.00")
                    HW = g.MeasureString(W, Font11, 5000, SF)
                    S_X = PLeft + 142.5 - HW.Width / 2
                    S_Y = InjiTop - HW.Height / 2
                    g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
                End If
                W = Format(GoseiTeigenX(3, 3), "0.000")
                HW = g.MeasureString(W, Font11, 5000, SF)
                S_X = PLeft + 167.5 - HW.Width / 2
                S_Y = InjiTop - HW.Height / 2
                g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)

                P1.Width = 0.1
                InjiTop = InjiTop + 3.5
                ' Storey separators start at 15 mm, so the direction cell on the left spans all
                ' storey rows.
                g.DrawLine(P1, PLeft + 15, InjiTop, PLeft + 181, InjiTop)

                ' Rows are 7 mm apart: 3.5 mm down to the separator line, then 3.5 mm more to the
                ' next text centre.
                InjiTop = InjiTop + 3.5
            End If

            '２階
            W = "２階"
            HW = g.MeasureString(W, Font11, 5000, SF)
            S_X = PLeft + 22.5 - HW.Width / 2
            S_Y = InjiTop - HW.Height / 2
            g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
            W = Format(HituyoTairyoku(2), "0.00")
            If Len(W) < 10 Then
                W = Space(10 - Len(W)) & W
            End If
            HW = g.MeasureString(W, Font11, 5000, SF)
            S_X = PLeft + 47.5 - HW.Width
            S_Y = InjiTop - HW.Height / 2
            g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
            W = SumKabeRyoX(2)
            If Len(W) < 10 Then
                W = Space(10 - Len(W)) & W
            End If
            HW = g.MeasureString(W, Font11, 5000, SF)
            S_X = PLeft + 72.5 - HW.Width
            S_Y = InjiTop - HW.Height / 2
            g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
            W = Format(GoseiTeigenX(2, 0), "0.000")
            HW = g.MeasureString(W, Font11, 5000, SF)
            S_X = PLeft + 92.5 - HW.Width / 2
            S_Y = InjiTop - HW.Height / 2
            g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)

            If KonKozoWarimasi = 1 Then
                W = GoseiTeigenX(2, 1)
                If Len(W) = 1 Then
                    W = "   " & W
                End If
                If Len(W) = 2 Then
                    W = "  " & W
                End If
                If Len(W) = 3 Then
                    W = " " & W
                End If
                HW = g.MeasureString(W, Font11, 5000, SF)
                S_X = PLeft + 117.5 - HW.Width / 2
                S_Y = InjiTop - HW.Height / 2
                g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
                W = Format(GoseiTeigenX(2, 2), "0.00")
                HW = g.MeasureString(W, Font11, 5000, SF)
                S_X = PLeft + 142.5 - HW.Width / 2
                S_Y = InjiTop - HW.Height / 2
                g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
            End If
            W = Format(GoseiTeigenX(2, 3), "0.000")
            HW = g.MeasureString(W, Font11, 5000, SF)
            S_X = PLeft + 167.5 - HW.Width / 2
            S_Y = InjiTop - HW.Height / 2
            g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)

            P1.Width = 0.1
            InjiTop = InjiTop + 3.5
            g.DrawLine(P1, PLeft + 15, InjiTop, PLeft + 181, InjiTop)

            ' This gate is reached only when the 2階 row was drawn; with Kaidate 0 the X direction
            ' goes straight to 1階 without it.
            If ((PTypeChk <> 859746225) And (PTypeChk <> 759746315)) And ((Siyoban5 = "") Or (PrintkakuninChk5 <> 12)) Then
                Exit Sub
            End If

            InjiTop = InjiTop + 3.5
        End If
        '１階
        W = "１階"
        HW = g.MeasureString(W, Font11, 5000, SF)
        S_X = PLeft + 22.5 - HW.Width / 2
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        ' Without KonKozoWarimasi = 1, the 1階 row shows only its label.
        If KonKozoWarimasi = 1 Then
            W = Format(HituyoTairyoku(1), "0.00")
            If Len(W) < 10 Then
                W = Space(10 - Len(W)) & W
            End If
            HW = g.MeasureString(W, Font11, 5000, SF)
            S_X = PLeft + 47.5 - HW.Width
            S_Y = InjiTop - HW.Height / 2
            g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
            W = SumKabeRyoX(1)
            If Len(W) < 10 Then
                W = Space(10 - Len(W)) & W
            End If
            HW = g.MeasureString(W, Font11, 5000, SF)
            S_X = PLeft + 72.5 - HW.Width
            S_Y = InjiTop - HW.Height / 2
            g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
            W = Format(GoseiTeigenX(1, 0), "0.000")
            HW = g.MeasureString(W, Font11, 5000, SF)
            S_X = PLeft + 92.5 - HW.Width / 2
            S_Y = InjiTop - HW.Height / 2
            g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
            W = GoseiTeigenX(1, 1)
            If Len(W) = 1 Then
                W = "   " & W
            End If
            If Len(W) = 2 Then
                W = "  " & W
            End If
            If Len(W) = 3 Then
                W = " " & W
            End If
            HW = g.MeasureString(W, Font11, 5000, SF)
            S_X = PLeft + 117.5 - HW.Width / 2
            S_Y = InjiTop - HW.Height / 2
            g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
            W = Format(GoseiTeigenX(1, 2), "0.00")
            HW = g.MeasureString(W, Font11, 5000, SF)
            S_X = PLeft + 142.5 - HW.Width / 2
            S_Y = InjiTop - HW.Height / 2
            g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
            W = Format(GoseiTeigenX(1, 3), "0.000")
            HW = g.MeasureString(W, Font11, 5000, SF)
            S_X = PLeft + 167.5 - HW.Width / 2
            S_Y = InjiTop - HW.Height / 2
            g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        End If
        P1.Width = 0.1
        InjiTop = InjiTop + 3.5
        ' A full-width line ends the X block; unlike the storey separators, it also crosses the
        ' direction column.
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 181, InjiTop)


        InjiTop = InjiTop + 3.5
        W = "Ｙ方向"
        HW = g.MeasureString(W, Font11, 5000, SF)
        S_X = PLeft + 7.5 - HW.Width / 2
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)

        ' The Y block repeats the X layout with SumKabeRyoY and GoseiTeigenY. HituyoTairyoku has
        ' no direction index, so the same required-strength figures appear in both blocks.
        If Kaidate = 0 Then

        Else
            If Kaidate = 1 Then

            Else
                '３階
                W = "３階"
                HW = g.MeasureString(W, Font11, 5000, SF)
                S_X = PLeft + 22.5 - HW.Width / 2
                S_Y = InjiTop - HW.Height / 2
                g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
                W = Format(HituyoTairyoku(3), "0.00")
                If Len(W) < 10 Then
                    W = Space(10 - Len(W)) & W
                End If
                HW = g.MeasureString(W, Font11, 5000, SF)
                S_X = PLeft + 47.5 - HW.Width
                S_Y = InjiTop - HW.Height / 2
                g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
                W = SumKabeRyoY(3)
                If Len(W) < 10 Then
                    W = Space(10 - Len(W)) & W
                End If
                HW = g.MeasureString(W, Font11, 5000, SF)
                S_X = PLeft + 72.5 - HW.Width
                S_Y = InjiTop - HW.Height / 2
                g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
                W = Format(GoseiTeigenY(3, 0), "0.000")
                HW = g.MeasureString(W, Font11, 5000, SF)
                S_X = PLeft + 92.5 - HW.Width / 2
                S_Y = InjiTop - HW.Height / 2
                g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)

                If KonKozoWarimasi = 1 Then
                    W = GoseiTeigenY(3, 1)
                    If Len(W) = 1 Then
                        W = "   " & W
                    End If
                    If Len(W) = 2 Then
                        W = "  " & W
                    End If
                    If Len(W) = 3 Then
                        W = " " & W
                    End If
                    HW = g.MeasureString(W, Font11, 5000, SF)
                    S_X = PLeft + 117.5 - HW.Width / 2
                    S_Y = InjiTop - HW.Height / 2
                    g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
                    W = Format(GoseiTeigenY(3, 2), "0.00")
                    HW = g.MeasureString(W, Font11, 5000, SF)
                    S_X = PLeft + 142.5 - HW.Width / 2
                    S_Y = InjiTop - HW.Height / 2
                    g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
                End If
                W = Format(GoseiTeigenY(3, 3), "0.000")
                HW = g.MeasureString(W, Font11, 5000, SF)
                S_X = PLeft + 167.5 - HW.Width / 2
                S_Y = InjiTop - HW.Height / 2
                g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)

                P1.Width = 0.1
                InjiTop = InjiTop + 3.5
                g.DrawLine(P1, PLeft + 15, InjiTop, PLeft + 181, InjiTop)

                InjiTop = InjiTop + 3.5
            End If

            ' In the Y block this gate sits before the 2階 row rather than after it, so it is
            ' evaluated only when Kaidate is not 0, and when it fails the 2階 row is not drawn.
            If ((PTypeChk <> 859746225) And (PTypeChk <> 759746315)) And ((Siyoban5 = "") Or (PrintkakuninChk9 <> 42)) Then
                Exit Sub
            End If

            '２階
            W = "２階"
            HW = g.MeasureString(W, Font11, 5000, SF)
            S_X = PLeft + 22.5 - HW.Width / 2
            S_Y = InjiTop - HW.Height / 2
            g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
            W = Format(HituyoTairyoku(2), "0.00")
            If Len(W) < 10 Then
                W = Space(10 - Len(W)) & W
            End If
            HW = g.MeasureString(W, Font11, 5000, SF)
            S_X = PLeft + 47.5 - HW.Width
            S_Y = InjiTop - HW.Height / 2
            g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
            W = SumKabeRyoY(2)
            If Len(W) < 10 Then
                W = Space(10 - Len(W)) & W
            End If
            HW = g.MeasureString(W, Font11, 5000, SF)
            S_X = PLeft + 72.5 - HW.Width
            S_Y = InjiTop - HW.Height / 2
            g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
            W = Format(GoseiTeigenY(2, 0), "0.000")
            HW = g.MeasureString(W, Font11, 5000, SF)
            S_X = PLeft + 92.5 - HW.Width / 2
            S_Y = InjiTop - HW.Height / 2
            g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)

            If KonKozoWarimasi = 1 Then
                W = GoseiTeigenY(2, 1)
                If Len(W) = 1 Then
                    W = "   " & W
                End If
                If Len(W) = 2 Then
                    W = "  " & W
                End If
                If Len(W) = 3 Then
                    W = " " & W
                End If
                HW = g.MeasureString(W, Font11, 5000, SF)
                S_X = PLeft + 117.5 - HW.Width / 2
                S_Y = InjiTop - HW.Height / 2
                g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
                W = Format(GoseiTeigenY(2, 2), "0.00")
                HW = g.MeasureString(W, Font11, 5000, SF)
                S_X = PLeft + 142.5 - HW.Width / 2
                S_Y = InjiTop - HW.Height / 2
                g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
            End If
            W = Format(GoseiTeigenY(2, 3), "0.000")
            HW = g.MeasureString(W, Font11, 5000, SF)
            S_X = PLeft + 167.5 - HW.Width / 2
            S_Y = InjiTop - HW.Height / 2
            g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)

            P1.Width = 0.1
            InjiTop = InjiTop + 3.5
            g.DrawLine(P1, PLeft + 15, InjiTop, PLeft + 181, InjiTop)

            InjiTop = InjiTop + 3.5
        End If

        ' Checked for every storey count, immediately before the Y-direction 1階 row.
        If ((PTypeChk <> 859746225) And (PTypeChk <> 759746315)) And ((Siyoban5 = "") Or (PrintkakuninChk2 <> 35)) Then
            Exit Sub
        End If

        '１階
        W = "１階"
        HW = g.MeasureString(W, Font11, 5000, SF)
        S_X = PLeft + 22.5 - HW.Width / 2
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        If KonKozoWarimasi = 1 Then
            W = Format(HituyoTairyoku(1), "0.00")
            If Len(W) < 10 Then
                W = Space(10 - Len(W)) & W
            End If
            HW = g.MeasureString(W, Font11, 5000, SF)
            S_X = PLeft + 47.5 - HW.Width
            S_Y = InjiTop - HW.Height / 2
            g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
            W = SumKabeRyoY(1)
            If Len(W) < 10 Then
                W = Space(10 - Len(W)) & W
            End If
            HW = g.MeasureString(W, Font11, 5000, SF)
            S_X = PLeft + 72.5 - HW.Width
            S_Y = InjiTop - HW.Height / 2
            g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
            W = Format(GoseiTeigenY(1, 0), "0.000")
            HW = g.MeasureString(W, Font11, 5000, SF)
            S_X = PLeft + 92.5 - HW.Width / 2
            S_Y = InjiTop - HW.Height / 2
            g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
            W = GoseiTeigenY(1, 1)
            If Len(W) = 1 Then
                W = "   " & W
            End If
            If Len(W) = 2 Then
                W = "  " & W
            End If
            If Len(W) = 3 Then
                W = " " & W
            End If
            HW = g.MeasureString(W, Font11, 5000, SF)
            S_X = PLeft + 117.5 - HW.Width / 2
            S_Y = InjiTop - HW.Height / 2
            g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
            W = Format(GoseiTeigenY(1, 2), "0.00")
            HW = g.MeasureString(W, Font11, 5000, SF)
            S_X = PLeft + 142.5 - HW.Width / 2
            S_Y = InjiTop - HW.Height / 2
            g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
            W = Format(GoseiTeigenY(1, 3), "0.000")
            HW = g.MeasureString(W, Font11, 5000, SF)
            S_X = PLeft + 167.5 - HW.Width / 2
            S_Y = InjiTop - HW.Height / 2
            g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        End If

        ' Closes the table with a heavy bottom rule and outer sides from InjiWW1, then thin
        ' dividers from InjiWW2 so they stop under the caption row.
        InjiTop = InjiTop + 3.5
        P1.Width = 0.3
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 181, InjiTop)
        g.DrawLine(P1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(P1, PLeft + 181, InjiWW1, PLeft + 181, InjiTop)
        P1.Width = 0.1
        g.DrawLine(P1, PLeft + 15, InjiWW2, PLeft + 15, InjiTop)
        g.DrawLine(P1, PLeft + 30, InjiWW2, PLeft + 30, InjiTop)
        g.DrawLine(P1, PLeft + 55, InjiWW2, PLeft + 55, InjiTop)
        g.DrawLine(P1, PLeft + 80, InjiWW2, PLeft + 80, InjiTop)
        g.DrawLine(P1, PLeft + 105, InjiWW2, PLeft + 105, InjiTop)
        g.DrawLine(P1, PLeft + 130, InjiWW2, PLeft + 130, InjiTop)
        g.DrawLine(P1, PLeft + 155, InjiWW2, PLeft + 155, InjiTop)

        ' After a 10 mm gap, InjiWW1 is reused as the top of the legend frame.
        InjiTop = InjiTop + 10

        P1.Width = 0.3
        InjiWW1 = InjiTop
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 181, InjiTop)

        '仕様説明の印刷指定の場合終了
        If ((PTypeChk <> 859746225) And (PTypeChk <> 759746315)) And ((Siyoban5 = "") Or (PrintkakuninChk0 <> 64)) Then
            Exit Sub
        End If

        ' The legend title is centred across the 181 mm frame and followed by a thin rule.
        InjiTop = InjiTop + 4
        W = "壁耐力要素計算の仕様説明"
        HW = g.MeasureString(W, Font11, 5000, SF)
        S_X = PLeft + ((181 - HW.Width) / 2)
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)

        P1.Width = 0.1
        InjiTop = InjiTop + 4
        InjiWW2 = InjiTop
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 181, InjiTop)


        ' A sample label is laid out character by character at fixed x offsets between 7 and 33
        ' mm, with a vertical caption under each position; the explanations start at 50 mm, right
        ' of the divider at 45 mm.
        InjiTop = InjiTop + 4
        W = "例"
        ' The height measured for 例 is reused for every later line of the legend, which relies on
        ' each being a single line in the same 9 pt font.
        HW = g.MeasureString(W, Font11, 5000, SF)
        S_X = PLeft + 7
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        W = "①"
        S_X = PLeft + 13
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)

        W = "1"
        S_X = PLeft + 17.7
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        W = "0"
        S_X = PLeft + 21.7
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        W = "1"
        S_X = PLeft + 25.7
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        W = "Ⅰ"
        S_X = PLeft + 29
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        W = "壁面高"
        S_X = PLeft + 33
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)

        ' Each caption is stacked one character per line at +4, +7 and +10 mm, so it fits the
        ' roughly 4 mm spacing of the sample's positions.
        W = "壁"
        S_X = PLeft + 13
        S_Y = InjiTop + 4 - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        W = "番"
        S_X = PLeft + 13
        S_Y = InjiTop + 7 - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        W = "号"
        S_X = PLeft + 13
        S_Y = InjiTop + 10 - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        W = "接"
        S_X = PLeft + 17
        S_Y = InjiTop + 4 - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        W = "合"
        S_X = PLeft + 17
        S_Y = InjiTop + 7 - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        W = "開"
        S_X = PLeft + 21
        S_Y = InjiTop + 4 - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        W = "口"
        S_X = PLeft + 21
        S_Y = InjiTop + 7 - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        W = "劣"
        S_X = PLeft + 25
        S_Y = InjiTop + 4 - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        W = "化"
        S_X = PLeft + 25
        S_Y = InjiTop + 7 - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        W = "基"
        S_X = PLeft + 29
        S_Y = InjiTop + 4 - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        W = "礎"
        S_X = PLeft + 29
        S_Y = InjiTop + 7 - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)

        ' Each explanation line is drawn at 50 mm and InjiTop advances 4 mm after it, so the
        ' frame's height grows with the number of lines.
        W = "１番目　①：壁番号を示す"
        S_X = PLeft + 50
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        InjiTop = InjiTop + 4
        W = "２番目　1：接合仕様「平12建告1460号に適合する仕様」を示す"
        S_X = PLeft + 50
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        InjiTop = InjiTop + 4
        W = "　　　　2：接合仕様「3kN以上」を示す"
        S_X = PLeft + 50
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        InjiTop = InjiTop + 4
        W = "　　　　3：接合仕様「3kN未満（構面の両端が通し柱の場合）」を示す"
        S_X = PLeft + 50
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        InjiTop = InjiTop + 4
        W = "　　　　4：接合仕様「3kN未満」を示す"
        S_X = PLeft + 50
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        InjiTop = InjiTop + 4
        W = "３番目　0：無開口"
        S_X = PLeft + 50
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        InjiTop = InjiTop + 4
        W = "　　　　1：窓型開口"
        S_X = PLeft + 50
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        InjiTop = InjiTop + 4
        W = "　　　　2：掃出開口"
        S_X = PLeft + 50
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        InjiTop = InjiTop + 4
        W = "４番目　1：劣化が認められない。"
        S_X = PLeft + 50
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        InjiTop = InjiTop + 4
        W = "　　　　2：部材に部分的な劣化が認められる。"
        S_X = PLeft + 50
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        InjiTop = InjiTop + 4
        W = "　　　　3：部材に著しい劣化が認められる。"
        S_X = PLeft + 50
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)

        ' A 6 mm step instead of 4 mm sets off the fifth and sixth items from the lines before
        ' them.
        InjiTop = InjiTop + 6
        W = "５番目　Ⅰ～Ⅲが表示された場合"
        S_X = PLeft + 50
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        InjiTop = InjiTop + 4
        W = "　　　　建物全体の基礎仕様と違っている場合に表示する。"
        S_X = PLeft + 50
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)

        InjiTop = InjiTop + 6
        W = "６番目　表示された場合"
        S_X = PLeft + 50
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        InjiTop = InjiTop + 4
        W = "　　　　壁面高：壁高/壁長>3.5の場合　外要素及び内要素の面材高による補正有の場合"
        S_X = PLeft + 50
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        InjiTop = InjiTop + 4
        W = "　　　　壁高　：壁高/壁長>3.5の場合"
        S_X = PLeft + 50
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)
        InjiTop = InjiTop + 4
        W = "　　　　面高　：外要素及び内要素の面材高による補正有の場合"
        S_X = PLeft + 50
        S_Y = InjiTop - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Black, S_X, S_Y)


        ' Closes the legend frame from InjiWW1 and draws the thin divider at 45 mm between the
        ' sample and the explanations.
        InjiTop = InjiTop + 4
        P1.Width = 0.3
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 181, InjiTop)
        g.DrawLine(P1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(P1, PLeft + 181, InjiWW1, PLeft + 181, InjiTop)
        P1.Width = 0.1
        g.DrawLine(P1, PLeft + 45, InjiWW1, PLeft + 45, InjiTop)

        ' Normal completion disposes the font, pen, brush and StringFormat, and Exit Sub keeps
        ' execution from falling into the handler.
        ReleaseDrawingObjects(Font11, P1, B1, SF)
        Exit Sub

' Reached from any runtime error after the On Error line; whatever had already been drawn stays on
' the page.
ErrHandler:
        ' The message is 72 pt bold silver text centred at 105 mm horizontally and PTop + 140
        ' vertically, measured from the page origin rather than from PLeft.
        TextWidth = 72
        Font11.Dispose()
        Font11 = New Font("ＭＳ ゴシック", TextWidth, FontStyle.Bold)
        W = "Print Error"
        HW = g.MeasureString(W, Font11, 5000, SF)
        S_X = 105 - HW.Width / 2
        S_Y = PTop + 140 - HW.Height / 2
        g.DrawString(W, Font11, Brushes.Silver, S_X, S_Y)
        ReleaseDrawingObjects(Font11, P1, B1, SF)

    End Sub

    ''' <summary>
    ''' Disposes each argument in order and skips Nothing entries, so callers may pass objects that
    ''' were never created.
    ''' </summary>
    Private Shared Sub ReleaseDrawingObjects(ByVal ParamArray items() As IDisposable)
        For Each item As IDisposable In items
            If item IsNot Nothing Then item.Dispose()
        Next
    End Sub

End Class
