Imports Microsoft.Win32

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the column-joint check table onto g. Each row has a label cell followed by one cell
    ''' per column, and the vertical grid is drawn last, after the table height is known. Position,
    ''' scale and font all come from shared fields, so those fields must be set before this method
    ''' is called.
    ''' </summary>
    Private Sub 軸組接合計算印刷１(ByVal g As System.Drawing.Graphics)
        ' Black pen used for every horizontal rule and vertical separator below. Its width is set
        ' once before the first line is drawn, and it is disposed at the end together with the
        ' font, brush and string format.
        Dim pen4 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))

        ' Loop counter shared by every column loop and by the vertical-separator loops, so each
        ' loop resets it from its own start value.
        Dim i As Integer
        Dim ps() As Single
        ' Font size in points. It starts at 9 and is recomputed from HyoBairitu once the column
        ' count has chosen the scale.
        Dim size As Single
        ' Black brush used for nearly all text. Only the two snow-load row titles use the stock
        ' black brush instead.
        Dim myBrush As New System.Drawing.SolidBrush(Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))

        size = 9
        ' This first font is a placeholder. It is disposed and replaced once the scale is known,
        ' and nothing is measured or drawn with it before then.
        Dim myFont As New Font(InsatuFont, size, FontStyle.Regular)
        Dim PX, PY As Single
        ' The same default StringFormat is passed to every MeasureString call, so all widths and
        ' heights used for centring and right alignment are measured under the same settings.
        Dim sf As System.Drawing.StringFormat = New System.Drawing.StringFormat()
        ' Only ps(1) to ps(4) are used, as x1, y1, x2, y2 for every DrawLine call. ps(0) is left
        ' unused.
        ReDim ps(4)

        ' Scratch copy of column 15 for the current column. It is read before any cell text is
        ' built.
        Dim C2V As String = ""

        ' Process variable for the scans of running processes in the work-file branch.
        Dim insVari As System.Diagnostics.Process
        ' Receives each registry setting in turn while the two four-part strings are assembled.
        Dim tempstr As String

        ' The verification block runs only while PTypeChk differs from vbOK. Every failing path
        ' below sets PTypeChk to vbOK, and the form is then closed.
        If PTypeChk = Constants.vbOK Then
        Else
            '旧パスワード確認
            '環境ファイル
            If Not (Dir(Application.StartupPath & "\Ta5HspCk2.exe", vbNormal) = "") Or
               Not (Dir(Application.StartupPath & "\Ta5HspCk1.exe", vbNormal) = "") Then

                ' When the work file is missing, the check counts as failed.
                If Dir(TempPath & "Ta5work.DAT", vbNormal) <> "" Then
                    ' FreeFile returns the next unused file number. The number is stored in the
                    ' shared fileNO field and released again by FileClose after the three reads.
                    fileNO = FreeFile()
                    Dim flg As String
                    ' Receives the date read from the third line of the work file.
                    Dim av2 As DateTime

                    ' The work file must hold three lines in this order: the diagnosis-type flag,
                    ' the USB ID and a date. CDate throws if the third line is not a date.
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    ' The first line is compared below against the two diagnosis names as exact
                    ' strings, so any other text, including added spaces, ends in failure.
                    flg = LineInput(fileNO)
                    ' The second line goes into the shared USBID field rather than into a local.
                    USBID = LineInput(fileNO)
                    av2 = CDate(LineInput(fileNO))
                    ' The file is closed before the process scan, because the scan only needs the
                    ' flag and the date.
                    FileClose(fileNO)

                    ' The flag selects which checker process must be running. A flag matching
                    ' neither type counts as failed.
                    If flg = "一般耐震診断" Then
                        ' GetProcesses lists the running processes, and ProcessName carries no
                        ' ".exe" extension, so the bare executable name is compared. The scan
                        ' stops at the first match.
                        For Each insVari In Process.GetProcesses()
                            If insVari.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff by day counts calendar-day boundaries, so a result
                                ' below 1 means the work-file date falls on the same day as
                                ' Datechk.
                                If Math.Abs(DateDiff(DateInterval.Day, Datechk, av2)) < 1 Then
                                    ' Any value other than vbOK keeps the form open. This value
                                    ' marks a passed general diagnosis.
                                    PTypeChk = 859746220
                                Else
                                    ' A matching checker process whose work-file date falls on a
                                    ' different day from Datechk also counts as failed.
                                    PTypeChk = Constants.vbOK
                                End If
                                ' The jump skips the fallback just below, which marks failure when
                                ' no matching process was found.
                                GoTo ChkEnd1
                            End If
                        Next

                        ' Reached only when the loop ends without finding the general-diagnosis
                        ' checker process.
                        PTypeChk = Constants.vbOK
ChkEnd1:
                    ElseIf flg = "精密耐震診断" Then
                        ' Same steps as the general case, but the precise flag requires the second
                        ' checker process and records its own pass value.
                        For Each insVari In Process.GetProcesses()
                            If insVari.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff(DateInterval.Day, Datechk, av2)) < 1 Then
                                    ' This value marks a passed precise diagnosis.
                                    PTypeChk = 859746225
                                Else
                                    ' A running checker with a work-file date on another day fails
                                    ' the precise check as well.
                                    PTypeChk = Constants.vbOK
                                End If
                                GoTo ChkEnd2
                            End If
                        Next

                        ' Reached only when no process named after the precise checker is running.
                        PTypeChk = Constants.vbOK
