' Draws one printed page section onto a GDI+ surface in millimetres: a title band, a table of
' required seismic strength per storey, and a table of held strength and upper-structure score per
' storey and direction. Before any drawing, while PTypeChk is not 1, the method sets PTypeChk
' either from a work file in TempPath plus a check for a running helper process, or from stored
' settings and PasswordCHK10; if the value ends as 1 the form is asked to close. Both tables are
' laid out with the shared vertical cursor InjiTop. The fields InjiWW1 and InjiWW2 record where
' each box and its column area begin, so borders and column dividers can be drawn after the rows.
' Repeated checks of PTypeChk against two accepted values, or of Siyoban5 with a paired
' PrintkakuninChk flag, can end the method at any section boundary, leaving the page partly drawn.
' Any runtime error jumps to Err_insatu, which prints a large "Print Error" mark.
Partial Public Class insatu
    Inherits Form

    Private Sub 必要保有耐力出力３(ByVal g As Graphics)

        ' The pen and brush start black. The pen's Width is reassigned before each group of lines,
        ' so a line's thickness comes from the last assignment, not from this constructor. The
        ' normal end and the error handler both dispose pn, nb, sf and insfont.
        Dim pn As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim nb As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' timefont is the point size of insfont. Each size change disposes the current Font and
        ' creates a new one, so only one table font is live at a time.
        Dim timefont As Single = 9
        Dim insfont As New Font(InsatuFont, timefont, FontStyle.Regular)
        Dim plx As Single
        Dim ply As Single

        ' sf is a default StringFormat. It is passed, with a 5000 width limit, only to the
        ' MeasureString calls that centre or right-align each string.
        Dim sf As New StringFormat()
        ' Only indices 1 to 4 are filled: x, y, width and height of the grey title rectangle.
        ' Index 0 is not read here.
        Dim kakouline(4) As Single

        ' Every runtime error after this point goes to Err_insatu, including a missing work-file
        ' line, a bad date, invalid Base64, or a negative Space argument from an overlong number.
        ' That handler replaces the table with a watermark.
        On Error GoTo Err_insatu

        Dim sz As SizeF

        ' The check runs only while PTypeChk differs from 1. When it already holds 1, this block
        ' is skipped, and the title is drawn before the first gate below ends the method.
        If PTypeChk <> 1 Then

            '' 1 header

            Dim nmf As String
            Dim dt1 As DateTime
            Dim proc As System.Diagnostics.Process
            Dim proc1 As System.Diagnostics.Process
            Dim RegCurrentUser As Microsoft.Win32.RegistryKey

            ' Two paths decide PTypeChk. If either helper executable sits in the startup folder,
            ' the work file and the running processes decide. Otherwise the value comes from
            ' stored settings and PasswordCHK10.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                ' A missing work file sets PTypeChk to 1 in the Else branch further down.
                If Dir(TempPath & "Ta5work.DAT") <> "" Then

                    ' The work file is read as three lines in fixed order: a mode name, USBID, and
                    ' a value converted into dt1. A short file, or a third line that does not
                    ' convert to a date, raises an error that goes to Err_insatu.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    nmf = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    dt1 = LineInput(fileNO)
                    FileClose(fileNO)

                    ' The mode name chooses which helper process must be running and which
                    ' PTypeChk value is granted. Any other name gives 1.
                    If nmf = "一般耐震診断" Then

                        ' The loop scans every running process. The first process with the
                        ' matching name decides, and the GoTo jumps past the fallback assignment.
                        ' If no name matches, the loop ends and PTypeChk falls through to 1.
                        For Each proc In System.Diagnostics.Process.GetProcesses()

                            If proc.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries between Datechk
                                ' and dt1, so an absolute value below 1 means both fall on the
                                ' same day. For example, 09:00 and 23:00 on one day give 0 and are
                                ' accepted. 23:00 and 01:00 the next day give 1, and PTypeChk
                                ' becomes 1.
                                If Math.Abs(DateDiff("d", Datechk, dt1)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo pprocbk
                            End If

                        Next
                        PTypeChk = 1
pprocbk:
                    ElseIf nmf = "精密耐震診断" Then

                        ' Same scheme as the branch above, but with the other helper process name
                        ' and a different granted value.
                        For Each proc1 In System.Diagnostics.Process.GetProcesses()

                            If proc1.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, dt1)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo pprocbk1
                            End If

                        Next
                        ' Reached only when the loop finds no matching process.
                        PTypeChk = 1