ChkEnd2:
                    Else
                        PTypeChk = Constants.vbOK
                    End If

                Else

                    PTypeChk = Constants.vbOK

                End If
            Else

                ' The stored value is Base64 of UTF-8 text and is decoded before use. An empty
                ' value closes the form.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                ' An empty setting asks the form to close. Close does not leave this method, so
                ' the decoding below still runs in this call.
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim decbuf() As Byte

                ' FromBase64String throws a FormatException for text that is not valid Base64. The
                ' decoded bytes are then read as UTF-8.
                decbuf = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(decbuf)

                ' The second stored value is optional. It is decoded only when present and is
                ' otherwise left empty.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    ' The second value goes through the same Base64 and UTF-8 decoding as the
                    ' first.
                    decbuf = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(decbuf)

                End If

                ''環境ファイル
                Time_PASSWORD(0) = ""
                ' GetSetting reads from the per-user Visual Basic program-settings area of the
                ' registry and returns the given default when the key is absent. Building starts
                ' from the value cleared just above, so a repeated call does not append to an
                ' earlier result.
                tempstr = GetSetting("MineLix", "Settei", "Ktsc01", "")

                ' Each of the four settings contributes a piece only if it is exactly 4 characters
                ' long. That piece is TegWbb characters starting at position TegWbb. A setting of
                ' any other length adds nothing.
                If Len(tempstr) = 4 Then
                    ' Mid throws when TegWbb is zero or negative. It returns a shorter or empty
                    ' piece when the requested range runs past the four characters.
                    Time_PASSWORD(0) = Mid(tempstr, TegWbb, TegWbb)
                End If

                ' Pieces are appended in key order, Ktsc01 through Ktsc04, so the result depends
                ' on that order as well as on each value.
                tempstr = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(tempstr) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(tempstr, TegWbb, TegWbb)
                End If
                tempstr = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(tempstr) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(tempstr, TegWbb, TegWbb)
                End If
                tempstr = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(tempstr) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(tempstr, TegWbb, TegWbb)
                End If

                ' Cleared first, so a missing key or missing values leave it empty rather than
                ' holding text from an earlier call.
                Time_PASSWORD(3) = ""
                ' Registry.CurrentUser is the HKEY_CURRENT_USER root. The subkey path in abkTaPw
                ' is opened under it with read-only access.
                Dim C2 As RegistryKey = Registry.CurrentUser
                Dim C3 As RegistryKey

                ' OpenSubKey returns Nothing when the key is absent, and Time_PASSWORD(3) then
                ' stays empty. A missing value also yields Nothing, whose length is 0, so it is
                ' skipped.
                C3 = C2.OpenSubKey(abkTaPw)
                If C3 Is Nothing Then
                Else
                    ' GetValue returns an Object, which is converted to String on assignment. The
                    ' same length-four rule and key-order appending apply as for the four settings
                    ' above.
                    tempstr = C3.GetValue("ProNo01")
                    If Len(tempstr) = 4 Then
                        Time_PASSWORD(3) = Mid(tempstr, TegWbb, TegWbb)
                    End If

                    ' ProNo02 to ProNo04 add their pieces in turn, so a value of the wrong length
                    ' leaves a gap without shifting the later pieces' order.
                    tempstr = C3.GetValue("ProNo02")
                    If Len(tempstr) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(tempstr, TegWbb, TegWbb)
                    End If
                    tempstr = C3.GetValue("ProNo03")
                    If Len(tempstr) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(tempstr, TegWbb, TegWbb)
                    End If
                    tempstr = C3.GetValue("ProNo04")
                    If Len(tempstr) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(tempstr, TegWbb, TegWbb)
                    End If
                End If


                ' PTypeChk is preset to failure, so only PasswordCHK10 can change the outcome. If
                ' PASSWORD1 is empty, the check stays failed.
                PTypeChk = Constants.vbOK

                If PASSWORD1 <> "" Then

                    PasswordCHK10()

                End If
            End If
            ' Both branches end here. A result still equal to vbOK asks the form to close, but the
            ' method goes on and still draws the table onto g in this call.
            If PTypeChk = Constants.vbOK Then
                Me.Close()
            End If
        End If

        ' Every grid line in the table is drawn with this thin pen.
        pen4.Width = 0.1

        ' SmollPrint = 1 prints a half-size table. SyuturyokuHoko then picks the upper slot (top
        ' 22) or the lower slot (top 157) of the page. The printer's hard offset is subtracted
        ' from the margin up to 5 units. For example, PrOffsetX = 3 gives PLeft = 57, while any
        ' offset above 5 gives the fixed value 55.
        If SmollPrint = 1 Then
            ' SyuturyokuHoko = 1 selects the upper slot. Any other value selects the lower slot,
            ' which is 135 units further down.
            If SyuturyokuHoko = 1 Then
                If PrOffsetX <= 5 Then
                    ' PLeft is a shared field, so the value set here also positions every later
                    ' row, the vertical grid and the legend.
                    PLeft = 60 - PrOffsetX
                Else
                    PLeft = 55
                End If
                If PrOffsetY <= 5 Then
                    ' Example: PrOffsetY = 4 gives PTop = 18. An offset of 6 gives the fixed 17,
                    ' the same as an offset of exactly 5, so the margin has no jump at the
                    ' threshold.
                    PTop = 22 - PrOffsetY
                Else
                    PTop = 17
                End If
            Else
                If PrOffsetX <= 5 Then
                    PLeft = 60 - PrOffsetX
                Else
                    PLeft = 55
                End If
                If PrOffsetY <= 5 Then
                    ' Lower slot: PrOffsetY = 0 gives 157, and an offset of 5 or more gives 152.
                    PTop = 157 - PrOffsetY
                Else
                    PTop = 152
                End If
            End If
        Else
            ' At full size the same offset rule applies to base margins of 20 and 15. For example,
            ' PrOffsetY = 2 gives PTop = 13.
            If PrOffsetX <= 5 Then
                ' As in small print, the fixed values equal the result for an offset of exactly 5,
                ' so PLeft never drops below 15 and PTop never below 10.
                PLeft = 20 - PrOffsetX
            Else
                PLeft = 15
            End If
            If PrOffsetY <= 5 Then
                PTop = 15 - PrOffsetY
            Else
                PTop = 10
            End If
        End If
        ' InjiTop is the running vertical cursor. Every row below advances it, and it starts below
        ' the space reserved above the table.
        If SmollPrint = 1 Then
            ' Example: the upper small slot with PTop = 22 puts the title row at 75, while full
            ' size with PTop = 13 puts it at 123.
            InjiTop = PTop + 53
        Else
            'Ｖ
            InjiTop = PTop + 110
        End If

        ' In small print, up to 10 columns fit the half width of 87.5: 12.5 + 7.5 × 10 = 87.5.
        ' With more than 10 columns the table moves to the full-width left margin and always uses
        ' 25 slots at scale 0.875: (12.5 + 7.5 × 25) × 0.875 = 175.
        If SmollPrint = 1 Then
            If KenkokuSetugoCount < 11 Then
                ' TateLine is the number of slot separators drawn by the grid loops at the end. It
                ' does not depend on how many columns actually hold data.
                TateLine = 10
                HyoBairitu = 1
            Else
                ' This uses the same offset rule as the full-size margin, so a wide small-print
                ' table starts at the full-page left edge instead of the half-page one.
                If PrOffsetX <= 5 Then
                    PLeft = 20 - PrOffsetX
                Else
                    PLeft = 15
                End If
                TateLine = 25
                HyoBairitu = 0.875
            End If
            ' Small print halves the 9-point font together with the cell widths. For example,
            ' scale 1 gives 4.5 points.
            size = CSng(9 * HyoBairitu / 2)
            ' The old font is disposed before it is replaced, so only the font created here is
            ' left to dispose at the end.
            myFont.Dispose()
            myFont = New Font(InsatuFont, size, FontStyle.Regular)
        Else

            ' At full size the table is kept 175 wide. That width is a 25-wide label cell plus one
            ' 15-wide cell per column, times HyoBairitu.
            If KenkokuSetugoCount < 11 Then
                ' Up to 10 columns need no shrinking, because 25 + 15 × 10 = 175 at scale 1.
                TateLine = 10
                HyoBairitu = 1
            ElseIf KenkokuSetugoCount < 26 Then
                TateLine = KenkokuSetugoCount
                ' Example: 15 columns gives 175 / (25 + 225) = 0.7, so the font becomes 6.3
                ' points. At 11 columns the scale is 175 / 190 ≈ 0.92.
                HyoBairitu = 175 / (25 + 15 * KenkokuSetugoCount)
            ElseIf KenkokuSetugoCount >= 26 Then
                ' From 26 columns on, the table shows 25 slots: 175 / (25 + 15 × 25) = 0.4375.
                TateLine = 25
                HyoBairitu = 0.4375
            End If

            ' Both wide layouts end up at the same type size: 9 × 0.4375 = 3.9375 points here, and
            ' 9 × 0.875 / 2 = 3.9375 in small print.
            size = 9 * HyoBairitu
            myFont.Dispose()
            myFont = New Font(InsatuFont, size, FontStyle.Regular)
        End If
        ' The title follows the same conditions that later choose KenkokuSetugo1 over
        ' KenkokuSetugo2 for the column data.
        If (JikuHyoji = 1) And (XWidth2(0) = XWidth2(1)) And (HariXWidth2 = 0) Then
            ' W is a shared string reused for every piece of text drawn in this method, and each
            ' assignment replaces the previous content.
            W = "１階柱軸力"
        ElseIf (JikuHyoji = 2) And (YWidth2(0) = YWidth2(1)) And (HariYWidth2 = 0) Then
            W = "１階柱軸力"
        ElseIf (JikuHyoji = 3) And ((NanameSinData(NTori, 0) = 3) And (XWidth2(0) = XWidth2(1)) Or (NanameSinData(NTori, 0) = 4) And (YWidth2(0) = YWidth2(1))) Then
            W = "１階柱軸力"
        Else
            ' Every other combination, including JikuHyoji values outside 1 to 3, gets the second
            ' title.
            W = "２階柱軸力"
        End If

        ' Text is drawn from its top-left corner, so half the measured height is subtracted to
        ' centre it vertically on InjiTop.
        Dim stringSize2 As SizeF = g.MeasureString(W, myFont, 3000, sf)
        If SmollPrint = 1 Then
            ' Label text starts 3h from the left edge at full size and 1.5h in small print, and
            ' each row label below uses the same offset.
            PX = PLeft + (3 * HyoBairitu / 2)
        Else
            PX = PLeft + (3 * HyoBairitu)
        End If
        PY = InjiTop - stringSize2.Height / 2

        g.DrawString(W, myFont, myBrush, PX, PY)

        If SmollPrint = 1 Then
            ' The top rule sits 2 units (small) or 4 units (full) below the title centre. This
            ' leaves room for the title and for the corner-column marks drawn above the rule.
            InjiTop += 2
        Else
            InjiTop += 4
        End If

        ' InjiWW1 keeps the y of the table's top rule, where all vertical grid lines start.
        InjiWW1 = InjiTop

        ' In small print with up to 10 columns, horizontal rules end at half width (87.5). In
        ' every other case they span the full 175.
        If (SmollPrint = 1) And (KenkokuSetugoCount > 10) Then
            ' 線をひく
            ps(1) = PLeft
            ' Small print with more than 10 columns draws the rule across the full 175, matching
            ' the full-width margin chosen for that case.
            ps(2) = InjiTop
            ps(3) = PLeft + 175
            ps(4) = InjiTop

            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))

        ElseIf (SmollPrint = 1) And (KenkokuSetugoCount <= 10) Then
            ' 線をひく
            ps(1) = PLeft
            ps(2) = InjiTop
            ' Half-width rule for the upper or lower half-page table.
            ps(3) = PLeft + (175 / 2)
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))

        Else
            ' 線をひく
            ps(1) = PLeft
            ps(2) = InjiTop
            ps(3) = PLeft + 175
            ps(4) = InjiTop

            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))
        End If

        If SmollPrint = 1 Then
            ' The cursor steps from a rule to the centre of the next row: 1.5 in small print and 3
            ' at full size. Together with the step to the following rule, this gives rows 2.5 or 6
            ' units tall.
            InjiTop = InjiTop + 1.5
        Else
            InjiTop += 3
        End If

        ' Label of the first row, whose cells hold the axis names of the printed columns.
        W = "柱の位置"

        ' PPPX and PPPY hold the text position for most rows. PX and PY are used for the title,
        ' the snow-load rows and the legend.
        Dim PPPY, PPPX As Single
        Dim stringSize3 As SizeF = g.MeasureString(W, myFont, 3000, sf)

        If SmollPrint = 1 Then
            PPPX = PLeft + (3 * HyoBairitu / 2)
        Else
            PPPX = PLeft + (3 * HyoBairitu)
        End If
        PPPY = InjiTop - stringSize3.Height / 2

        g.DrawString(W, myFont, myBrush, PPPX, PPPY)


        Dim C8 As Integer

        ' Column i is printed in slot i − PrintSetugoKaisi, so the first column after the offset
        ' always lands in slot 1.
        If (KenkokuSetugoCount <> 0) Then

            ' C8 starts at 0, so no corner mark can be drawn until a branch below has chosen a
            ' data array.
            C8 = 0

            ' C8 records which data array supplied the column, so the corner-column mark below
            ' reads the same array.
            For i = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                ' The first two branches read KenkokuSetugo1 and the last two read KenkokuSetugo2.
                ' Branch order matters: the first-array conditions must be tested first, because
                ' the later conditions would also match them.
                If ((JikuHyoji = 1) And (HariXWidth2 = 0) Or (JikuHyoji = 3) And (NanameSinData(NTori, 0) = 3)) And (XWidth2(0) = XWidth2(1)) Then
                    C2V = KenkokuSetugo1(i, 15)

                    ' Column 15 must hold "有" for a column to be printed in any row. The position
                    ' row additionally skips columns whose axis number in column 0 is zero.
                    If C2V <> "有" Then
                        GoTo Next_i57_1
                    End If
                    If KenkokuSetugo1(i, 0) = 0 Then
                        GoTo Next_i57_1
                    End If
                    ' When the custom axis-name menu item is checked, column 20 supplies the name,
                    ' and "0" means no name. The default item forces the "X" prefix. Otherwise
                    ' XJikumei chooses: 0 uses the "X" prefix, 3 uses the bare number, and any
                    ' other value converts the name through JikumeiHenko.
                    If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                        ' A stored name of "0" gives an empty W. The empty string is still
                        ' measured and drawn, so the cell stays blank.
                        If KenkokuSetugo1(i, 20) = "0" Then
                            W = ""
                        Else
                            W = KenkokuSetugo1(i, 20)
                        End If
                    ElseIf maincad.デフォルトToolStripMenuItem.Checked = True Then
                        ' The axis number is joined as text, so for example 3 gives "X3".
                        W = "X" & KenkokuSetugo1(i, 0)
                    Else
                        If XJikumei = 0 Then
                            W = "X" & KenkokuSetugo1(i, 0)
                        ElseIf XJikumei = 3 Then
                            W = KenkokuSetugo1(i, 0)
                        Else
                            ' JikumeiHoko and JikumeiSuji must be set before JikumeiHenko is
                            ' called, and its result is read from JikuNameHen.
                            JikumeiHoko = 1
                            ' The X branches pass 1 in JikumeiHoko and the Y branches pass 2, each
                            ' together with the column's axis number.
                            JikumeiSuji = KenkokuSetugo1(i, 0)
                            JikumeiHenko()
                            W = JikuNameHen

                        End If
                    End If

                    ' C8 = 1 makes the corner-mark test below read KenkokuSetugo1.
                    C8 = 1
                ElseIf ((JikuHyoji = 2) And (HariYWidth2 = 0) Or (JikuHyoji = 3) And (NanameSinData(NTori, 0) = 4)) And (YWidth2(0) = YWidth2(1)) Then
                    C2V = KenkokuSetugo1(i, 15)
                    If C2V <> "有" Then
                        GoTo Next_i57_1
                    End If
                    If KenkokuSetugo1(i, 0) = 0 Then
                        GoTo Next_i57_1
                    End If
                    If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                        If KenkokuSetugo1(i, 20) = "0" Then
                            W = ""
                        Else
                            W = KenkokuSetugo1(i, 20)
                        End If
                    ElseIf maincad.デフォルトToolStripMenuItem.Checked = True Then
                        W = "Y" & KenkokuSetugo1(i, 0)
                    Else
                        If YJikumei = 0 Then
                            W = "Y" & KenkokuSetugo1(i, 0)
                        ElseIf YJikumei = 3 Then
                            W = KenkokuSetugo1(i, 0)
                        Else
                            JikumeiHoko = 2
                            JikumeiSuji = KenkokuSetugo1(i, 0)
                            JikumeiHenko()
                            W = JikuNameHen

                        End If
                    End If

                    C8 = 1
                ElseIf (JikuHyoji = 1) Or (JikuHyoji = 3) And (NanameSinData(NTori, 0) = 3) Then
                    C2V = KenkokuSetugo2(i, 15)
                    If C2V <> "有" Then
                        GoTo Next_i57_1
                    End If
                    If KenkokuSetugo2(i, 0) = 0 Then
                        GoTo Next_i57_1
                    End If
                    If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                        If KenkokuSetugo2(i, 20) = "0" Then
                            W = ""
                        Else
                            W = KenkokuSetugo2(i, 20)
                        End If
                    ElseIf maincad.デフォルトToolStripMenuItem.Checked = True Then
                        W = "X" & KenkokuSetugo2(i, 0)
                    Else
                        If XJikumei = 0 Then
                            W = "X" & KenkokuSetugo2(i, 0)
                        ElseIf XJikumei = 3 Then
                            W = KenkokuSetugo2(i, 0)
                        Else
                            JikumeiHoko = 1
                            JikumeiSuji = KenkokuSetugo2(i, 0)
                            JikumeiHenko()
                            W = JikuNameHen

                        End If
                    End If

                    ' C8 = 2 makes the corner-mark test read KenkokuSetugo2.
                    C8 = 2
                ElseIf (JikuHyoji = 2) Or (JikuHyoji = 3) And (NanameSinData(NTori, 0) = 4) Then
                    C2V = KenkokuSetugo2(i, 15)
                    If C2V <> "有" Then
                        GoTo Next_i57_1
                    End If
                    If KenkokuSetugo2(i, 0) = 0 Then
                        GoTo Next_i57_1
                    End If
                    If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                        If KenkokuSetugo2(i, 20) = "0" Then
                            W = ""
                        Else
                            W = KenkokuSetugo2(i, 20)
                        End If
                    ElseIf maincad.デフォルトToolStripMenuItem.Checked = True Then
                        W = "Y" & KenkokuSetugo2(i, 0)
                    Else
                        If YJikumei = 0 Then
                            W = "Y" & KenkokuSetugo2(i, 0)
                        ElseIf YJikumei = 3 Then
                            W = KenkokuSetugo2(i, 0)
                        Else
                            JikumeiHoko = 2
                            JikumeiSuji = KenkokuSetugo2(i, 0)
                            JikumeiHenko()
                            W = JikuNameHen

                        End If
                    End If

                    C8 = 2
                End If

                ' The name is measured after it is chosen, because its width is needed to centre
                ' it in its slot.
                stringSize3 = g.MeasureString(W, myFont, 3000, sf)

                If SmollPrint = 1 Then
                    ' This centres the name in its slot. In full size, slot k spans 25h + 15h(k −
                    ' 1) to 25h + 15hk, and the formula places the centre at 25h + 15h(k − 0.5).
                    ' Example with h = 1 and k = 1: the centre sits 32.5 right of PLeft. Small
                    ' print uses half of every width.
                    PPPX = PLeft + (12.5 * HyoBairitu) + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) / 2 - ((stringSize3.Width + (15 * HyoBairitu) / 2) / 2)
                Else
                    ' Full-size example with h = 0.7, k = 1 and text width w: PLeft + 17.5 + 10.5
                    ' − (w + 10.5) / 2 = PLeft + 22.75 − w / 2, which centres the text in the slot
                    ' from 17.5 to 28.
                    PPPX = PLeft + (25 * HyoBairitu) + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) - ((stringSize3.Width + (15 * HyoBairitu)) / 2)
                End If
                PPPY = InjiTop - stringSize3.Height / 2

                g.DrawString(W, myFont, myBrush, PPPX, PPPY)

                '⑧外柱内面、及び出隅外柱外面･内面　（　H17　）
                If C8 = 1 Then       '出隅外柱外面･内面　（　H17　）
                    ' Column 8 holds the B value, so the mark appears only when B is stored as
                    ' exactly 0.8. The test is an exact equality.
                    If KenkokuSetugo1(i, 8) = 0.8 Then
                        W = "出隅柱"
                        stringSize3 = g.MeasureString(W, myFont, 3000, sf)
                        If SmollPrint = 1 Then
                            PPPX = PLeft + (12.5 * HyoBairitu) + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) / 2 - ((stringSize3.Width + (15 * HyoBairitu) / 2) / 2)
                            ' The mark is raised 3 units (small) or 6 units (full) above the name,
                            ' which puts it above the top rule. At full size the title centre is
                            ' T, the rule is at T + 4 and the names are at T + 7, so the mark sits
                            ' at T + 1.
                            PPPY = InjiTop - 3.0 - stringSize3.Height / 2
                        Else
                            PPPX = PLeft + (25 * HyoBairitu) + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) - ((stringSize3.Width + (15 * HyoBairitu)) / 2)
                            PPPY = InjiTop - 6 - stringSize3.Height / 2
                        End If

                        g.DrawString(W, myFont, myBrush, PPPX, PPPY)
                    End If

                ElseIf C8 = 2 Then
                    ' Same mark for the second array. Its x formula matches the name centring, so
                    ' the mark sits over the same slot as the name.
                    If KenkokuSetugo2(i, 8) = 0.8 Then
                        W = "出隅柱"
                        stringSize3 = g.MeasureString(W, myFont, 3000, sf)
                        If SmollPrint = 1 Then
                            PPPX = PLeft + (12.5 * HyoBairitu) + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) / 2 - ((stringSize3.Width + (15 * HyoBairitu) / 2) / 2)
                            PPPY = InjiTop - 3.0 - stringSize3.Height / 2
                        Else
                            PPPX = PLeft + (25 * HyoBairitu) + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) - ((stringSize3.Width + (15 * HyoBairitu)) / 2)
                            PPPY = InjiTop - 6 - stringSize3.Height / 2
                        End If

                        g.DrawString(W, myFont, myBrush, PPPX, PPPY)
                    End If
                End If
Next_i57_1:
            Next
        End If

        ' The rule under each row is lowered by the same amount the cursor advanced after the row
        ' title, so text sits between two rules.
        If (SmollPrint = 1) And (KenkokuSetugoCount > 10) Then
            ' The rule under a row is 1 unit below its centre in small print and 3 units at full
            ' size.
            InjiTop += 1
            '線をひく

            ps(1) = PLeft
            ps(2) = InjiTop
            ps(3) = PLeft + 175
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))

        ElseIf (SmollPrint = 1) And (KenkokuSetugoCount <= 10) Then
            InjiTop += 1
            '線をひく
            ps(1) = PLeft
            ps(2) = InjiTop
            ps(3) = PLeft + (175 / 2)
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))

        Else
            InjiTop += 3
            '線をひく
            ps(1) = PLeft
            ps(2) = InjiTop
            ps(3) = PLeft + 175
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))
        End If

        If SmollPrint = 1 Then
            InjiTop = InjiTop + 1.5
        Else
            InjiTop += 3
        End If

        ' A/B/L/N labels carry suffix 1 only for the X and Y cases without diagonal display. Every
        ' other case gets suffix 2.
        If (JikuHyoji = 1 And XWidth2(0) = XWidth2(1) And HariXWidth2 = 0) Then
            ' With JikuHyoji = 3 the label reads "A2", even when the values below come from
            ' KenkokuSetugo1.
            W = "A1"
        ElseIf (JikuHyoji = 2 And YWidth2(0) = YWidth2(1) And HariYWidth2 = 0) Then
            W = "A1"
        Else
            W = "A2"
        End If

        stringSize3 = g.MeasureString(W, myFont, 3000, sf)
        If SmollPrint = 1 Then
            PPPX = PLeft + (3 * HyoBairitu / 2)
        Else
            PPPX = PLeft + (3 * HyoBairitu)
        End If
        PPPY = InjiTop - stringSize3.Height / 2

        ' Each row label is drawn before its cells, at the same vertical centre InjiTop that the
        ' cells use.
        g.DrawString(W, myFont, myBrush, PPPX, PPPY)


        If KenkokuSetugoCount <> 0 Then
            For i = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                ' Together, the first four branches select KenkokuSetugo1 under the same
                ' conditions as the title. Only the fifth reads KenkokuSetugo2.
                If (JikuHyoji = 1) And (XWidth2(0) = XWidth2(1)) And (HariXWidth2 = 0) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i139_5
                    End If

                    ' Column 6 of the data array holds the A value. The rows that follow read α
                    ' from column 7, B from 8, L from 9 and N from 10, each with two decimals.
                    W = Format(KenkokuSetugo1(i, 6), "0.00")
                ElseIf (JikuHyoji = 2) And (YWidth2(0) = YWidth2(1)) And (HariYWidth2 = 0) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i139_5
                    End If

                    W = Format(KenkokuSetugo1(i, 6), "0.00")

                ElseIf (JikuHyoji = 3) And (NanameSinData(NTori, 0) = 3) And (XWidth2(0) = XWidth2(1)) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i139_5
                    End If

                    W = Format(KenkokuSetugo1(i, 6), "0.00")

                ElseIf (JikuHyoji = 3) And (NanameSinData(NTori, 0) = 4) And (YWidth2(0) = YWidth2(1)) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i139_5
                    End If

                    W = Format(KenkokuSetugo1(i, 6), "0.00")
                Else
                    ' The fifth branch reads the A value from KenkokuSetugo2, which has the same
                    ' column layout.
                    C2V = KenkokuSetugo2(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i139_5
                    End If

                    W = Format(KenkokuSetugo2(i, 6), "0.00")
                End If
                ' Values are left-padded to 10 characters. Space throws on a negative count, so a
                ' formatted value must stay within 10 characters.
                W = Space(10 - Len(W)) + W

                ' The padded text is measured so that its width can be subtracted from the right
                ' edge below.
                stringSize3 = g.MeasureString(W, myFont, 3000, sf)

                If SmollPrint = 1 Then
                    ' Values are right-aligned so their right edge sits 3h left of the slot
                    ' boundary at 25h + 15hk. In small print the distances are halved: 11h plus
                    ' 7.5h per slot.
                    PPPX = PLeft + (11 * HyoBairitu) + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) / 2 - (stringSize3.Width)
                Else
                    ' Full-size example with h = 1 and k = 1: PLeft + 22 + 15 − w = PLeft + 37 −
                    ' w, so the text ends 3 units before the slot boundary at 40.
                    PPPX = PLeft + (22 * HyoBairitu) + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) - (stringSize3.Width)
                End If
                PPPY = InjiTop - stringSize3.Height / 2

                g.DrawString(W, myFont, myBrush, PPPX, PPPY)