pprocbk1:
                    Else
                        PTypeChk = 1
                    End If

                Else
                    PTypeChk = 1
                End If

            Else

                ' Settings path. Close only asks the form to close; it does not leave this method,
                ' so the decoding below still runs.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then Close()
                ' The stored value is Base64 of UTF-8 text. Text that is not valid Base64 throws,
                ' and drawing is replaced by the error watermark.
                Dim workLine As Byte() = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(workLine)

                ' This second value is optional. It is decoded only when present and otherwise
                ' stays as read.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                If PASSWORD3 = "" Then

                Else
                    workLine = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(workLine)
                End If

                ' Time_PASSWORD(0) is built from up to four settings in fixed order. Each
                ' contributes Mid(value, TegWbb, TegWbb) only when it is exactly four characters
                ' long, so a missing or differently sized value adds nothing. For example, with
                ' TegWbb = 1 and all four values present, the result is four characters: the first
                ' character of each.
                Time_PASSWORD(0) = ""
                Dim str11 As String = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(str11) = 4 Then
                    Time_PASSWORD(0) = Mid(str11, TegWbb, TegWbb)
                End If
                Dim str12 As String = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(str12) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(str12, TegWbb, TegWbb)
                End If
                Dim str13 As String = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(str13) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(str13, TegWbb, TegWbb)
                End If
                Dim str14 As String = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(str14) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(str14, TegWbb, TegWbb)
                End If

                Dim str21 As String

                ' Time_PASSWORD(3) is built the same way from four values under the abkTaPw subkey
                ' of the current-user registry hive. A missing subkey leaves it empty. A missing
                ' value returns Nothing, whose Len is 0, so it is skipped.
                Time_PASSWORD(3) = ""
                RegCurrentUser = Microsoft.Win32.Registry.CurrentUser
                RegCurrentUser = RegCurrentUser.OpenSubKey(abkTaPw)
                If RegCurrentUser Is Nothing Then

                Else

                    str21 = RegCurrentUser.GetValue("ProNo01")
                    If Len(str21) = 4 Then
                        Time_PASSWORD(3) = Mid(str21, TegWbb, TegWbb)
                    End If
                    str21 = RegCurrentUser.GetValue("ProNo02")
                    If Len(str21) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(str21, TegWbb, TegWbb)
                    End If
                    str21 = RegCurrentUser.GetValue("ProNo03")
                    If Len(str21) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(str21, TegWbb, TegWbb)
                    End If
                    str21 = RegCurrentUser.GetValue("ProNo04")
                    If Len(str21) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(str21, TegWbb, TegWbb)
                    End If

                End If


                ' PTypeChk is preset to 1 before PasswordCHK10 is called. That call is made only
                ' when PASSWORD1 decoded to non-empty text. If it does not change PTypeChk, the
                ' check below closes the form.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK10()
                End If

            End If

            ' Closing does not stop the drawing that follows. Later sections are still limited by
            ' the gates, which PTypeChk = 1 does not pass on its own.
            If PTypeChk = 1 Then
                Close()
            End If

        End If

        ' All coordinates from here on are millimetres. PLeft and PTop are the page offsets, and
        ' every table is 180 mm wide.
        g.PageUnit = GraphicsUnit.Millimeter
        ' HokokusyoBango 2 gives a plain 10 mm band: rules above and below, with a 12 pt heading
        ' left-aligned 5 mm in. Any other value gives a grey-filled, fully boxed band with a 16 pt
        ' centred title.
        If HokokusyoBango = 2 Then
            pn.Width = 0.3

            ' InjiTop is the running vertical cursor, shared with other members of the class.
            ' InjiWW1 keeps the top of the current box so the side borders can be drawn once the
            ' box height is known.
            InjiTop = CSng(PTop)
            InjiWW1 = InjiTop

            g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)


            timefont = 12
            insfont.Dispose()
            insfont = New Font(InsatuFont, timefont, FontStyle.Regular)


            W = "□　上部構造評点計算表　□"
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 5
            ' Vertical centring: the band centre is InjiTop + 5, and half the measured text height
            ' is subtracted to get the top edge of the text.
            ply = InjiTop + 5 - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            InjiTop = InjiTop + 10
            g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)


        Else
            pn.Width = 0.3

            InjiTop = CSng(PTop)
            InjiWW1 = InjiTop

            ' The brush is recoloured to light grey for the band fill. The text itself uses
            ' Brushes.Black, not nb.
            nb.Color = ColorTranslator.FromOle(RGB(208, 208, 208))

            kakouline(1) = PLeft : kakouline(2) = InjiTop : kakouline(3) = 180
            kakouline(4) = 10

            g.FillRectangle(nb, kakouline(1), kakouline(2), kakouline(3), kakouline(4))
            g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)

            timefont = 16
            insfont.Dispose()
            insfont = New Font(InsatuFont, timefont, FontStyle.Regular)

            W = "必 要 耐 力 ・ 保 有 耐 力"
            sz = g.MeasureString(W, insfont, 5000, sf)
            ' Horizontal centring inside the 180 mm band. For example, a title measuring 60 mm
            ' wide starts at PLeft + 60.
            plx = PLeft + ((180 - sz.Width) / 2)
            ply = InjiTop + 5 - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            InjiTop = InjiTop + 10
            g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)
            ' The side borders run from the saved band top InjiWW1 down to the new InjiTop,
            ' closing the box on all four sides.
            g.DrawLine(pn, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(pn, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        End If

        ' First of the gates that repeat at each section boundary. Drawing continues only if
        ' PTypeChk equals one of two accepted values (759746315 is never assigned in this method),
        ' or if Siyoban5 is non-empty and this gate's PrintkakuninChk flag equals its paired
        ' number. Otherwise the method returns, and everything below is left undrawn.
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk4 <> 88) Then Exit Sub

        ' Both tables use a 9 pt font.
        timefont = 9
        insfont.Dispose()
        insfont = New Font(InsatuFont, timefont, FontStyle.Regular)

        pn.Width = 0.3
        ' A 5 mm gap separates the title band from the first table, whose top edge is then saved
        ' in InjiWW1.
        InjiTop = InjiTop + 5

        InjiWW1 = InjiTop
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Each text row is 7 mm tall. The cursor moves 3.5 mm to the row centre, text is centred
        ' on that line, and a further 3.5 mm reaches the next rule.
        InjiTop = InjiTop + 3.5
        W = "必要耐力の算定"
        sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 90 - sz.Width / 2
        ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        ' The label follows Kouzoutai as 0.20 × Kouzoutai: 1.0 gives 0.20, 1.25 gives 0.25, and
        ' 1.5 gives 0.30. Any other value leaves W holding the section title, which is then drawn
        ' again at the right.
        If Kouzoutai = 1.0 Then
            W = "調整係数=0.20"
        ElseIf Kouzoutai = 1.25 Then
            W = "調整係数=0.25"
        ElseIf Kouzoutai = 1.5 Then
            W = "調整係数=0.30"
        End If

        sz = g.MeasureString(W, insfont, 5000, sf)
        ' The label is right-aligned so its end sits 3 mm inside the right border. It reuses ply
        ' from the centred title, so both share one row.
        plx = PLeft + 177 - sz.Width

        g.DrawString(W, insfont, Brushes.Black, plx, ply)


        InjiTop = InjiTop + 3.5
        ' InjiWW2 marks where the column area begins. Column dividers start here, so the title row
        ' above stays one undivided cell.
        InjiWW2 = InjiTop
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)


        InjiTop = InjiTop + 3.5
        W = "階" : sz = g.MeasureString(W, insfont, 5000, sf)
        ' "階" is placed 3.5 mm lower than the other labels, centring it on the middle header line.
        plx = PLeft + 6 - sz.Width / 2 : ply = InjiTop + 3.5 - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "支持重量" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 19 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "階高" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 33 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "最高高" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 47 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "一次周期" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 61 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "地盤種別" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 75 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "振動特性" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 89 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "地域係数" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 103 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "軟弱地盤" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 117 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "αi" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 131 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "Ａi分布" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 145 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "剪断調整" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 159 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "必要耐力" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 173 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        ' The second header line holds only the continuation words for the vibration, soft-ground
        ' and shear-adjustment columns.
        InjiTop = InjiTop + 3.5

        W = "係数" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 89 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "割増" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 117 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "係数" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 159 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        ' The third header line holds the symbols and units.
        InjiTop = InjiTop + 3.5
        W = "Ｗ(kN)" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 19 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "(m)" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 33 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        ' W is still "(m)" with its measured size, so the same unit is reused under the
        ' maximum-height column.
        plx = PLeft + 47 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "(秒)" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 61 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)


        W = "Ｒt" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 89 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "Ｚ" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 103 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        ' Same Kouzoutai mapping as the adjustment label above. An unmatched value leaves W as
        ' "Ｚ", which is drawn again in the shear-adjustment column.
        If Kouzoutai = 1.0 Then
            W = "0.20Ｃi"
        ElseIf Kouzoutai = 1.25 Then
            W = "0.25Ｃi"
        ElseIf Kouzoutai = 1.5 Then
            W = "0.30Ｃi"
        End If

        sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 159 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "Ｑr(kN)" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 173 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)


        ' A thin rule ends the header block. Data rows follow below it.
        pn.Width = 0.1
        InjiTop = InjiTop + 3.5
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Gate before the upper-floor rows, paired with PrintkakuninChk6.
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk6 <> 63) Then Exit Sub

        ' Kaidate chooses which upper rows appear. 0 draws none, 1 draws none above the first
        ' floor, and any other value draws the third floor and then the second. Rows therefore run
        ' from the top floor down.
        If Kaidate = 0 Then

        Else
            If Kaidate = 1 Then

            Else

                InjiTop = InjiTop + 3.5
                W = "３階"
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 6 - sz.Width / 2
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

                ' HituyoQD(floor, n) supplies five cells per floor. Index 12 goes to the
                ' supported-weight column, 13 to αi, 14 to Ai, 15 to the shear-adjustment factor
                ' and 16 to required strength.
                W = Format(HituyoQD(3, 12), "0.00")
                ' Right-alignment: the text is padded to ten characters and its measured width is
                ' subtracted from the column's right edge (PLeft + 24, 2 mm inside the divider at
                ' 26). For example, "1234.56" gets three leading spaces. A formatted value longer
                ' than ten characters makes Space's argument negative, which raises an error.
                W = Space(10 - Len(W)) & W
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 24 - sz.Width
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)


                ' Storey height comes from Sekoreikaju at index floor + 2 (5 for the third floor,
                ' 4 for the second, 3 for the first). It passes through Val, so non-numeric text
                ' prints as 0.000.
                W = Format(Val(Sekoreikaju(5)), "0.000")
                W = Space(10 - Len(W)) & W
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 38 - sz.Width
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

                ' αi and Ai are centred in their columns, not right-aligned like the weight and
                ' strength values.
                W = Format(HituyoQD(3, 13), "0.00")
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 131 - sz.Width / 2
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

                W = Format(HituyoQD(3, 14), "0.00")
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 145 - sz.Width / 2
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

                W = Format(HituyoQD(3, 15), "0.000")
                W = Space(10 - Len(W)) & W
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 164 - sz.Width
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

                W = Format(HituyoQD(3, 16), "0.00")
                W = Space(10 - Len(W)) & W
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 178 - sz.Width
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)
                ' Upper-floor rows draw partial rules only, from 0 to 40 mm and from 124 to 180
                ' mm. The middle columns (maximum height through soft-ground factor) are filled
                ' only in the first-floor row, so those cells span all floors.
                pn.Width = 0.1
                InjiTop = InjiTop + 3.5
                g.DrawLine(pn, PLeft, InjiTop, PLeft + 40, InjiTop)
                g.DrawLine(pn, PLeft + 124, InjiTop, PLeft + 180, InjiTop)

            End If

            InjiTop = InjiTop + 3.5
            W = "２階"
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 6 - sz.Width / 2
            ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = Format(HituyoQD(2, 12), "0.00")
            W = Space(10 - Len(W)) & W
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 24 - sz.Width
            ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)


            W = Format(Val(Sekoreikaju(4)), "0.000")
            W = Space(10 - Len(W)) & W
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 38 - sz.Width
            ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = Format(HituyoQD(2, 13), "0.00")
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 131 - sz.Width / 2
            ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = Format(HituyoQD(2, 14), "0.00")
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 145 - sz.Width / 2
            ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = Format(HituyoQD(2, 15), "0.000")
            W = Space(10 - Len(W)) & W
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 164 - sz.Width
            ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = Format(HituyoQD(2, 16), "0.00")
            W = Space(10 - Len(W)) & W
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 178 - sz.Width
            ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)
            pn.Width = 0.1
            InjiTop = InjiTop + 3.5
            g.DrawLine(pn, PLeft, InjiTop, PLeft + 40, InjiTop)
            g.DrawLine(pn, PLeft + 124, InjiTop, PLeft + 180, InjiTop)
        End If

        ' Gate before the first-floor row of the required-strength table, paired with
        ' PrintkakuninChk7.
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk7 <> 57) Then Exit Sub

        InjiTop = InjiTop + 3.5
        W = "１階"
        sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 6 - sz.Width / 2
        ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        ' First-floor values, including the whole-building ones, are printed only when
        ' KonKozoWarimasi is 1. Otherwise the row keeps only its "１階" label, but the closing rules
        ' are still drawn.
        If KonKozoWarimasi = 1 Then


            W = Format(HituyoQD(1, 12), "0.00")
            W = Space(10 - Len(W)) & W
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 24 - sz.Width
            ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)


            W = Format(Val(Sekoreikaju(3)), "0.000")
            W = Space(10 - Len(W)) & W
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 38 - sz.Width
            ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            ' Maximum height, first natural period, ground type, vibration factor, zone factor and
            ' soft-ground factor appear once, in this row.
            W = Format(SaikoTakasa, "0.000")
            W = Space(10 - Len(W)) & W
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 52 - sz.Width
            ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = Format(ItijiSyuki, "0.000")
            W = Space(10 - Len(W)) & W
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 66 - sz.Width
            ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)


            ' The printed ground type is JibanSyurui plus one, so a stored 0 prints as 1.
            W = JibanSyurui + 1
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 75 - sz.Width / 2
            ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = Format(Rttt, "0.00")
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 89 - sz.Width / 2
            ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = Format(JisinTiikiKeisu, "0.00")
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 103 - sz.Width / 2
            ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = Format(JibanBairitu, "0.0")
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 117 - sz.Width / 2
            ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = Format(HituyoQD(1, 13), "0.00")
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 131 - sz.Width / 2
            ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = Format(HituyoQD(1, 14), "0.00")
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 145 - sz.Width / 2
            ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = Format(HituyoQD(1, 15), "0.000")
            W = Space(10 - Len(W)) & W
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 164 - sz.Width
            ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = Format(HituyoQD(1, 16), "0.00")
            W = Space(10 - Len(W)) & W
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 178 - sz.Width
            ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

        End If

        ' The heavy rule closes the table. The outer borders, from InjiWW1, and the thin dividers,
        ' from InjiWW2, must come after all rows because both need the final InjiTop.
        pn.Width = 0.3
        InjiTop = InjiTop + 3.5
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(pn, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(pn, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        pn.Width = 0.1

        ' The dividers sit at 12 mm and then every 14 mm up to 166, matching the column centres
        ' used for the text.
        g.DrawLine(pn, PLeft + 12, InjiWW2, PLeft + 12, InjiTop)
        g.DrawLine(pn, PLeft + 26, InjiWW2, PLeft + 26, InjiTop)
        g.DrawLine(pn, PLeft + 40, InjiWW2, PLeft + 40, InjiTop)
        g.DrawLine(pn, PLeft + 54, InjiWW2, PLeft + 54, InjiTop)
        g.DrawLine(pn, PLeft + 68, InjiWW2, PLeft + 68, InjiTop)
        g.DrawLine(pn, PLeft + 82, InjiWW2, PLeft + 82, InjiTop)
        g.DrawLine(pn, PLeft + 96, InjiWW2, PLeft + 96, InjiTop)
        g.DrawLine(pn, PLeft + 110, InjiWW2, PLeft + 110, InjiTop)
        g.DrawLine(pn, PLeft + 124, InjiWW2, PLeft + 124, InjiTop)
        g.DrawLine(pn, PLeft + 138, InjiWW2, PLeft + 138, InjiTop)
        g.DrawLine(pn, PLeft + 152, InjiWW2, PLeft + 152, InjiTop)
        g.DrawLine(pn, PLeft + 166, InjiWW2, PLeft + 166, InjiTop)


        ' Gate before the note and the second table, paired with PrintkakuninChk5.
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk5 <> 12) Then Exit Sub

        ' The note appears only when Kouzoutai exceeds 1. It is right-aligned against the table's
        ' right edge, 3 mm below the bottom rule. A value above 1 other than 1.25 or 1.5 reprints
        ' whatever W last held.
        If Kouzoutai > 1.0 Then
            If Kouzoutai = 1.5 Then
                W = "※官庁施設耐震安全性 = Ⅰ類　係数 = 1.5 含む"
            End If
            If Kouzoutai = 1.25 Then
                W = "※官庁施設耐震安全性 = Ⅱ類　係数 = 1.25 含む"
            End If
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 180 - sz.Width
            ply = InjiTop + 3 - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)
        End If


        pn.Width = 0.3
        ' A 13 mm gap leaves room for the note before the score table's top rule, saved as its new
        ' InjiWW1.
        InjiTop = InjiTop + 13
        InjiWW1 = InjiTop


        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)


        InjiTop = InjiTop + 3.5

        ' The score-table title is centred at the 90 mm mark.
        W = "上部構造評点"
        sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 90 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        InjiTop = InjiTop + 3.5
        InjiWW2 = InjiTop
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Score-table columns are 20 mm wide, with dividers at 20, 40 … 160 and text centres at
        ' 10, 30 … 170.
        InjiTop = InjiTop + 3.5
        W = "階" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 10 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "方　向" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 30 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "無開口壁耐力" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 50 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        ' TaiShindanKOHO 1 or 3 labels the fourth column as wall strength with openings; any other
        ' value labels it as column strength. The same test later chooses which array fills that
        ' column.
        If TaiShindanKOHO = 1 Or TaiShindanKOHO = 3 Then
            W = "有開口壁耐力" : sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 70 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)
        Else
            W = "柱耐力" : sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 70 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

        End If

        W = "耐力計" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 90 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "剛性率低減" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 110 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "偏心率・床仕" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 130 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "保有耐力" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 150 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "上部構造" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 170 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)


        ' The units line sits 4.5 mm below the label line, 1 mm more than the other header
        ' spacing, before the usual 3.5 mm to the rule.
        InjiTop = InjiTop + 4.5
        W = "Ｑwn (kN)" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 50 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        If TaiShindanKOHO = 1 Or TaiShindanKOHO = 3 Then
            W = "Ｑwo (kN)" : sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 70 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)
        Else
            W = "Ｑc (kN)" : sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 70 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

        End If

        W = "(kN)" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 90 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "Ｆs" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 110 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "低減 Ｆe" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 130 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "edＱu (kN)" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 150 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "評　点" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 170 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        pn.Width = 0.1
        InjiTop = InjiTop + 3.5
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Gate before the upper-floor score rows, paired with PrintkakuninChk8.
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk8 <> 19) Then Exit Sub


        ' Same Kaidate rule as the first table: third floor only when Kaidate is neither 0 nor 1,
        ' and second floor whenever it is not 0.
        If Kaidate = 0 Then

        Else
            If Kaidate = 1 Then

            Else

                InjiTop = InjiTop + 3.5
                W = "３階"
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 10 - sz.Width / 2
                ' The floor label is drawn 3.5 mm lower than the row centre, on the rule between
                ' the X and Y rows, so it reads as one cell spanning both.
                ply = InjiTop + 3.5 - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

                W = "Ｘ方向"
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 30 - sz.Width / 2
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

                If TaiShindanKOHO = 1 Or TaiShindanKOHO = 3 Then

                    ' The solid-wall column is the floor total minus the part shown in the next
                    ' column, truncated (not rounded) to two decimals by Fix. For example, 12.3456
                    ' − 2.1 = 10.2456, ×100 is 1024.56, Fix gives 1024, so 10.24 prints. The part
                    ' column itself is rounded by Format, so the printed parts may not sum exactly
                    ' to the printed total.
                    W = Format(Fix((SumKabeRyoXK(3) - SumZatuKabeRyoXK(3)) * 100) / 100, "0.00")
                    W = Space(10 - Len(W)) & W
                    sz = g.MeasureString(W, insfont, 5000, sf)
                    plx = PLeft + 55 - sz.Width
                    ply = InjiTop - sz.Height / 2
                    g.DrawString(W, insfont, Brushes.Black, plx, ply)

                    W = Format(SumZatuKabeRyoXK(3), "0.00")
                    W = Space(10 - Len(W)) & W
                    sz = g.MeasureString(W, insfont, 5000, sf)
                    plx = PLeft + 75 - sz.Width
                    ply = InjiTop - sz.Height / 2
                    g.DrawString(W, insfont, Brushes.Black, plx, ply)
                Else

                    ' Here the subtracted part is the column strength instead of the opening-wall
                    ' strength, matching the heading chosen above.
                    W = Format(Fix((SumKabeRyoXK(3) - SumHasiraRyoXK(3)) * 100) / 100, "0.00")
                    W = Space(10 - Len(W)) & W
                    sz = g.MeasureString(W, insfont, 5000, sf)
                    plx = PLeft + 55 - sz.Width
                    ply = InjiTop - sz.Height / 2
                    g.DrawString(W, insfont, Brushes.Black, plx, ply)

                    W = Format(SumHasiraRyoXK(3), "0.00")
                    W = Space(10 - Len(W)) & W
                    sz = g.MeasureString(W, insfont, 5000, sf)
                    plx = PLeft + 75 - sz.Width
                    ply = InjiTop - sz.Height / 2
                    g.DrawString(W, insfont, Brushes.Black, plx, ply)
                End If


                ' The total is also truncated to two decimals, like the solid-wall column.
                W = Format(Fix(SumKabeRyoXK(3) * 100) / 100, "0.00")
                W = Space(10 - Len(W)) & W
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 95 - sz.Width
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

                ' The stiffness reduction reads GoseiTeigenX with a fixed second index of 3. The
                ' eccentricity reduction reads FepHensinX per floor. Both are centred and shown to
                ' three decimals.
                W = Format(GoseiTeigenX(3, 3), "0.000")
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 110 - sz.Width / 2
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

                W = Format(FepHensinX(3), "0.000")
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 130 - sz.Width / 2
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)


                ' Held strength is right-aligned at PLeft + 155, 5 mm inside its column's right
                ' divider.
                W = Format(HanteiKabeRyoXK(3), "0.00")
                W = Space(10 - Len(W)) & W
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 155 - sz.Width
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

                ' The score is copied from the text of a label on maincad, not computed here, so
                ' the print shows whatever that label currently displays.
                W = maincad.Label精評3階X点.Text
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 170 - sz.Width / 2
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)
                pn.Width = 0.1

                InjiTop = InjiTop + 3.5
                ' The rule between the X and Y rows starts at 20 mm, leaving the floor-label cell
                ' unbroken across both rows.
                g.DrawLine(pn, PLeft + 20, InjiTop, PLeft + 180, InjiTop)

                ' A gate can stop drawing between a floor's X and Y rows.
                If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk3 <> 47) Then Exit Sub


                InjiTop = InjiTop + 3.5
                W = "Ｙ方向"
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 30 - sz.Width / 2
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

                If TaiShindanKOHO = 1 Or TaiShindanKOHO = 3 Then

                    W = Format(Fix((SumKabeRyoYK(3) - SumZatuKabeRyoYK(3)) * 100) / 100, "0.00")

                    W = Space(10 - Len(W)) & W
                    sz = g.MeasureString(W, insfont, 5000, sf)
                    plx = PLeft + 55 - sz.Width
                    ply = InjiTop - sz.Height / 2
                    g.DrawString(W, insfont, Brushes.Black, plx, ply)

                    W = Format(SumZatuKabeRyoYK(3), "0.00")
                    W = Space(10 - Len(W)) & W
                    sz = g.MeasureString(W, insfont, 5000, sf)
                    plx = PLeft + 75 - sz.Width
                    ply = InjiTop - sz.Height / 2
                    g.DrawString(W, insfont, Brushes.Black, plx, ply)
                Else

                    W = Format(Fix((SumKabeRyoYK(3) - SumHasiraRyoYK(3)) * 100) / 100, "0.00")

                    W = Space(10 - Len(W)) & W
                    sz = g.MeasureString(W, insfont, 5000, sf)
                    plx = PLeft + 55 - sz.Width
                    ply = InjiTop - sz.Height / 2
                    g.DrawString(W, insfont, Brushes.Black, plx, ply)

                    W = Format(SumHasiraRyoYK(3), "0.00")
                    W = Space(10 - Len(W)) & W
                    sz = g.MeasureString(W, insfont, 5000, sf)
                    plx = PLeft + 75 - sz.Width
                    ply = InjiTop - sz.Height / 2
                    g.DrawString(W, insfont, Brushes.Black, plx, ply)
                End If

                W = Format(Fix(SumKabeRyoYK(3) * 100) / 100, "0.00")
                W = Space(10 - Len(W)) & W
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 95 - sz.Width
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

                W = Format(GoseiTeigenY(3, 3), "0.000")
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 110 - sz.Width / 2
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

                W = Format(FepHensinY(3), "0.000")
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 130 - sz.Width / 2
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)


                W = Format(HanteiKabeRyoYK(3), "0.00")
                W = Space(10 - Len(W)) & W
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 155 - sz.Width
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

                W = maincad.Label精評3階Y点.Text
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 170 - sz.Width / 2
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)
                pn.Width = 0.1

                InjiTop = InjiTop + 3.5
                ' A full-width rule after the Y row closes the floor group.
                g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)
            End If

            ' Gate before the second-floor score rows, paired with PrintkakuninChk1.
            If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk1 <> 98) Then Exit Sub


            InjiTop = InjiTop + 3.5
            W = "２階"
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 10 - sz.Width / 2
            ply = InjiTop + 3.5 - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = "Ｘ方向"
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 30 - sz.Width / 2
            ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            If TaiShindanKOHO = 1 Or TaiShindanKOHO = 3 Then

                W = Format(Fix((SumKabeRyoXK(2) - SumZatuKabeRyoXK(2)) * 100) / 100, "0.00")
                W = Space(10 - Len(W)) & W
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 55 - sz.Width
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

                W = Format(SumZatuKabeRyoXK(2), "0.00")
                W = Space(10 - Len(W)) & W
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 75 - sz.Width
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

            Else

                W = Format(Fix((SumKabeRyoXK(2) - SumHasiraRyoXK(2)) * 100) / 100, "0.00")
                W = Space(10 - Len(W)) & W
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 55 - sz.Width
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

                W = Format(SumHasiraRyoXK(2), "0.00")
                W = Space(10 - Len(W)) & W
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 75 - sz.Width
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

            End If

            W = Format(Fix(SumKabeRyoXK(2) * 100) / 100, "0.00")
            W = Space(10 - Len(W)) & W
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 95 - sz.Width
            ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = Format(GoseiTeigenX(2, 3), "0.000")
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 110 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = Format(FepHensinX(2), "0.000")
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 130 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = Format(HanteiKabeRyoXK(2), "0.00")
            W = Space(10 - Len(W)) & W
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 155 - sz.Width : ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = maincad.Label精評2階X点.Text
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 170 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            pn.Width = 0.1
            InjiTop = InjiTop + 3.5
            g.DrawLine(pn, PLeft + 20, InjiTop, PLeft + 180, InjiTop)

            ' Gate between the second floor's X and Y rows, paired with PrintkakuninChk0.
            If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk0 <> 64) Then Exit Sub

            InjiTop = InjiTop + 3.5
            W = "Ｙ方向"
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 30 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            If TaiShindanKOHO = 1 Or TaiShindanKOHO = 3 Then

                W = Format(Fix((SumKabeRyoYK(2) - SumZatuKabeRyoYK(2)) * 100) / 100, "0.00")
                W = Space(10 - Len(W)) & W
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 55 - sz.Width : ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

                W = Format(SumZatuKabeRyoYK(2), "0.00")
                W = Space(10 - Len(W)) & W
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 75 - sz.Width : ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

            Else

                W = Format(Fix((SumKabeRyoYK(2) - SumHasiraRyoYK(2)) * 100) / 100, "0.00")
                W = Space(10 - Len(W)) & W
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 55 - sz.Width : ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

                W = Format(SumHasiraRyoYK(2), "0.00")
                W = Space(10 - Len(W)) & W
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 75 - sz.Width : ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

            End If

            W = Format(Fix(SumKabeRyoYK(2) * 100) / 100, "0.00")
            W = Space(10 - Len(W)) & W
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 95 - sz.Width : ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = Format(GoseiTeigenY(2, 3), "0.000")
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 110 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = Format(FepHensinY(2), "0.000")
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 130 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = Format(HanteiKabeRyoYK(2), "0.00")
            W = Space(10 - Len(W)) & W
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 155 - sz.Width : ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = maincad.Label精評2階Y点.Text
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 170 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)
            pn.Width = 0.1
            InjiTop = InjiTop + 3.5
            g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)
        End If


        ' Gate before the first-floor score rows, paired with PrintkakuninChk9. These rows are
        ' drawn whatever Kaidate holds.
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk9 <> 42) Then Exit Sub


        InjiTop = InjiTop + 3.5
        W = "１階" : sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 10 - sz.Width / 2 : ply = InjiTop + 3.5 - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)

        W = "Ｘ方向"
        sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 30 - sz.Width / 2
        ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)
        ' As in the required-strength table, first-floor values appear only when KonKozoWarimasi
        ' is 1. The direction label and rules are drawn either way.
        If KonKozoWarimasi = 1 Then
            If TaiShindanKOHO = 1 Or TaiShindanKOHO = 3 Then

                W = Format(Fix((SumKabeRyoXK(1) - SumZatuKabeRyoXK(1)) * 100) / 100, "0.00")
                W = Space(10 - Len(W)) & W
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 55 - sz.Width : ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

                W = Format(SumZatuKabeRyoXK(1), "0.00")
                W = Space(10 - Len(W)) & W
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 75 - sz.Width : ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

            Else

                W = Format(Fix((SumKabeRyoXK(1) - SumHasiraRyoXK(1)) * 100) / 100, "0.00")
                W = Space(10 - Len(W)) & W
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 55 - sz.Width : ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

                W = Format(SumHasiraRyoXK(1), "0.00")
                W = Space(10 - Len(W)) & W
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 75 - sz.Width : ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

            End If

            W = Format(Fix(SumKabeRyoXK(1) * 100) / 100, "0.00")
            W = Space(10 - Len(W)) & W
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 95 - sz.Width : ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = Format(GoseiTeigenX(1, 3), "0.000")
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 110 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = Format(FepHensinX(1), "0.000")
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 130 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = Format(HanteiKabeRyoXK(1), "0.00")
            W = Space(10 - Len(W)) & W
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 155 - sz.Width : ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = maincad.Label精評1階X点.Text
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 170 - sz.Width / 2 : ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)
        End If
        ' This partial rule is drawn even when the values above were skipped, keeping the grid
        ' intact.
        pn.Width = 0.1
        InjiTop = InjiTop + 3.5
        g.DrawLine(pn, PLeft + 20, InjiTop, PLeft + 180, InjiTop)

        ' Gate between the first floor's X and Y rows, paired with PrintkakuninChk2.
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk2 <> 35) Then Exit Sub

        InjiTop = InjiTop + 3.5
        W = "Ｙ方向"
        sz = g.MeasureString(W, insfont, 5000, sf)
        plx = PLeft + 30 - sz.Width / 2
        ply = InjiTop - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Black, plx, ply)
        If KonKozoWarimasi = 1 Then
            If TaiShindanKOHO = 1 Or TaiShindanKOHO = 3 Then

                W = Format(Fix((SumKabeRyoYK(1) - SumZatuKabeRyoYK(1)) * 100) / 100, "0.00")
                W = Space(10 - Len(W)) & W
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 55 - sz.Width
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

                W = Format(SumZatuKabeRyoYK(1), "0.00")
                W = Space(10 - Len(W)) & W
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 75 - sz.Width
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

            Else

                W = Format(Fix((SumKabeRyoYK(1) - SumHasiraRyoYK(1)) * 100) / 100, "0.00")
                W = Space(10 - Len(W)) & W
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 55 - sz.Width
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

                W = Format(SumHasiraRyoYK(1), "0.00")
                W = Space(10 - Len(W)) & W
                sz = g.MeasureString(W, insfont, 5000, sf)
                plx = PLeft + 75 - sz.Width
                ply = InjiTop - sz.Height / 2
                g.DrawString(W, insfont, Brushes.Black, plx, ply)

            End If

            W = Format(Fix(SumKabeRyoYK(1) * 100) / 100, "0.00")
            W = Space(10 - Len(W)) & W
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 95 - sz.Width
            ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = Format(GoseiTeigenY(1, 3), "0.000")
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 110 - sz.Width / 2
            ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = Format(FepHensinY(1), "0.000")
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 130 - sz.Width / 2
            ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = Format(HanteiKabeRyoYK(1), "0.00")
            W = Space(10 - Len(W)) & W
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 155 - sz.Width
            ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)

            W = maincad.Label精評1階Y点.Text
            sz = g.MeasureString(W, insfont, 5000, sf)
            plx = PLeft + 170 - sz.Width / 2
            ply = InjiTop - sz.Height / 2
            g.DrawString(W, insfont, Brushes.Black, plx, ply)
        End If
        ' The heavy closing rule, then the outer borders back up to the table top InjiWW1.
        pn.Width = 0.3
        InjiTop = InjiTop + 3.5
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(pn, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(pn, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        pn.Width = 0.1

        ' The thin dividers run from InjiWW2 at the 20 mm spacing that matches the score-table
        ' text centres.
        g.DrawLine(pn, PLeft + 20, InjiWW2, PLeft + 20, InjiTop)
        g.DrawLine(pn, PLeft + 40, InjiWW2, PLeft + 40, InjiTop)
        g.DrawLine(pn, PLeft + 60, InjiWW2, PLeft + 60, InjiTop)
        g.DrawLine(pn, PLeft + 80, InjiWW2, PLeft + 80, InjiTop)
        g.DrawLine(pn, PLeft + 100, InjiWW2, PLeft + 100, InjiTop)
        g.DrawLine(pn, PLeft + 120, InjiWW2, PLeft + 120, InjiTop)
        g.DrawLine(pn, PLeft + 140, InjiWW2, PLeft + 140, InjiTop)
        g.DrawLine(pn, PLeft + 160, InjiWW2, PLeft + 160, InjiTop)

        ' Normal completion releases the drawing objects. The gate exits above return before
        ' reaching this point.
        pn.Dispose() : nb.Dispose() : sf.Dispose() : insfont.Dispose()
        Exit Sub
' Error path. Errors raised in the checking block occur before PageUnit is set to millimetres, so
' the mark is then placed in whatever units the Graphics already used.
Err_insatu:
        insfont.Dispose()
        ' The handler uses a hard-coded 72 pt bold font rather than InsatuFont. The old font is
        ' disposed first so only the replacement remains.
        timefont = 72 : insfont = New Font("ＭＳ ゴシック", timefont, FontStyle.Bold)
        W = "Print Error"
        sz = g.MeasureString(W, insfont, 5000, sf)
        ' The mark is centred at x = 105 from the page origin, ignoring PLeft, and 140 below PTop.
        ' It is drawn in silver so it reads as a watermark over any part already drawn.
        plx = 105 - sz.Width / 2
        ply = PTop + 140 - sz.Height / 2
        g.DrawString(W, insfont, Brushes.Silver, plx, ply)
        pn.Dispose() : nb.Dispose() : sf.Dispose() : insfont.Dispose()

    End Sub

End Class