Next_i139_5:
            Next
        End If
        ' Rule under the A row. The same three-way layout choice closes each row below.
        If (SmollPrint = 1) And (KenkokuSetugoCount > 10) Then
            InjiTop += 1
            ' 線をひく
            ps(1) = PLeft
            ps(2) = InjiTop
            ps(3) = PLeft + 175
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))

        ElseIf (SmollPrint = 1) And (KenkokuSetugoCount <= 10) Then
            InjiTop += 1
            '線をひく
            ps(1) = PLeft
            ps(2) = InjiTop
            ps(3) = PLeft + (175 / 2)
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))

        Else
            InjiTop += 3
            '線をひく
            ps(1) = PLeft
            ps(2) = InjiTop
            ps(3) = PLeft + 175
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))
        End If


        If SmollPrint = 1 Then
            InjiTop = InjiTop + 1.5
        Else
            InjiTop += 3
        End If

        ' Label cell for the α row, whose values come from column 7 of the chosen array.
        W = "α　補正"

        ' stringSize4 is a separate SizeF reused by this row and by the strength, hardware and
        ' legend rows.
        Dim stringSize4 As SizeF = g.MeasureString(W, myFont, 3000, sf)

        If SmollPrint = 1 Then
            PPPX = PLeft + (3 * HyoBairitu / 2)
        Else
            PPPX = PLeft + (3 * HyoBairitu)
        End If
        PPPY = InjiTop - stringSize4.Height / 2

        g.DrawString(W, myFont, myBrush, PPPX, PPPY)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                If (JikuHyoji = 1) And (XWidth2(0) = XWidth2(1)) And (HariXWidth2 = 0) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i171_4
                    End If

                    W = Format(KenkokuSetugo1(i, 7), "0.00")
                ElseIf (JikuHyoji = 2) And (YWidth2(0) = YWidth2(1)) And (HariYWidth2 = 0) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i171_4
                    End If

                    W = Format(KenkokuSetugo1(i, 7), "0.00")
                ElseIf (JikuHyoji = 3) And (NanameSinData(NTori, 0) = 3) And (XWidth2(0) = XWidth2(1)) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i171_4
                    End If

                    W = Format(KenkokuSetugo1(i, 7), "0.00")
                ElseIf (JikuHyoji = 3) And (NanameSinData(NTori, 0) = 4) And (YWidth2(0) = YWidth2(1)) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i171_4
                    End If

                    W = Format(KenkokuSetugo1(i, 7), "0.00")
                Else
                    C2V = KenkokuSetugo2(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i171_4
                    End If

                    W = Format(KenkokuSetugo2(i, 7), "0.00")
                End If
                ' Same 10-character padding and right alignment as the A row.
                W = Space(10 - Len(W)) + W

                stringSize4 = g.MeasureString(W, myFont, 3000, sf)

                If SmollPrint = 1 Then
                    PPPX = PLeft + (11 * HyoBairitu) + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) / 2 - (stringSize4.Width)
                Else
                    PPPX = PLeft + (22 * HyoBairitu) + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) - (stringSize4.Width)
                End If
                PPPY = InjiTop - stringSize4.Height / 2

                g.DrawString(W, myFont, myBrush, PPPX, PPPY)
Next_i171_4:
            Next
        End If

        If (SmollPrint = 1) And (KenkokuSetugoCount > 10) Then
            InjiTop += 1
            '線をひく
            ps(1) = PLeft
            ps(2) = InjiTop
            ps(3) = PLeft + 175
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))

        ElseIf (SmollPrint = 1) And (KenkokuSetugoCount <= 10) Then
            InjiTop += 1
            '線をひく
            ps(1) = PLeft
            ps(2) = InjiTop
            ps(3) = PLeft + (175 / 2)
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))

        Else
            InjiTop += 3
            '線をひく
            ps(1) = PLeft
            ps(2) = InjiTop
            ps(3) = PLeft + 175
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))
        End If

        If SmollPrint = 1 Then
            InjiTop = InjiTop + 1.5
        Else
            InjiTop += 3
        End If

        ' B label, with the same suffix rule as A.
        If (JikuHyoji = 1 And XWidth2(0) = XWidth2(1) And HariXWidth2 = 0) Then
            W = "B1"
        ElseIf (JikuHyoji = 2 And YWidth2(0) = YWidth2(1) And HariYWidth2 = 0) Then
            W = "B1"
        Else
            W = "B2"
        End If

        stringSize3 = g.MeasureString(W, myFont, 3000, sf)

        If SmollPrint = 1 Then
            PPPX = PLeft + (3 * HyoBairitu / 2)
        Else
            PPPX = PLeft + (3 * HyoBairitu)
        End If
        PPPY = InjiTop - stringSize3.Height / 2

        g.DrawString(W, myFont, myBrush, PPPX, PPPY)


        If KenkokuSetugoCount <> 0 Then
            For i = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                If (JikuHyoji = 1) And (XWidth2(0) = XWidth2(1)) And (HariXWidth2 = 0) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i196_4
                    End If

                    ' The B value printed here comes from the same column 8 that decides the
                    ' corner-column mark in the position row.
                    W = Format(KenkokuSetugo1(i, 8), "0.00")
                ElseIf (JikuHyoji = 2) And (YWidth2(0) = YWidth2(1)) And (HariYWidth2 = 0) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i196_4
                    End If

                    W = Format(KenkokuSetugo1(i, 8), "0.00")
                ElseIf (JikuHyoji = 3) And (NanameSinData(NTori, 0) = 3) And (XWidth2(0) = XWidth2(1)) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i196_4
                    End If

                    W = Format(KenkokuSetugo1(i, 8), "0.00")
                ElseIf (JikuHyoji = 3) And (NanameSinData(NTori, 0) = 4) And (YWidth2(0) = YWidth2(1)) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i196_4
                    End If

                    W = Format(KenkokuSetugo1(i, 8), "0.00")
                Else
                    C2V = KenkokuSetugo2(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i196_4
                    End If

                    W = Format(KenkokuSetugo2(i, 8), "0.00")
                End If
                ' Padding to 10 characters keeps values with fewer digits aligned on the same
                ' right edge.
                W = Space(10 - Len(W)) + W

                stringSize3 = g.MeasureString(W, myFont, 3000, sf)

                If SmollPrint = 1 Then
                    PPPX = PLeft + (11 * HyoBairitu) + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) / 2 - (stringSize3.Width)
                Else
                    PPPX = PLeft + (22 * HyoBairitu) + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) - (stringSize3.Width)
                End If
                PPPY = InjiTop - stringSize3.Height / 2

                g.DrawString(W, myFont, myBrush, PPPX, PPPY)
Next_i196_4:
            Next
        End If
        If (SmollPrint = 1) And (KenkokuSetugoCount > 10) Then
            InjiTop += 1
            '線をひく
            ps(1) = PLeft
            ps(2) = InjiTop
            ps(3) = PLeft + 175
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))

        ElseIf (SmollPrint = 1) And (KenkokuSetugoCount <= 10) Then
            InjiTop += 1
            '線をひく
            ps(1) = PLeft
            ps(2) = InjiTop
            ps(3) = PLeft + (175 / 2)
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))

        Else
            InjiTop += 3
            '線をひく
            ps(1) = PLeft
            ps(2) = InjiTop
            ps(3) = PLeft + 175
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))
        End If

        If SmollPrint = 1 Then
            InjiTop = InjiTop + 1.5
        Else
            InjiTop += 3
        End If

        ' L label, with the same suffix rule as A and B.
        If (JikuHyoji = 1 And XWidth2(0) = XWidth2(1) And HariXWidth2 = 0) Then
            W = "L1"
        ElseIf (JikuHyoji = 2 And YWidth2(0) = YWidth2(1) And HariYWidth2 = 0) Then
            W = "L1"
        Else
            W = "L2"
        End If

        stringSize3 = g.MeasureString(W, myFont, 3000, sf)

        If SmollPrint = 1 Then
            PPPX = PLeft + (3 * HyoBairitu / 2)
        Else
            PPPX = PLeft + (3 * HyoBairitu)
        End If
        PPPY = InjiTop - stringSize3.Height / 2

        g.DrawString(W, myFont, myBrush, PPPX, PPPY)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                If (JikuHyoji = 1) And (XWidth2(0) = XWidth2(1)) And (HariXWidth2 = 0) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i209_10
                    End If

                    ' Column 9 supplies the L value.
                    W = Format(KenkokuSetugo1(i, 9), "0.00")
                ElseIf (JikuHyoji = 2) And (YWidth2(0) = YWidth2(1)) And (HariYWidth2 = 0) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i209_10
                    End If

                    W = Format(KenkokuSetugo1(i, 9), "0.00")
                ElseIf (JikuHyoji = 3) And (NanameSinData(NTori, 0) = 3) And (XWidth2(0) = XWidth2(1)) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i209_10
                    End If

                    W = Format(KenkokuSetugo1(i, 9), "0.00")
                ElseIf (JikuHyoji = 3) And (NanameSinData(NTori, 0) = 4) And (YWidth2(0) = YWidth2(1)) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i209_10
                    End If

                    W = Format(KenkokuSetugo1(i, 9), "0.00")
                Else
                    C2V = KenkokuSetugo2(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i209_10
                    End If

                    W = Format(KenkokuSetugo2(i, 9), "0.00")
                End If
                W = Space(10 - Len(W)) + W

                stringSize3 = g.MeasureString(W, myFont, 3000, sf)

                If SmollPrint = 1 Then
                    PPPX = PLeft + (11 * HyoBairitu) + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) / 2 - (stringSize3.Width)
                Else
                    PPPX = PLeft + (22 * HyoBairitu) + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) - (stringSize3.Width)
                End If
                PPPY = InjiTop - stringSize3.Height / 2

                g.DrawString(W, myFont, myBrush, PPPX, PPPY)
Next_i209_10:
            Next
        End If
        If (SmollPrint = 1) And (KenkokuSetugoCount > 10) Then
            InjiTop += 1
            '線をひく
            ps(1) = PLeft
            ps(2) = InjiTop
            ps(3) = PLeft + 175
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))

        ElseIf (SmollPrint = 1) And (KenkokuSetugoCount <= 10) Then
            InjiTop += 1
            '線をひく
            ps(1) = PLeft
            ps(2) = InjiTop
            ps(3) = PLeft + (175 / 2)
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))

        Else
            InjiTop += 3
            '線をひく
            ps(1) = PLeft
            ps(2) = InjiTop
            ps(3) = PLeft + 175
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))
        End If

        If SmollPrint = 1 Then
            InjiTop = InjiTop + 1.5
        Else
            InjiTop += 3
        End If

        ' N label. The gap before 値 is a full-width space, which is part of the measured text.
        If (JikuHyoji = 1 And XWidth2(0) = XWidth2(1) And HariXWidth2 = 0) Then
            W = "N1　値"
        ElseIf (JikuHyoji = 2 And YWidth2(0) = YWidth2(1) And HariYWidth2 = 0) Then
            W = "N1　値"
        Else
            W = "N2　値"
        End If
        stringSize3 = g.MeasureString(W, myFont, 3000, sf)

        If SmollPrint = 1 Then
            PPPX = PLeft + (3 * HyoBairitu / 2)
        Else
            PPPX = PLeft + (3 * HyoBairitu)
        End If
        PPPY = InjiTop - stringSize3.Height / 2

        g.DrawString(W, myFont, myBrush, PPPX, PPPY)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                If (JikuHyoji = 1) And (XWidth2(0) = XWidth2(1)) And (HariXWidth2 = 0) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i222_10
                    End If

                    ' Column 10 supplies the N value, the last row before the optional snow-load
                    ' rows.
                    W = Format(KenkokuSetugo1(i, 10), "0.00")
                ElseIf (JikuHyoji = 2) And (YWidth2(0) = YWidth2(1)) And (HariYWidth2 = 0) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i222_10
                    End If

                    W = Format(KenkokuSetugo1(i, 10), "0.00")
                ElseIf (JikuHyoji = 3) And (NanameSinData(NTori, 0) = 3) And (XWidth2(0) = XWidth2(1)) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i222_10
                    End If

                    W = Format(KenkokuSetugo1(i, 10), "0.00")
                ElseIf (JikuHyoji = 3) And (NanameSinData(NTori, 0) = 4) And (YWidth2(0) = YWidth2(1)) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i222_10
                    End If

                    W = Format(KenkokuSetugo1(i, 10), "0.00")
                Else
                    C2V = KenkokuSetugo2(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i222_10
                    End If

                    W = Format(KenkokuSetugo2(i, 10), "0.00")
                End If
                W = Space(10 - Len(W)) + W

                stringSize3 = g.MeasureString(W, myFont, 3000, sf)

                If SmollPrint = 1 Then
                    PPPX = PLeft + (11 * HyoBairitu) + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) / 2 - (stringSize3.Width)
                Else
                    PPPX = PLeft + (22 * HyoBairitu) + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) - (stringSize3.Width)
                End If
                PPPY = InjiTop - stringSize3.Height / 2

                g.DrawString(W, myFont, myBrush, PPPX, PPPY)
Next_i222_10:
            Next
        End If

        ' Snow-load rows are added only when TasetuTiku is 2. Their rules and spacing use 1.25 and
        ' 2.5 instead of the usual steps.
        If Module1.TasetuTiku = 2 Then
            If (SmollPrint = 1) And (KenkokuSetugoCount > 10) Then
                InjiTop = InjiTop + 1.25
                '線をひく
                ps(1) = PLeft
                ps(2) = InjiTop
                ps(3) = PLeft + 175
                ps(4) = InjiTop
                g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))

            ElseIf (SmollPrint = 1) And (KenkokuSetugoCount <= 10) Then
                InjiTop = InjiTop + 1.25
                '線をひく
                ps(1) = PLeft
                ps(2) = InjiTop
                ps(3) = PLeft + (175 / 2)
                ps(4) = InjiTop
                g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))

            Else
                '線をひく
                InjiTop = InjiTop + 2.5
                ps(1) = PLeft
                ps(2) = InjiTop
                ps(3) = PLeft + 175
                ps(4) = InjiTop
                g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))
            End If

            If SmollPrint = 1 Then
                InjiTop = InjiTop + 1.25
            Else
                InjiTop = InjiTop + 2.5
            End If

            ' Label of the snow-load row, whose values come from column 21.
            W = "L 積雪"

            ' This measurement uses a layout width of 5000 instead of 3000.
            stringSize2 = g.MeasureString(W, myFont, 5000, sf)

            If SmollPrint = 1 Then
                PX = PLeft + (3 * HyoBairitu / 2)
            Else
                PX = PLeft + (3 * HyoBairitu)
            End If
            PY = InjiTop - stringSize2.Height / 2

            ' Brushes.Black is a shared stock brush, so it is not among the objects disposed at
            ' the end.
            g.DrawString(W, myFont, System.Drawing.Brushes.Black, PX, PY)

            If KenkokuSetugoCount <> 0 Then
                For i = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                    If (JikuHyoji = 1) And (XWidth2(0) = XWidth2(1)) And (HariXWidth2 = 0) Then
                        If KenkokuSetugo1(i, 15) <> "有" Then
                            GoTo Next_i237_4
                        End If

                        ' Column 21 is printed with a leading minus sign. Because the sign is
                        ' added to the formatted text, a value that is already negative shows two
                        ' signs.
                        W = "-" & Format(KenkokuSetugo1(i, 21), "0.00")
                    ElseIf (JikuHyoji = 2) And (YWidth2(0) = YWidth2(1)) And (HariYWidth2 = 0) Then
                        If KenkokuSetugo1(i, 15) <> "有" Then
                            GoTo Next_i237_4
                        End If

                        W = "-" & Format(KenkokuSetugo1(i, 21), "0.00")
                    ElseIf (JikuHyoji = 3) And (NanameSinData(NTori, 0) = 3) And (XWidth2(0) = XWidth2(1)) Then
                        If KenkokuSetugo1(i, 15) <> "有" Then
                            GoTo Next_i237_4
                        End If

                        W = "-" & Format(KenkokuSetugo1(i, 21), "0.00")
                    ElseIf (JikuHyoji = 3) And (NanameSinData(NTori, 0) = 4) And (YWidth2(0) = YWidth2(1)) Then
                        If KenkokuSetugo1(i, 15) <> "有" Then
                            GoTo Next_i237_4
                        End If

                        W = "-" & Format(KenkokuSetugo1(i, 21), "0.00")
                    Else
                        If KenkokuSetugo2(i, 15) <> "有" Then
                            GoTo Next_i237_4
                        End If

                        W = "-" & Format(KenkokuSetugo2(i, 21), "0.00")
                    End If
                    ' The sign is part of the padded text, so it counts toward the 10 characters.
                    W = Space(10 - Len(W)) + W

                    stringSize2 = g.MeasureString(W, myFont, 3000, sf)

                    If SmollPrint = 1 Then
                        PX = PLeft + (11 * HyoBairitu) + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) / 2 - (stringSize2.Width)
                    Else
                        PX = PLeft + (22 * HyoBairitu) + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) - (stringSize2.Width)
                    End If
                    PY = InjiTop - stringSize2.Height / 2

                    g.DrawString(W, myFont, myBrush, PX, PY)
Next_i237_4:
                Next
            End If

            If (SmollPrint = 1) And (KenkokuSetugoCount > 10) Then
                InjiTop = InjiTop + 1.25
                '線をひく
                ps(1) = PLeft
                ps(2) = InjiTop
                ps(3) = PLeft + 175
                ps(4) = InjiTop
                g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))

            ElseIf (SmollPrint = 1) And (KenkokuSetugoCount <= 10) Then
                InjiTop = InjiTop + 1.25
                '線をひく
                ps(1) = PLeft
                ps(2) = InjiTop
                ps(3) = PLeft + (175 / 2)
                ps(4) = InjiTop
                g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))

            Else
                '線をひく
                InjiTop = InjiTop + 2.5
                ps(1) = PLeft
                ps(2) = InjiTop
                ps(3) = PLeft + 175
                ps(4) = InjiTop
                g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))
            End If

            If SmollPrint = 1 Then
                InjiTop = InjiTop + 1.25
            Else
                InjiTop = InjiTop + 2.5
            End If

            ' ΣN row, still inside the snow-load block.
            W = "Σ N"

            stringSize2 = g.MeasureString(W, myFont, 5000, sf)

            If SmollPrint = 1 Then
                PX = PLeft + (3 * HyoBairitu / 2)
            Else
                PX = PLeft + (3 * HyoBairitu)
            End If
            PY = InjiTop - stringSize2.Height / 2

            g.DrawString(W, myFont, System.Drawing.Brushes.Black, PX, PY)

            If KenkokuSetugoCount <> 0 Then
                For i = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                    If (JikuHyoji = 1) And (XWidth2(0) = XWidth2(1)) And (HariXWidth2 = 0) Then
                        If KenkokuSetugo1(i, 15) <> "有" Then
                            GoTo Next_i252_3
                        End If

                        ' Column 22 holds ΣN.
                        W = Format(KenkokuSetugo1(i, 22), "0.00")
                    ElseIf (JikuHyoji = 2) And (YWidth2(0) = YWidth2(1)) And (HariYWidth2 = 0) Then
                        If KenkokuSetugo1(i, 15) <> "有" Then
                            GoTo Next_i252_3
                        End If

                        W = Format(KenkokuSetugo1(i, 22), "0.00")
                    ElseIf (JikuHyoji = 3) And (NanameSinData(NTori, 0) = 3) And (XWidth2(0) = XWidth2(1)) Then
                        If KenkokuSetugo1(i, 15) <> "有" Then
                            GoTo Next_i252_3
                        End If

                        W = Format(KenkokuSetugo1(i, 22), "0.00")
                    ElseIf (JikuHyoji = 3) And (NanameSinData(NTori, 0) = 4) And (YWidth2(0) = YWidth2(1)) Then
                        If KenkokuSetugo1(i, 15) <> "有" Then
                            GoTo Next_i252_3
                        End If

                        W = Format(KenkokuSetugo1(i, 22), "0.00")
                    Else
                        If KenkokuSetugo2(i, 15) <> "有" Then
                            GoTo Next_i252_3
                        End If

                        W = Format(KenkokuSetugo2(i, 22), "0.00")
                    End If
                    W = Space(10 - Len(W)) + W

                    stringSize2 = g.MeasureString(W, myFont, 3000, sf)

                    If SmollPrint = 1 Then
                        PX = PLeft + (11 * HyoBairitu) + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) / 2 - (stringSize2.Width)
                    Else
                        PX = PLeft + (22 * HyoBairitu) + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) - (stringSize2.Width)
                    End If
                    PY = InjiTop - stringSize2.Height / 2

                    g.DrawString(W, myFont, myBrush, PX, PY)
Next_i252_3:
                Next
            End If
        End If

        ' Rule closing the N row, or the ΣN row when snow-load rows were added.
        If (SmollPrint = 1) And (KenkokuSetugoCount > 10) Then
            InjiTop += 1
            '線をひく
            ps(1) = PLeft
            ps(2) = InjiTop
            ps(3) = PLeft + 175
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))

        ElseIf (SmollPrint = 1) And (KenkokuSetugoCount <= 10) Then
            InjiTop += 1
            '線をひく
            ps(1) = PLeft
            ps(2) = InjiTop
            ps(3) = PLeft + (175 / 2)
            ps(3) = PLeft + (175 / 2)
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))

        Else
            InjiTop += 3
            '線をひく
            ps(1) = PLeft
            ps(2) = InjiTop
            ps(3) = PLeft + 175
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))
        End If

        If SmollPrint = 1 Then
            InjiTop = InjiTop + 1.5
        Else
            InjiTop += 3
        End If

        ' Label of the strength row. The unit kN is part of the label text.
        W = "接合耐力 (kN)"

        stringSize4 = g.MeasureString(W, myFont, 3000, sf)

        If SmollPrint = 1 Then
            PPPX = PLeft + (3 * HyoBairitu / 2)
        Else
            PPPX = PLeft + (3 * HyoBairitu)
        End If
        PPPY = InjiTop - stringSize4.Height / 2

        g.DrawString(W, myFont, myBrush, PPPX, PPPY)


        If KenkokuSetugoCount <> 0 Then
            For i = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                If (JikuHyoji = 1) And (XWidth2(0) = XWidth2(1)) And (HariXWidth2 = 0) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i280_4
                    End If
                    ' With Check接合 unchecked, every printed column shows its strength. With it
                    ' checked, a column shows its strength only when column 28 or 29 equals 1. An
                    ' empty W draws nothing.
                    If (Check接合.Checked = False) Or (Check接合.Checked = True) And ((KenkokuSetugo1(i, 28) = 1) Or (KenkokuSetugo1(i, 29) = 1)) Then
                        ' The trailing "*" is included in the measured width and stripped just
                        ' before drawing. This shifts the number one asterisk-width left of the
                        ' usual right edge.
                        W = Format(KenkokuSetugo1(i, 12), "0.0") & "*"

                    Else

                        W = ""
                    End If
                ElseIf (JikuHyoji = 2) And (YWidth2(0) = YWidth2(1)) And (HariYWidth2 = 0) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i280_4
                    End If
                    If (Check接合.Checked = False) Or (Check接合.Checked = True) And ((KenkokuSetugo1(i, 28) = 1) Or (KenkokuSetugo1(i, 29) = 1)) Then
                        W = Format(KenkokuSetugo1(i, 12), "0.0") & "*"

                    Else

                        W = ""
                    End If
                ElseIf (JikuHyoji = 3) And (NanameSinData(NTori, 0) = 3) And (XWidth2(0) = XWidth2(1)) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i280_4
                    End If
                    If (Check接合.Checked = False) Or (Check接合.Checked = True) And ((KenkokuSetugo1(i, 28) = 1) Or (KenkokuSetugo1(i, 29) = 1)) Then
                        W = Format(KenkokuSetugo1(i, 12), "0.0") & "*"

                    Else

                        W = ""
                    End If
                ElseIf (JikuHyoji = 3) And (NanameSinData(NTori, 0) = 4) And (YWidth2(0) = YWidth2(1)) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i280_4
                    End If
                    If (Check接合.Checked = False) Or (Check接合.Checked = True) And ((KenkokuSetugo1(i, 28) = 1) Or (KenkokuSetugo1(i, 29) = 1)) Then
                        W = Format(KenkokuSetugo1(i, 12), "0.0") & "*"

                    Else

                        W = ""
                    End If
                Else
                    C2V = KenkokuSetugo2(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i280_4
                    End If
                    ' Second-array version of the strength test, reading flags 28 and 29 of
                    ' KenkokuSetugo2.
                    If (Check接合.Checked = False) Or (Check接合.Checked = True) And ((KenkokuSetugo2(i, 28) = 1) Or (KenkokuSetugo2(i, 29) = 1)) Then
                        W = Format(KenkokuSetugo2(i, 12), "0.0") & "*"

                    Else

                        W = ""
                    End If
                End If

                ' An empty W leaves the cell blank, because no padding, measuring or drawing
                ' happens for it.
                If W <> "" Then
                    ' Example: 12.3 gives "12.3*", five characters, which is padded with five
                    ' spaces to ten.
                    W = Space(10 - Len(W)) + W

                    stringSize4 = g.MeasureString(W, myFont, 3000, sf)

                    If SmollPrint = 1 Then
                        PPPX = PLeft + (11 * HyoBairitu) + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) / 2 - (stringSize4.Width)
                    Else
                        PPPX = PLeft + (22 * HyoBairitu) + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) - (stringSize4.Width)
                    End If
                    PPPY = InjiTop - stringSize4.Height / 2
                    ' The "*" is removed after measuring, so "     12.3*" is drawn as "     12.3"
                    ' from the same left x. Its right edge ends one asterisk-width before the edge
                    ' other rows use.
                    W = Microsoft.VisualBasic.Left(W, Len(W) - 1)
                    g.DrawString(W, myFont, myBrush, PPPX, PPPY)
                End If
Next_i280_4:
            Next

        End If

        If (SmollPrint = 1) And (KenkokuSetugoCount > 10) Then
            InjiTop += 1
            '線をひく
            ps(1) = PLeft
            ps(2) = InjiTop
            ps(3) = PLeft + 175
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))

        ElseIf (SmollPrint = 1) And (KenkokuSetugoCount <= 10) Then
            InjiTop += 1
            '線をひく
            ps(1) = PLeft
            ps(2) = InjiTop
            ps(3) = PLeft + (175 / 2)
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))

        Else
            InjiTop += 3
            '線をひく
            ps(1) = PLeft
            ps(2) = InjiTop
            ps(3) = PLeft + 175
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))
        End If
        If SmollPrint = 1 Then
            InjiTop = InjiTop + 1.5
        Else
            InjiTop += 3
        End If

        ' KanaKanriCHK switches only the label text. The cells below are filled the same way
        ' either way.
        If KanaKanriCHK = True Then
            ' KanaKanriCHK = True selects the first of the two label texts.
            W = "告示　表三"
        Else
            W = "金物　符号"

        End If

        stringSize4 = g.MeasureString(W, myFont, 3000, sf)

        If SmollPrint = 1 Then
            PPPX = PLeft + (3 * HyoBairitu / 2)
        Else
            PPPX = PLeft + (3 * HyoBairitu)
        End If
        PPPY = InjiTop - stringSize4.Height / 2

        g.DrawString(W, myFont, myBrush, PPPX, PPPY)


        If KenkokuSetugoCount <> 0 Then
            For i = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                If (JikuHyoji = 1) And (XWidth2(0) = XWidth2(1)) And (HariXWidth2 = 0) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i308_6
                    End If
                    ' With Check接合 checked, both flags at 0 give "●" (specification unknown).
                    ' Otherwise the first match wins in this order: flag 1 gives the hardware code
                    ' from column 13, then 2 gives Ⅱ, then 3 gives Ⅲ, and anything else gives Ⅳ.
                    If Check接合.Checked = True Then
                        ' Example: flags 0 and 2 pass the "●" test and the code-13 test and give
                        ' "Ⅱ". Flags 3 and 1 give the column-13 code, because 1 is tested first.
                        If KenkokuSetugo1(i, 28) = 0 And KenkokuSetugo1(i, 29) = 0 Then
                            W = "●"
                        Else
                            If KenkokuSetugo1(i, 28) = 1 Or KenkokuSetugo1(i, 29) = 1 Then
                                W = KenkokuSetugo1(i, 13)
                            Else
                                If KenkokuSetugo1(i, 28) = 2 Or KenkokuSetugo1(i, 29) = 2 Then
                                    W = "Ⅱ"
                                Else
                                    If KenkokuSetugo1(i, 28) = 3 Or KenkokuSetugo1(i, 29) = 3 Then
                                        W = "Ⅲ"
                                    Else
                                        W = "Ⅳ"
                                    End If
                                End If
                            End If
                        End If
                    Else

                        ' With Check接合 unchecked, the hardware code in column 13 is printed as it
                        ' stands.
                        W = KenkokuSetugo1(i, 13)
                    End If
                ElseIf (JikuHyoji = 2) And (YWidth2(0) = YWidth2(1)) And (HariYWidth2 = 0) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i308_6
                    End If
                    If Check接合.Checked = True Then
                        If KenkokuSetugo1(i, 28) = 0 And KenkokuSetugo1(i, 29) = 0 Then
                            W = "●"
                        Else
                            If KenkokuSetugo1(i, 28) = 1 Or KenkokuSetugo1(i, 29) = 1 Then
                                W = KenkokuSetugo1(i, 13)
                            Else
                                If KenkokuSetugo1(i, 28) = 2 Or KenkokuSetugo1(i, 29) = 2 Then
                                    W = "Ⅱ"
                                Else
                                    If KenkokuSetugo1(i, 28) = 3 Or KenkokuSetugo1(i, 29) = 3 Then
                                        W = "Ⅲ"
                                    Else
                                        W = "Ⅳ"
                                    End If
                                End If
                            End If
                        End If
                    Else

                        ' Without Check接合, the Y branch also prints the column-13 code unchanged.
                        W = KenkokuSetugo1(i, 13)
                    End If
                ElseIf (JikuHyoji = 3) And (NanameSinData(NTori, 0) = 3) And (XWidth2(0) = XWidth2(1)) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i308_6
                    End If
                    If Check接合.Checked = True Then
                        If KenkokuSetugo1(i, 28) = 0 And KenkokuSetugo1(i, 29) = 0 Then
                            W = "●"
                        Else
                            If KenkokuSetugo1(i, 28) = 1 Or KenkokuSetugo1(i, 29) = 1 Then
                                W = KenkokuSetugo1(i, 13)
                            Else
                                If KenkokuSetugo1(i, 28) = 2 Or KenkokuSetugo1(i, 29) = 2 Then
                                    W = "Ⅱ"
                                Else
                                    If KenkokuSetugo1(i, 28) = 3 Or KenkokuSetugo1(i, 29) = 3 Then
                                        W = "Ⅲ"
                                    Else
                                        W = "Ⅳ"
                                    End If
                                End If
                            End If
                        End If
                    Else

                        W = KenkokuSetugo1(i, 13)
                    End If
                ElseIf (JikuHyoji = 3) And (NanameSinData(NTori, 0) = 4) And (YWidth2(0) = YWidth2(1)) Then
                    C2V = KenkokuSetugo1(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i308_6
                    End If
                    If Check接合.Checked = True Then
                        If KenkokuSetugo1(i, 28) = 0 And KenkokuSetugo1(i, 29) = 0 Then
                            W = "●"
                        Else
                            If KenkokuSetugo1(i, 28) = 1 Or KenkokuSetugo1(i, 29) = 1 Then
                                W = KenkokuSetugo1(i, 13)
                            Else
                                If KenkokuSetugo1(i, 28) = 2 Or KenkokuSetugo1(i, 29) = 2 Then
                                    W = "Ⅱ"
                                Else
                                    If KenkokuSetugo1(i, 28) = 3 Or KenkokuSetugo1(i, 29) = 3 Then
                                        W = "Ⅲ"
                                    Else
                                        W = "Ⅳ"
                                    End If
                                End If
                            End If
                        End If
                    Else

                        W = KenkokuSetugo1(i, 13)
                    End If
                Else
                    C2V = KenkokuSetugo2(i, 15)

                    If C2V <> "有" Then
                        GoTo Next_i308_6
                    End If
                    If Check接合.Checked = True Then
                        If KenkokuSetugo2(i, 28) = 0 And KenkokuSetugo2(i, 29) = 0 Then
                            W = "●"
                        Else
                            If KenkokuSetugo2(i, 28) = 1 Or KenkokuSetugo2(i, 29) = 1 Then
                                W = KenkokuSetugo2(i, 13)
                            Else
                                If KenkokuSetugo2(i, 28) = 2 Or KenkokuSetugo2(i, 29) = 2 Then
                                    W = "Ⅱ"
                                Else
                                    If KenkokuSetugo2(i, 28) = 3 Or KenkokuSetugo2(i, 29) = 3 Then
                                        W = "Ⅲ"
                                    Else
                                        W = "Ⅳ"
                                    End If
                                End If
                            End If
                        End If
                    Else

                        ' Second-array version of the unchanged column-13 code.
                        W = KenkokuSetugo2(i, 13)
                    End If
                End If

                ' The result can be a symbol or the column-13 code, and either is right-aligned in
                ' its slot the same way as the numbers.
                W = Space(10 - Len(W)) + W

                stringSize4 = g.MeasureString(W, myFont, 3000, sf)

                If SmollPrint = 1 Then
                    PPPX = PLeft + (11 * HyoBairitu) + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) / 2 - (stringSize4.Width)
                Else
                    PPPX = PLeft + (22 * HyoBairitu) + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) - (stringSize4.Width)
                End If
                PPPY = InjiTop - stringSize4.Height / 2

                g.DrawString(W, myFont, myBrush, PPPX, PPPY)
Next_i308_6:
            Next
        End If
        ' The vertical grid runs from InjiWW1 down to the final rule, so it must be drawn after
        ' the last row.
        If (SmollPrint = 1) And (KenkokuSetugoCount > 10) Then
            ' Bottom rule of the table. InjiTop now holds the y where each vertical line ends.
            InjiTop += 1
            ' 線をひく
            ps(1) = PLeft
            ps(2) = InjiTop
            ps(3) = PLeft + 175
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))

            ' やじるし　ー　　右
            ps(1) = PLeft + 175
            ' Right border at 175, running from the top rule down to the bottom rule.
            ps(2) = InjiWW1
            ps(3) = PLeft + 175
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))


            ' 左
            ps(1) = PLeft + 12.5 * HyoBairitu
            ' Divider between the label cell and the first slot, at 12.5h, which is 10.9375 with h
            ' = 0.875.
            ps(2) = InjiWW1
            ps(3) = PLeft + 12.5 * HyoBairitu
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))

            ' The separators sit at 12.5h + 7.5hi. With 25 slots at scale 0.875, the last
            ' separator reaches 175 and coincides with the right edge.
            For i = 1 To TateLine
                ' やじるし　ー　　左
                ps(1) = (PLeft + (12.5 * HyoBairitu) + (i * 15 * HyoBairitu) / 2)
                ' Example with h = 0.875 and i = 1: 10.9375 + 6.5625 = 17.5 from PLeft.
                ps(2) = InjiWW1
                ps(3) = (PLeft + (12.5 * HyoBairitu) + (i * 15 * HyoBairitu) / 2)
                ps(4) = InjiTop
                g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))
            Next

        ElseIf (SmollPrint = 1) And (KenkokuSetugoCount <= 10) Then
            InjiTop += 1
            ' 線をひく
            ps(1) = PLeft
            ps(2) = InjiTop
            ps(3) = PLeft + (175 / 2)
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))

            ' やじるし　ー　　右
            ps(1) = PLeft + (175 / 2)
            ' Right border of the half-width table, at 87.5.
            ps(2) = InjiWW1
            ps(3) = PLeft + (175 / 2)
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))


            ' 左
            ps(1) = PLeft + (12.5 * HyoBairitu) '12.5
            ' Label divider at 12.5, because the scale is 1 in this layout.
            ps(2) = InjiWW1
            ps(3) = PLeft + (12.5 * HyoBairitu) '12.5
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))

            ' With up to 10 slots at scale 1, the last separator lands at 87.5, the half-width
            ' right edge.
            For i = 1 To TateLine
                ' やじるし　ー　　左
                ps(1) = (PLeft + (12.5 * HyoBairitu) + (i * 15 * HyoBairitu) / 2)
                ' Example: i = 1 gives 12.5 + 7.5 = 20 from PLeft, and i = 10 gives 87.5, on the
                ' right border.
                ps(2) = InjiWW1
                ps(3) = (PLeft + (12.5 * HyoBairitu) + (i * 15 * HyoBairitu) / 2)
                ps(4) = InjiTop
                g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))
            Next
        Else


            '線をひく
            InjiTop += 3
            ' Full-size bottom rule, 3 units below the centre of the last row.
            ps(1) = PLeft
            ps(2) = InjiTop
            ps(3) = PLeft + 175
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))
            ' やじるし　ー　　右
            ps(1) = PLeft + 175
            ' Full-size right border, always at PLeft + 175 whatever the scale.
            ps(2) = InjiWW1
            ps(3) = PLeft + 175
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))


            ' 左
            ps(1) = PLeft + (25 * HyoBairitu)
            ' Full-size label divider at 25h, for example 17.5 with h = 0.7.
            ps(2) = InjiWW1
            ps(3) = PLeft + (25 * HyoBairitu)
            ps(4) = InjiTop
            g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))

            ' Int rounds each coordinate down to a whole unit. For example, 25 × 0.7 + 15 × 0.7 =
            ' 28, and 15 + 28 = 43.
            For i = 1 To TateLine
                ' やじるし　ー　　左
                'Int関数説明
                'https://support.microsoft.com/ja-jp/kb/176538
                ps(1) = Int((PLeft + (25 * HyoBairitu) + (i * 15 * HyoBairitu)))
                ' Int also truncates the vertical ends, so an InjiWW1 of 127.5 starts the line at
                ' 127.
                ps(2) = Int(InjiWW1)
                ps(3) = Int((PLeft + (25 * HyoBairitu) + (i * 15 * HyoBairitu)))
                ps(4) = Int(InjiTop)
                g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))

            Next

        End If

        '縦枠の長さを揃える

        ' 左
        ps(1) = PLeft
        ' The outer left edge is drawn in every mode, spanning the same height as the other
        ' vertical lines.
        ps(2) = InjiWW1
        ps(3) = PLeft
        ps(4) = InjiTop
        g.DrawLine(pen4, ps(1), ps(2), ps(3), ps(4))


        ' The legend explains the symbols used in the hardware row while Check接合 is checked.
        If Check接合.Checked = True Then
            ' The legend is printed only in the cases that use KenkokuSetugo1 per the title rule.
            ' Every other case jumps past it.
            If (JikuHyoji = 1) And (XWidth2(0) = XWidth2(1)) And (HariXWidth2 = 0) Then
            ElseIf (JikuHyoji = 2) And (YWidth2(0) = YWidth2(1)) And (HariYWidth2 = 0) Then
            ElseIf (JikuHyoji = 3) And ((NanameSinData(NTori, 0) = 3) And (XWidth2(0) = XWidth2(1)) Or (NanameSinData(NTori, 0) = 4) And (YWidth2(0) = YWidth2(1))) Then
            Else
                ' Jumps straight to disposal, which skips both the legend and its cursor step.
                GoTo Next_i310_1
            End If

            If SmollPrint = 1 Then
                ' Moves the cursor below the bottom rule before the legend line.
                InjiTop = InjiTop + 1.5
            Else
                InjiTop += 3
            End If

            ' Legend text for the Ⅱ, Ⅲ, Ⅳ and ● symbols of the hardware row.
            W = "Ⅱ・Ⅲ・Ⅳ：接合部仕様　　　●：接合部仕様不明"

            stringSize4 = g.MeasureString(W, myFont, 3000, sf)

            ' The legend's left offset is a fixed 3 and does not scale with HyoBairitu.
            PX = PLeft + (3)
            PY = InjiTop - stringSize4.Height / 2

            g.DrawString(W, myFont, myBrush, PX, PY)
        End If
Next_i310_1:
        ' Reached from every path, including the jump past the legend. It disposes the font,
        ' string format, brush and pen created in this method.
        myFont.Dispose()
        sf.Dispose()
        myBrush.Dispose()
        pen4.Dispose()


    End Sub

End Class
