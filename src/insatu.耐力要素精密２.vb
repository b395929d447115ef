Partial Public Class insatu
    Inherits System.Windows.Forms.Form

#Region "今から２種類の印刷を始めます"
#Region "耐力要素印刷２"
    ''' <summary>
    ''' Draws one table onto g for the floor in MMkai and the direction chosen by HokoChk. The table
    ''' has a framed title, a two-line column header, one 3-unit row per resisting element taken
    ''' from the per-floor output arrays and, unless PageKento is 3, a totals row. It reads the
    ''' shared vertical cursor InjiTop, advances it and leaves it at the frame's bottom edge, so
    ''' whatever prints next on the page starts below this table. Each drawing section runs only
    ''' past the access gate checked before it, and any runtime error lands in Print_ERR.
    ''' </summary>
    Private Sub 耐力要素精密２(ByVal g As Graphics)

        ' First and last indexes into the output arrays for this page. Both are chosen from
        ' PageKento just before the row loop and also set each row's vertical offset.
        Dim StartNo As Integer
        Dim max As Integer
        ' Loop index over elements. Its value after the loop ends also sets how far InjiTop moves
        ' past the last row.
        Dim NO As Integer
        Dim KeyStr As String
        Dim PASSWORD2() As Byte
        ' Filled from the third line of the work file by implicit conversion to Date. Text that is
        ' not a valid date raises an error, and control goes to Print_ERR.
        Dim NOW_TIME As Date
        ' Filled from the first line of the work file. Its exact text chooses which checker
        ' process is looked for and which result code a pass stores.
        Dim LOTUS_ERR_MSG As String
        Dim cntstr As Single()
        Dim INJI_FONT As System.Drawing.Font
        ' Handle for the current user's registry subkey, read through the Registry API rather than
        ' through GetSetting.
        Dim rKey5 As Microsoft.Win32.RegistryKey

        ' One pen serves every rule in the table. Its width is switched in place: 0.3 for the
        ' outer frame and header separators, 0.1 for inner lines.
        Dim pen1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' Solid black brush created here; text is drawn with Brushes.Black instead, and this brush
        ' is only handed to the release routine at the end.
        Dim Brush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' Font size in points. Each size change disposes INJI_FONT and builds a new one from
        ' InsatuFont, so only one font object is alive at a time.
        Dim fontHight As Single
        fontHight = 9
        INJI_FONT = New Font(InsatuFont, fontHight, FontStyle.Regular)
        Dim Xx1 As Single
        Dim Yy2 As Single
        ' Default StringFormat, used only for measuring. Measured widths drive right alignment (x
        ' = column edge minus width), and measured heights drive vertical centring on InjiTop.
        Dim stdFmt As New StringFormat()
        Dim fontSize1 As SizeF

        ' Sizes cntstr to five elements (indexes 0 to 4).
        ReDim cntstr(4)
        ' From here on, any runtime error jumps to Print_ERR, which stamps an error banner instead
        ' of finishing the table. This covers malformed Base64, an out-of-range array index and a
        ' failed date conversion.
        On Error GoTo Print_ERR

        ' The whole check block runs only while PTypeChk is not 1. Once it is 1, the block is
        ' skipped and the gate after it decides on its own.
        If PTypeChk <> 1 Then
            ' Dir returns an empty string for an absent file, so this branch runs when either
            ' checker executable sits in the application's startup folder.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                ' The work file in TempPath must hold three lines in order: a mode text, an ID
                ' stored into USBID and a timestamp. A missing line makes LineInput raise an error
                ' at end of file.
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                    ' FreeFile supplies an unused file number; fileNO is a class-level field, not
                    ' a local.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    LOTUS_ERR_MSG = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    NOW_TIME = LineInput(fileNO)
                    ' The file is closed before the mode text is examined, so no path below leaves
                    ' it open.
                    FileClose(fileNO)
                    ' Only the two exact mode texts are recognised. Anything else, including an
                    ' empty first line, falls to Case Else and marks the check as failed with 1.
                    Select Case LOTUS_ERR_MSG
                        Case "一般耐震診断"
                            Dim p As System.Diagnostics.Process
                            ' Scans every running process for one with the matching name.
                            ' ProcessName carries no extension, so the comparison is against the
                            ' bare name without ".exe".
                            For Each p In System.Diagnostics.Process.GetProcesses
                                If p.ProcessName = "Ta5HspCk1" Then
                                    ' DateDiff with "d" counts calendar-day boundaries crossed
                                    ' between Datechk and the file's timestamp, so only the same
                                    ' calendar day passes. For example, 23:00 one day against
                                    ' 01:00 the next gives 1 and fails, while 00:10 and 23:50 of
                                    ' one day give 0 and pass. Math.Abs makes the order of the two
                                    ' dates irrelevant.
                                    If Math.Abs(DateDiff("d", Datechk, NOW_TIME)) < 1 Then
                                        ' A pass in this case stores a code that is not among the
                                        ' two codes the later gates accept directly.
                                        PTypeChk = 859746220
                                        ' Exit Select leaves the whole Select at once. That also
                                        ' abandons the For Each loop and skips the fallback
                                        ' assignment after it, so the value just set survives.
                                        Exit Select
                                    Else
                                        PTypeChk = 1
                                        Exit Select
                                    End If
                                End If
                            Next
                            ' Reached only when no process of that name was found, so a missing
                            ' process counts as a failed check.
                            PTypeChk = 1
                        Case "精密耐震診断"
                            ' Same scan as the first case, but it looks for the other checker's
                            ' process name.
                            Dim p As System.Diagnostics.Process
                            For Each p In System.Diagnostics.Process.GetProcesses
                                If p.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, NOW_TIME)) < 1 Then
                                        ' A pass here stores a code that the later gates accept
                                        ' directly, so drawing can go on without the Siyoban5
                                        ' route.
                                        PTypeChk = 859746225
                                        Exit Select
                                    Else
                                        ' A matching process with a timestamp from a different day
                                        ' fails, exactly as in the first case.
                                        PTypeChk = 1
                                        Exit Select
                                    End If
                                End If
                            Next
                            ' As in the first case, reaching the end of the loop without a match
                            ' marks the check failed.
                            PTypeChk = 1
                        Case Else
                            PTypeChk = 1
                    End Select
                Else
                    ' A checker executable that is present without its work file counts as a
                    ' failed check.
                    PTypeChk = 1
                End If
            Else
                ' No checker executable was found, so the values come from the application's
                ' stored settings instead. GetSetting returns the supplied default, an empty
                ' string, when the entry is absent.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                ' Close does not end this method: execution continues past it, and the later gates
                ' decide whether anything is drawn.
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                ' The stored value is Base64 of UTF-8 text, decoded back to a string in two steps.
                ' FromBase64String raises a FormatException for malformed input, which the error
                ' handler turns into the error banner.
                PASSWORD2 = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(PASSWORD2)

                ' The second stored value is optional. It is decoded only when present and
                ' otherwise stays an empty string.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    PASSWORD2 = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(PASSWORD2)
                End If

                ' Builds Time_PASSWORD(0) piece by piece from four settings read in a fixed order.
                ' A setting whose length is not exactly 4, including a missing one, contributes
                ' nothing, so the result can have fewer than four pieces.
                Time_PASSWORD(0) = ""
                KeyStr = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(KeyStr) = 4 Then
                    ' Mid$ takes TegWbb characters starting at position TegWbb. With a start and
                    ' length of 2, "abcd" would yield "bc".
                    Time_PASSWORD(0) = Mid$(KeyStr, TegWbb, TegWbb)
                End If
                KeyStr = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(KeyStr) = 4 Then
                    ' Each later piece is appended after the earlier ones, so the order of the
                    ' four reads fixes the order of the pieces in the result.
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(KeyStr, TegWbb, TegWbb)
                End If
                KeyStr = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(KeyStr) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(KeyStr, TegWbb, TegWbb)
                End If
                KeyStr = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(KeyStr) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(KeyStr, TegWbb, TegWbb)
                End If

                ' Builds Time_PASSWORD(3) in the same four-part way, but from named values under
                ' the current user's subkey abkTaPw, read through the Registry API.
                Time_PASSWORD(3) = ""
                rKey5 = Microsoft.Win32.Registry.CurrentUser
                rKey5 = rKey5.OpenSubKey(abkTaPw)
                ' OpenSubKey returns Nothing when the subkey is absent, which leaves
                ' Time_PASSWORD(3) empty.
                If rKey5 Is Nothing Then
                Else
                    ' GetValue returns Nothing for a missing value. Len of Nothing is 0, so such a
                    ' value is skipped just like one of the wrong length.
                    KeyStr = rKey5.GetValue("ProNo01")
                    If Len(KeyStr) = 4 Then
                        Time_PASSWORD(3) = Mid$(KeyStr, TegWbb, TegWbb)
                    End If
                    KeyStr = rKey5.GetValue("ProNo02")
                    If Len(KeyStr) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(KeyStr, TegWbb, TegWbb)
                    End If
                    KeyStr = rKey5.GetValue("ProNo03")
                    If Len(KeyStr) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(KeyStr, TegWbb, TegWbb)
                    End If
                    KeyStr = rKey5.GetValue("ProNo04")
                    If Len(KeyStr) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(KeyStr, TegWbb, TegWbb)
                    End If
                End If
                ' Starts from the failed state. PasswordCHK10 is the only step on this path that
                ' can replace the 1, and it is called only when the first stored value is
                ' non-empty.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK10()
                End If
            End If

            ' After either path, a check still at 1 closes the form. The gate just below then
            ' stops drawing, because 1 matches none of its codes, unless the Siyoban5 condition
            ' holds.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        ' First gate. The title and header are drawn only when PTypeChk holds one of the two
        ' accepted codes, or when Siyoban5 is non-empty and PrintkakuninChk1 equals 98.
        If (PTypeChk = 859746225) Or (PTypeChk = 759746315) Or ((Siyoban5 <> "") And (PrintkakuninChk1 = 98)) Then
        Else
            Exit Sub
        End If

        fontHight = 9
        ' Disposes the font from the setup step before replacing it with a fresh 9-point one, so
        ' no font handle is left open.
        INJI_FONT.Dispose()
        INJI_FONT = New Font(InsatuFont, fontHight, FontStyle.Regular)

        ' InjiTop is the shared vertical cursor in page units. InjiWW1 keeps the frame's top edge
        ' so the side borders drawn at the end can span from here to the final cursor.
        InjiTop = InjiTop + 5
        pen1.Width = 0.3
        InjiWW1 = InjiTop
        ' The table is 181 units wide, starting at PLeft. Every rule and column position below is
        ' an offset within that width.
        g.DrawLine(pen1, PLeft, InjiTop, PLeft + 181, InjiTop)

        ' Moves the cursor 3 units down to the middle of the title band, because the title is
        ' centred vertically on InjiTop.
        InjiTop = InjiTop + 3

        ' The title names floor 1, 2 or 3 and the X or Y direction.
        If HokoChk = True Then
            If MMkai = 1 Then
                W = "１階　Ｘ方向耐力要素計算－２"
            End If
            If MMkai = 2 Then
                W = "２階　Ｘ方向耐力要素計算－２"
            End If
            If MMkai = 3 Then
                W = "３階　Ｘ方向耐力要素計算－２"
            End If
        Else
            If MMkai = 1 Then
                W = "１階　Ｙ方向耐力要素計算－２"
            End If
            If MMkai = 2 Then
                W = "２階　Ｙ方向耐力要素計算－２"
            End If
            If MMkai = 3 Then
                W = "３階　Ｙ方向耐力要素計算－２"
            End If
        End If
        ' A layout width of 5000 keeps the title on one line. x centres it within the 181-unit
        ' table and y centres it on the cursor; for example, a title 40 units wide starts at PLeft
        ' + 70.5.
        fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
        Xx1 = PLeft + ((181 - fontSize1.Width) / 2)
        Yy2 = InjiTop - (fontSize1.Height / 2)
        g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

        InjiTop = InjiTop + 3
        ' InjiWW3 marks the line between the title and the header. The rule along it is drawn only
        ' after the header text is placed, while the pen is still 0.3 wide.
        InjiWW3 = InjiTop

        InjiTop = InjiTop + 3

        ' The first coordinate column shows the axis perpendicular to the chosen direction: Y for
        ' X-direction elements and X for Y-direction ones.
        If HokoChk = True Then
            W = "Ｙ座標"
        Else
            W = "Ｘ座標"
        End If
        fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
        ' Header labels are right-aligned on fixed edges at PLeft + 13, 26, 41, 62, 80, 98, 118,
        ' 134, 158 and 171. The row loop and the totals use the same edges, so moving one means
        ' changing it in all three places.
        Xx1 = PLeft + 13 - fontSize1.Width
        Yy2 = InjiTop - (fontSize1.Height / 2)
        g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

        If HokoChk = True Then
            W = "Ｘ座標"
        Else
            W = "Ｙ座標"
        End If
        fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
        Xx1 = PLeft + 26 - fontSize1.Width
        Yy2 = InjiTop - (fontSize1.Height / 2)
        g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

        ' The spec header is right-edged at 41, while the spec text in each row starts
        ' left-aligned at 30.
        W = "仕　様"
        fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
        Xx1 = PLeft + 41 - fontSize1.Width
        Yy2 = InjiTop - (fontSize1.Height / 2)
        g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

        W = "壁　長"
        fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
        Xx1 = PLeft + 62 - fontSize1.Width
        Yy2 = InjiTop - (fontSize1.Height / 2)
        g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

        W = "修正耐力"
        fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
        Xx1 = PLeft + 80 - fontSize1.Width
        Yy2 = InjiTop - (fontSize1.Height / 2)
        g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

        W = "修正剛性"
        fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
        Xx1 = PLeft + 98 - fontSize1.Width
        Yy2 = InjiTop - (fontSize1.Height / 2)
        g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

        ' The same label is drawn twice, right-edged at 118 and at 158. The second copy later gets
        ' an overbar and a superscript 2 beside it, so the two columns read as a first-power term
        ' and a squared term.
        If HokoChk = True Then
            W = "剛性･Ｙ"
        Else
            W = "剛性･Ｘ"
        End If
        fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
        Xx1 = PLeft + 118 - fontSize1.Width
        Yy2 = InjiTop - (fontSize1.Height / 2)
        g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)
        Xx1 = PLeft + 158 - fontSize1.Width
        Yy2 = InjiTop - (fontSize1.Height / 2)
        g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

        ' The axis letter is right-edged at 134 and gets a bar over it in the next step.
        If HokoChk = True Then
            W = "Ｙ"
        Else
            W = "Ｘ"
        End If
        fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
        Xx1 = PLeft + 134 - fontSize1.Width
        Yy2 = InjiTop - (fontSize1.Height / 2)
        g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

        ' The underscore glyph is lifted a full text height plus 1.5 above the cursor, so it sits
        ' over the letter at 134 and over the end of the second label at 158 as an overbar.
        W = "＿"
        fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
        Xx1 = PLeft + 134 - fontSize1.Width
        Yy2 = (InjiTop - fontSize1.Height) - 1.5
        g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)
        Xx1 = PLeft + 158 - fontSize1.Width
        Yy2 = (InjiTop - fontSize1.Height) - 1.5
        g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

        ' The opening-column header appears only when TaiShindanKOHO is not 2.
        If TaiShindanKOHO <> 2 Then
            W = "開口"
            fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
            Xx1 = PLeft + 171 - fontSize1.Width
            Yy2 = InjiTop - (fontSize1.Height / 2)
            g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)
        End If

        ' A 7-point "2" is drawn starting exactly at the 158 edge, just after the second label,
        ' and lifted a full text height to form a superscript. The font is then rebuilt at 9
        ' points for the units line.
        fontHight = 7
        INJI_FONT.Dispose()
        INJI_FONT = New Font(InsatuFont, fontHight, FontStyle.Regular)
        W = "2"
        fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
        Xx1 = PLeft + 158
        Yy2 = InjiTop - (fontSize1.Height)
        g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)
        fontHight = 9
        INJI_FONT.Dispose()
        INJI_FONT = New Font(InsatuFont, fontHight, FontStyle.Regular)
        ' Moves the cursor down 4 units for the units line. The length units are right-edged at
        ' 10, 23 and 59, a little left of the label edges 13, 26 and 62.
        InjiTop = InjiTop + 4
        W = "m"
        fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
        Xx1 = PLeft + 10 - fontSize1.Width
        Yy2 = InjiTop - (fontSize1.Height / 2)
        g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

        Xx1 = PLeft + 23 - fontSize1.Width
        Yy2 = InjiTop - (fontSize1.Height / 2)
        g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

        Xx1 = PLeft + 59 - fontSize1.Width
        Yy2 = InjiTop - (fontSize1.Height / 2)
        g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

        ' Strength unit, right-edged at 78, two units left of the strength column's 80 edge.
        W = "kN"
        fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
        Xx1 = PLeft + 78 - fontSize1.Width
        Yy2 = InjiTop - (fontSize1.Height / 2)
        g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

        ' Stiffness unit, right-edged at 98 to match its column.
        W = "kN/rad"
        fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
        Xx1 = PLeft + 98 - fontSize1.Width
        Yy2 = InjiTop - (fontSize1.Height / 2)
        g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

        ' Labels the lever-arm column as the coordinate minus the reference coordinate,
        ' right-edged at 138 below the barred letter.
        If HokoChk = True Then
            W = "=Ｙ-Ｙs"
        Else
            W = "=Ｘ-Ｘs"
        End If
        fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
        Xx1 = PLeft + 138 - fontSize1.Width
        Yy2 = InjiTop - (fontSize1.Height / 2)
        g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

        ' Second line of the opening header. It is centred on 171 rather than right-aligned and
        ' has the same TaiShindanKOHO condition as the first line.
        If TaiShindanKOHO <> 2 Then
            W = "種類"
            fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
            Xx1 = PLeft + 171 - (fontSize1.Width / 2)
            Yy2 = InjiTop - (fontSize1.Height / 2)
            g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)
        End If

        ' Draws the title/header separator at InjiWW3 while the pen is still 0.3, then switches to
        ' 0.1 for the rule 3 units below the units line.
        g.DrawLine(pen1, PLeft, InjiWW3, PLeft + 181, InjiWW3)
        pen1.Width = 0.1
        InjiTop = InjiTop + 3
        g.DrawLine(pen1, PLeft, InjiTop, PLeft + 181, InjiTop)

        ' Second gate: the same accepted codes as the first, but the Siyoban5 route needs
        ' PrintkakuninChk6 equal to 63.
        If (PTypeChk = 859746225) Or (PTypeChk = 759746315) Or ((Siyoban5 <> "") And (PrintkakuninChk6 = 63)) Then
        Else
            Exit Sub
        End If

        ' Rows use an 8-point font. InjiTop is pulled back 1.5 units, so row k, drawn at InjiTop +
        ' k × 3, starts with k = 1 at 1.5 units below the rule.
        fontHight = 8
        INJI_FONT.Dispose()
        INJI_FONT = New Font(InsatuFont, fontHight, FontStyle.Regular)
        InjiTop = InjiTop - 1.5

        ' PageKento drives pagination. Values 1 and 2 print every element; 3 prints elements 1 to
        ' 67 as the first part of a split table; 4 prints element 68 to the end and resets
        ' PageKento to 1. With 90 elements, the split gives 67 rows and then 23. Any other value
        ' leaves StartNo and max at 0, so the loop runs once with NO = 0.
        If HokoChk = True Then
            If (PageKento = 1) Or (PageKento = 2) Then
                StartNo = 1
                ' KabeMaisuDataX holds the element count per floor, indexed by MMkai.
                max = KabeMaisuDataX(MMkai)
            ElseIf PageKento = 3 Then
                StartNo = 1
                ' Exactly 67 rows fit the first part of a split table, because the totals section
                ' is left for the second part.
                max = 67
            ElseIf PageKento = 4 Then
                ' Resetting to 1 here is what lets the totals section run after the second part,
                ' since only PageKento 3 skips it.
                PageKento = 1
                StartNo = 68
                max = KabeMaisuDataX(MMkai)
            End If
            ' Each pass fills one row: two coordinates, spec text, strength, stiffness, length,
            ' three stiffness products and the opening kind. Rows are offset by NO − StartNo + 1,
            ' so the second part of a split table starts at the top again; element 70 in the part
            ' starting at 68 lands at InjiTop + 9.
            For NO = StartNo To max
                If MMkai = 1 Then
                    ' Column 0 is stored in thousandths of the printed unit, so 4550 prints as
                    ' 4.550. Padding to 10 characters with leading spaces does not move the right
                    ' edge, because the measured width includes the spaces and x subtracts it.
                    W = Format$(KabeSyuturyokuData1X(NO, 0) / 1000, "0.000")
                End If
                If MMkai = 2 Then
                    W = Format$(KabeSyuturyokuData2X(NO, 0) / 1000, "0.000")
                End If
                If MMkai = 3 Then
                    W = Format$(KabeSyuturyokuData3X(NO, 0) / 1000, "0.000")
                End If
                If Len(W) < 10 Then
                    W = Space$(10 - Len(W)) & W
                End If
                fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                Xx1 = PLeft + 13 - fontSize1.Width
                Yy2 = InjiTop + (NO - StartNo + 1) * 3
                g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

                If MMkai = 1 Then
                    ' For the X direction this prints 400 − (v/1000 + 200), which equals 200 −
                    ' v/1000; a stored 50000 prints as 150.000. The Y branch below prints v/1000 −
                    ' 200 instead, so the two directions use opposite signs.
                    W = Format$(400 - ((KabeSyuturyokuData1X(NO, 8) / 1000) + 200), "0.000")
                End If
                If MMkai = 2 Then
                    W = Format$(400 - ((KabeSyuturyokuData2X(NO, 8) / 1000) + 200), "0.000")
                End If
                If MMkai = 3 Then
                    W = Format$(400 - ((KabeSyuturyokuData3X(NO, 8) / 1000) + 200), "0.000")
                End If
                If Len(W) < 10 Then
                    W = Space$(10 - Len(W)) & W
                End If
                fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                Xx1 = PLeft + 26 - fontSize1.Width
                Yy2 = InjiTop + (NO - StartNo + 1) * 3
                g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

                '===================================================

                If MMkai = 1 Then
                    ' Column 1 holds the element kind code. Codes 1 to 20 map to circled numbers
                    ' and 21 to 40 to full-width letters A to T; codes 100, 200 and 201 are
                    ' handled further down.
                    If KabeSyuturyokuData1X(NO, 1) = 1 Then
                        W = "①"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 2 Then
                        W = "②"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 3 Then
                        W = "③"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 4 Then
                        W = "④"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 5 Then
                        W = "⑤"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 6 Then
                        W = "⑥"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 7 Then
                        W = "⑦"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 8 Then
                        W = "⑧"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 9 Then
                        W = "⑨"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 10 Then
                        W = "⑩"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 11 Then
                        W = "⑪"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 12 Then
                        W = "⑫"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 13 Then
                        W = "⑬"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 14 Then
                        W = "⑭"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 15 Then
                        W = "⑮"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 16 Then
                        W = "⑯"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 17 Then
                        W = "⑰"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 18 Then
                        W = "⑱"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 19 Then
                        W = "⑲"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 20 Then
                        W = "⑳"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 21 Then
                        W = "Ａ"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 22 Then
                        W = "Ｂ"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 23 Then
                        W = "Ｃ"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 24 Then
                        W = "Ｄ"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 25 Then
                        W = "Ｅ"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 26 Then
                        W = "Ｆ"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 27 Then
                        W = "Ｇ"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 28 Then
                        W = "Ｈ"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 29 Then
                        W = "Ｉ"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 30 Then
                        W = "Ｊ"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 31 Then
                        W = "Ｋ"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 32 Then
                        W = "Ｌ"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 33 Then
                        W = "Ｍ"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 34 Then
                        W = "Ｎ"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 35 Then
                        W = "Ｏ"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 36 Then
                        W = "Ｐ"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 37 Then
                        W = "Ｑ"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 38 Then
                        W = "Ｒ"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 39 Then
                        W = "Ｓ"
                    End If
                    If KabeSyuturyokuData1X(NO, 1) = 40 Then
                        W = "Ｔ"
                    End If
                    ' Appends columns 16, 13 and 18 as bare digits. Str$ puts a leading space
                    ' before non-negative numbers and Trim$ removes it, so kind 1 with values 2, 1
                    ' and 0 gives "①210".
                    W = W & Trim$(Str$(KabeSyuturyokuData1X(NO, 16))) & Trim$(Str$(KabeSyuturyokuData1X(NO, 13))) & Trim$(Str$(KabeSyuturyokuData1X(NO, 18)))
                    ' When an element's foundation class (column 22) differs from KisoBunRui, a
                    ' Roman numeral for values 1 to 3 is appended. On floor 1 this is
                    ' unconditional; the floor 2 branch also requires Kaidate = 2, and the floor 3
                    ' branch never adds it.
                    If KabeSyuturyokuData1X(NO, 22) <> KisoBunRui Then
                        If KabeSyuturyokuData1X(NO, 22) = 1 Then
                            W = W & "Ⅰ"
                        End If
                        If KabeSyuturyokuData1X(NO, 22) = 2 Then
                            W = W & "Ⅱ"
                        End If
                        If KabeSyuturyokuData1X(NO, 22) = 3 Then
                            W = W & "Ⅲ"
                        End If
                    End If
                    ' The special kinds replace the whole text built above. Kinds 200 and 201 get
                    ' fixed labels, and kind 100 under TaiShindanKOHO 2 gets a column-size band
                    ' chosen from column 3 plus a suffix from column 7.
                    If KabeSyuturyokuData1X(NO, 1) = 200 Then
                        W = "制震金具仕口"
                    ElseIf KabeSyuturyokuData1X(NO, 1) = 201 Then
                        W = "制震金具(壁)"
                    ElseIf TaiShindanKOHO = 2 And KabeSyuturyokuData1X(NO, 1) = 100 Then
                        If KabeSyuturyokuData1X(NO, 3) = 1 Then
                            W = "柱<120"
                        ElseIf KabeSyuturyokuData1X(NO, 3) = 2 Then
                            W = "柱120-135"
                        ElseIf KabeSyuturyokuData1X(NO, 3) = 3 Then
                            W = "柱135-150"
                        ElseIf KabeSyuturyokuData1X(NO, 3) = 4 Then
                            W = "柱150-180"
                        ElseIf KabeSyuturyokuData1X(NO, 3) = 5 Then
                            W = "柱180-240"
                        ElseIf KabeSyuturyokuData1X(NO, 3) = 6 Then
                            W = "柱>240"
                        End If

                        ' Column 7 equal to 30 adds the two-character suffix; any other value adds
                        ' the single-character one.
                        If KabeSyuturyokuData1X(NO, 7) = 30 Then
                            W = W & "垂腰"
                        Else
                            W = W & "垂"
                        End If
                    ElseIf Val(KabeSyuturyokuData1X(NO, 12)) = 0 Then
                        If ((Val(KabeSyuturyokuData1X(NO, 31)) / Val(KabeSyuturyokuData1X(NO, 2))) * 1000) > 3.5 Then
                            ' Above the limit, the element's spec row in KabeYoso is found at
                            ' column 34 minus 1, zero-based, and checked for the brace text. A
                            ' brace spec gets 壁面高 when column 32 or 33 is positive and 壁高
                            ' otherwise, and other specs get 面高. A column 34 of 0 gives index −1,
                            ' which raises an error and ends in Print_ERR.
                            If InStr(KabeYoso(Val(KabeSyuturyokuData1X(NO, 34)) - 1, 1), "筋かい") > 0 Then
                                If KabeSyuturyokuData1X(NO, 32) > 0 Or KabeSyuturyokuData1X(NO, 33) > 0 Then
                                    W = W & "壁面高"
                                Else
                                    W = W & "壁高"
                                End If
                            Else
                                W = W & "面高"
                            End If
                        Else
                            ' At or below the limit, 面高 is added only when column 32 or 33 is
                            ' positive.
                            If KabeSyuturyokuData1X(NO, 32) > 0 Or KabeSyuturyokuData1X(NO, 33) > 0 Then
                                W = W & "面高"
                            End If
                        End If
                    End If
                ElseIf MMkai = 2 Then
                    ' Floor 2 repeats the floor 1 logic on KabeSyuturyokuData2X, with the one
                    ' difference in the foundation-class condition.
                    If KabeSyuturyokuData2X(NO, 1) = 1 Then
                        W = "①"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 2 Then
                        W = "②"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 3 Then
                        W = "③"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 4 Then
                        W = "④"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 5 Then
                        W = "⑤"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 6 Then
                        W = "⑥"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 7 Then
                        W = "⑦"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 8 Then
                        W = "⑧"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 9 Then
                        W = "⑨"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 10 Then
                        W = "⑩"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 11 Then
                        W = "⑪"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 12 Then
                        W = "⑫"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 13 Then
                        W = "⑬"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 14 Then
                        W = "⑭"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 15 Then
                        W = "⑮"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 16 Then
                        W = "⑯"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 17 Then
                        W = "⑰"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 18 Then
                        W = "⑱"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 19 Then
                        W = "⑲"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 20 Then
                        W = "⑳"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 21 Then
                        W = "Ａ"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 22 Then
                        W = "Ｂ"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 23 Then
                        W = "Ｃ"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 24 Then
                        W = "Ｄ"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 25 Then
                        W = "Ｅ"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 26 Then
                        W = "Ｆ"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 27 Then
                        W = "Ｇ"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 28 Then
                        W = "Ｈ"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 29 Then
                        W = "Ｉ"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 30 Then
                        W = "Ｊ"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 31 Then
                        W = "Ｋ"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 32 Then
                        W = "Ｌ"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 33 Then
                        W = "Ｍ"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 34 Then
                        W = "Ｎ"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 35 Then
                        W = "Ｏ"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 36 Then
                        W = "Ｐ"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 37 Then
                        W = "Ｑ"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 38 Then
                        W = "Ｒ"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 39 Then
                        W = "Ｓ"
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 40 Then
                        W = "Ｔ"
                    End If
                    W = W & Trim$(Str$(KabeSyuturyokuData2X(NO, 16))) & Trim$(Str$(KabeSyuturyokuData2X(NO, 13))) & Trim$(Str$(KabeSyuturyokuData2X(NO, 18)))
                    ' On floor 2 the foundation-class numeral also requires Kaidate = 2.
                    If Kaidate = 2 And KabeSyuturyokuData2X(NO, 22) <> KisoBunRui Then
                        If KabeSyuturyokuData2X(NO, 22) = 1 Then
                            W = W & "Ⅰ"
                        End If
                        If KabeSyuturyokuData2X(NO, 22) = 2 Then
                            W = W & "Ⅱ"
                        End If
                        If KabeSyuturyokuData2X(NO, 22) = 3 Then
                            W = W & "Ⅲ"
                        End If
                    End If
                    If KabeSyuturyokuData2X(NO, 1) = 200 Then
                        W = "制震金具仕口"
                    ElseIf KabeSyuturyokuData2X(NO, 1) = 201 Then
                        W = "制震金具(壁)"
                    ElseIf TaiShindanKOHO = 2 And KabeSyuturyokuData2X(NO, 1) = 100 Then
                        If KabeSyuturyokuData2X(NO, 3) = 1 Then
                            W = "柱<120"
                        ElseIf KabeSyuturyokuData2X(NO, 3) = 2 Then
                            W = "柱120-135"
                        ElseIf KabeSyuturyokuData2X(NO, 3) = 3 Then
                            W = "柱135-150"
                        ElseIf KabeSyuturyokuData2X(NO, 3) = 4 Then
                            W = "柱150-180"
                        ElseIf KabeSyuturyokuData2X(NO, 3) = 5 Then
                            W = "柱180-240"
                        ElseIf KabeSyuturyokuData2X(NO, 3) = 6 Then
                            W = "柱>240"
                        End If

                        If KabeSyuturyokuData2X(NO, 7) = 30 Then
                            W = W & "垂腰"
                        Else
                            W = W & "垂"
                        End If
                    ElseIf Val(KabeSyuturyokuData2X(NO, 12)) = 0 Then
                        If ((Val(KabeSyuturyokuData2X(NO, 31)) / Val(KabeSyuturyokuData2X(NO, 2))) * 1000) > 3.5 Then
                            If InStr(KabeYoso(Val(KabeSyuturyokuData2X(NO, 34)) - 1, 1), "筋かい") > 0 Then
                                If KabeSyuturyokuData2X(NO, 32) > 0 Or KabeSyuturyokuData2X(NO, 33) > 0 Then
                                    W = W & "壁面高"
                                Else
                                    W = W & "壁高"
                                End If
                            Else
                                W = W & "面高"
                            End If
                        Else
                            If KabeSyuturyokuData2X(NO, 32) > 0 Or KabeSyuturyokuData2X(NO, 33) > 0 Then
                                W = W & "面高"
                            End If
                        End If
                    End If
                ElseIf MMkai = 3 Then
                    ' Floor 3 repeats the same logic on KabeSyuturyokuData3X.
                    If KabeSyuturyokuData3X(NO, 1) = 1 Then
                        W = "①"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 2 Then
                        W = "②"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 3 Then
                        W = "③"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 4 Then
                        W = "④"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 5 Then
                        W = "⑤"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 6 Then
                        W = "⑥"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 7 Then
                        W = "⑦"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 8 Then
                        W = "⑧"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 9 Then
                        W = "⑨"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 10 Then
                        W = "⑩"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 11 Then
                        W = "⑪"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 12 Then
                        W = "⑫"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 13 Then
                        W = "⑬"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 14 Then
                        W = "⑭"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 15 Then
                        W = "⑮"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 16 Then
                        W = "⑯"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 17 Then
                        W = "⑰"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 18 Then
                        W = "⑱"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 19 Then
                        W = "⑲"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 20 Then
                        W = "⑳"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 21 Then
                        W = "Ａ"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 22 Then
                        W = "Ｂ"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 23 Then
                        W = "Ｃ"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 24 Then
                        W = "Ｄ"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 25 Then
                        W = "Ｅ"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 26 Then
                        W = "Ｆ"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 27 Then
                        W = "Ｇ"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 28 Then
                        W = "Ｈ"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 29 Then
                        W = "Ｉ"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 30 Then
                        W = "Ｊ"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 31 Then
                        W = "Ｋ"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 32 Then
                        W = "Ｌ"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 33 Then
                        W = "Ｍ"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 34 Then
                        W = "Ｎ"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 35 Then
                        W = "Ｏ"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 36 Then
                        W = "Ｐ"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 37 Then
                        W = "Ｑ"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 38 Then
                        W = "Ｒ"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 39 Then
                        W = "Ｓ"
                    End If
                    If KabeSyuturyokuData3X(NO, 1) = 40 Then
                        W = "Ｔ"
                    End If
                    ' The floor 3 branch goes straight from the appended digits to the special
                    ' kinds, with no foundation-class numeral.
                    W = W & Trim$(Str$(KabeSyuturyokuData3X(NO, 16))) & Trim$(Str$(KabeSyuturyokuData3X(NO, 13))) & Trim$(Str$(KabeSyuturyokuData3X(NO, 18)))
                    If KabeSyuturyokuData3X(NO, 1) = 200 Then
                        W = "制震金具仕口"
                    ElseIf KabeSyuturyokuData3X(NO, 1) = 201 Then
                        W = "制震金具(壁)"
                    ElseIf TaiShindanKOHO = 2 And KabeSyuturyokuData3X(NO, 1) = 100 Then
                        If KabeSyuturyokuData3X(NO, 3) = 1 Then
                            W = "柱<120"
                        ElseIf KabeSyuturyokuData3X(NO, 3) = 2 Then
                            W = "柱120-135"
                        ElseIf KabeSyuturyokuData3X(NO, 3) = 3 Then
                            W = "柱135-150"
                        ElseIf KabeSyuturyokuData3X(NO, 3) = 4 Then
                            W = "柱150-180"
                        ElseIf KabeSyuturyokuData3X(NO, 3) = 5 Then
                            W = "柱180-240"
                        ElseIf KabeSyuturyokuData3X(NO, 3) = 6 Then
                            W = "柱>240"
                        End If

                        If KabeSyuturyokuData3X(NO, 7) = 30 Then
                            W = W & "垂腰"
                        Else
                            W = W & "垂"
                        End If
                    ElseIf Val(KabeSyuturyokuData3X(NO, 12)) = 0 Then
                        If ((Val(KabeSyuturyokuData3X(NO, 31)) / Val(KabeSyuturyokuData3X(NO, 2))) * 1000) > 3.5 Then
                            If InStr(KabeYoso(Val(KabeSyuturyokuData3X(NO, 34)) - 1, 1), "筋かい") > 0 Then
                                If KabeSyuturyokuData3X(NO, 32) > 0 Or KabeSyuturyokuData3X(NO, 33) > 0 Then
                                    W = W & "壁面高"
                                Else
                                    W = W & "壁高"
                                End If
                            Else
                                W = W & "面高"
                            End If
                        Else
                            If KabeSyuturyokuData3X(NO, 32) > 0 Or KabeSyuturyokuData3X(NO, 33) > 0 Then
                                W = W & "面高"
                            End If
                        End If
                    End If
                End If
                ' The spec text is left-aligned at PLeft + 30 rather than right-aligned. Its
                ' measured size is computed but not used for placement.
                fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                Xx1 = PLeft + 30
                Yy2 = InjiTop + (NO - StartNo + 1) * 3
                g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)
                '===================================================

                If MMkai = 1 Then
                    ' Corrected strength from column 20, formatted with two decimals and
                    ' right-edged at 80.
                    W = Format$(KabeSyuturyokuData1X(NO, 20), "0.00")
                ElseIf MMkai = 2 Then
                    W = Format$(KabeSyuturyokuData2X(NO, 20), "0.00")
                ElseIf MMkai = 3 Then
                    W = Format$(KabeSyuturyokuData3X(NO, 20), "0.00")
                End If
                If Len(W) < 10 Then
                    W = Space$(10 - Len(W)) & W
                End If
                fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                Xx1 = PLeft + 80 - fontSize1.Width
                Yy2 = InjiTop + (NO - StartNo + 1) * 3
                g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

                If MMkai = 1 Then
                    ' Column 21 is converted straight to text without Format$, so it prints with
                    ' whatever digits it holds, right-edged at 98.
                    W = KabeSyuturyokuData1X(NO, 21)
                End If
                If MMkai = 2 Then
                    W = KabeSyuturyokuData2X(NO, 21)
                End If
                If MMkai = 3 Then
                    W = KabeSyuturyokuData3X(NO, 21)
                End If
                If Len(W) < 10 Then
                    W = Space$(10 - Len(W)) & W
                End If
                fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                Xx1 = PLeft + 98 - fontSize1.Width
                Yy2 = InjiTop + (NO - StartNo + 1) * 3
                g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

                ' Wall length from column 2, right-edged at 62 even though it is drawn after the
                ' strength and stiffness columns. Kind 100 under TaiShindanKOHO 2 jumps past it
                ' and leaves the cell blank, and kind 200 draws an empty string. Otherwise 1820
                ' prints as 1.820, or as 1.8200 when KetaHyojiChk is set.
                If MMkai = 1 Then
                    If TaiShindanKOHO = 2 And KabeSyuturyokuData1X(NO, 1) = 100 Then
                        GoTo KANSSEN1
                    ElseIf KabeSyuturyokuData1X(NO, 1) = 200 Then
                        W = ""
                    ElseIf KetaHyojiChk = True Then
                        W = Format$(KabeSyuturyokuData1X(NO, 2) / 1000, "0.0000")
                    Else
                        W = Format$(KabeSyuturyokuData1X(NO, 2) / 1000, "0.000")
                    End If
                    If Len(W) < 10 Then
                        W = Space$(10 - Len(W)) & W
                    End If
                    fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                    Xx1 = PLeft + 62 - fontSize1.Width
                    Yy2 = InjiTop + (NO - StartNo + 1) * 3
                    g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)
                ElseIf MMkai = 2 Then
                    If TaiShindanKOHO = 2 And KabeSyuturyokuData2X(NO, 1) = 100 Then
                        GoTo KANSSEN1
                    ElseIf KabeSyuturyokuData2X(NO, 1) = 200 Then
                        W = ""
                    ElseIf KetaHyojiChk = True Then
                        W = Format$(KabeSyuturyokuData2X(NO, 2) / 1000, "0.0000")
                    Else
                        W = Format$(KabeSyuturyokuData2X(NO, 2) / 1000, "0.000")
                    End If
                    If Len(W) < 10 Then
                        W = Space$(10 - Len(W)) & W
                    End If
                    fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                    Xx1 = PLeft + 62 - fontSize1.Width
                    Yy2 = InjiTop + (NO - StartNo + 1) * 3
                    g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)
                ElseIf MMkai = 3 Then
                    If TaiShindanKOHO = 2 And KabeSyuturyokuData3X(NO, 1) = 100 Then
                        GoTo KANSSEN1
                    ElseIf KabeSyuturyokuData3X(NO, 1) = 200 Then
                        W = ""
                    ElseIf KetaHyojiChk = True Then
                        W = Format$(KabeSyuturyokuData3X(NO, 2) / 1000, "0.0000")
                    Else
                        W = Format$(KabeSyuturyokuData3X(NO, 2) / 1000, "0.000")
                    End If
                    If Len(W) < 10 Then
                        W = Space$(10 - Len(W)) & W
                    End If
                    fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                    Xx1 = PLeft + 62 - fontSize1.Width
                    Yy2 = InjiTop + (NO - StartNo + 1) * 3
                    g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)
                End If
' Rejoins here whether or not the length was drawn, so the stiffness products print for every
' element.
KANSSEN1:

                If MMkai = 1 Then
                    ' Columns 26, 27 and 28 fill the three product columns at 118, 138 and 158
                    ' with three decimals each.
                    W = Format$(KabeSyuturyokuData1X(NO, 26), "0.000")
                End If
                If MMkai = 2 Then
                    W = Format$(KabeSyuturyokuData2X(NO, 26), "0.000")
                End If
                If MMkai = 3 Then
                    W = Format$(KabeSyuturyokuData3X(NO, 26), "0.000")
                End If
                ' In this X branch, columns 26 and 28 are always padded to 15 characters. A
                ' formatted value longer than 15 gives Space$ a negative length, which raises an
                ' error and ends in Print_ERR.
                W = Space$(15 - Len(W)) & W
                fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                Xx1 = PLeft + 118 - fontSize1.Width
                Yy2 = InjiTop + (NO - StartNo + 1) * 3
                g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

                If MMkai = 1 Then
                    W = Format$(KabeSyuturyokuData1X(NO, 27), "0.000")
                End If
                If MMkai = 2 Then
                    W = Format$(KabeSyuturyokuData2X(NO, 27), "0.000")
                End If
                If MMkai = 3 Then
                    W = Format$(KabeSyuturyokuData3X(NO, 27), "0.000")
                End If
                If Len(W) < 10 Then
                    W = Space$(10 - Len(W)) & W
                End If
                fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                Xx1 = PLeft + 138 - fontSize1.Width
                Yy2 = InjiTop + (NO - StartNo + 1) * 3
                g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

                If MMkai = 1 Then
                    W = Format$(KabeSyuturyokuData1X(NO, 28), "0.000")
                End If
                If MMkai = 2 Then
                    W = Format$(KabeSyuturyokuData2X(NO, 28), "0.000")
                End If
                If MMkai = 3 Then
                    W = Format$(KabeSyuturyokuData3X(NO, 28), "0.000")
                End If
                W = Space$(15 - Len(W)) & W
                fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                Xx1 = PLeft + 158 - fontSize1.Width
                Yy2 = InjiTop + (NO - StartNo + 1) * 3
                g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

                ' Opening kind. It is skipped for kind 100 under TaiShindanKOHO 2 and for kind
                ' 200. When column 12 is positive, a column 13 value of 1 prints 窓 and 2 prints
                ' 掃出, centred at 171.
                If MMkai = 1 Then
                    If TaiShindanKOHO = 2 And KabeSyuturyokuData1X(NO, 1) = 100 Then
                        GoTo NEXT_NO
                    ElseIf KabeSyuturyokuData1X(NO, 1) = 200 Then
                        GoTo NEXT_NO
                    ElseIf KabeSyuturyokuData1X(NO, 12) > 0 Then
                        If KabeSyuturyokuData1X(NO, 13) = 1 Then
                            W = "窓"
                        ElseIf KabeSyuturyokuData1X(NO, 13) = 2 Then
                            W = "掃出"
                        End If
                        fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                        Xx1 = PLeft + 171 - (fontSize1.Width / 2)
                        Yy2 = InjiTop + (NO - StartNo + 1) * 3
                        g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)
                    End If
                ElseIf MMkai = 2 Then
                    If TaiShindanKOHO = 2 And KabeSyuturyokuData2X(NO, 1) = 100 Then
                        GoTo NEXT_NO
                    ElseIf KabeSyuturyokuData2X(NO, 1) = 200 Then
                        GoTo NEXT_NO
                    ElseIf KabeSyuturyokuData2X(NO, 12) > 0 Then
                        If KabeSyuturyokuData2X(NO, 13) = 1 Then
                            W = "窓"
                        ElseIf KabeSyuturyokuData2X(NO, 13) = 2 Then
                            W = "掃出"
                        End If
                        fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                        Xx1 = PLeft + 171 - (fontSize1.Width / 2)
                        Yy2 = InjiTop + (NO - StartNo + 1) * 3
                        g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)
                    End If
                ElseIf MMkai = 3 Then
                    If TaiShindanKOHO = 2 And KabeSyuturyokuData3X(NO, 1) = 100 Then
                        GoTo NEXT_NO
                    ElseIf KabeSyuturyokuData3X(NO, 1) = 200 Then
                        GoTo NEXT_NO
                    ElseIf KabeSyuturyokuData3X(NO, 12) > 0 Then
                        If KabeSyuturyokuData3X(NO, 13) = 1 Then
                            W = "窓"
                        ElseIf KabeSyuturyokuData3X(NO, 13) = 2 Then
                            W = "掃出"
                        End If
                        fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                        Xx1 = PLeft + 171 - (fontSize1.Width / 2)
                        Yy2 = InjiTop + (NO - StartNo + 1) * 3
                        g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)
                    End If
                End If
' Both skips land here, so the next element still gets its own row.
NEXT_NO:
            Next NO
        Else
            ' The Y direction mirrors the X branch using the Y arrays and KabeMaisuDataY.
            ' Pagination, the PageKento reset and the row layout are the same; the differences are
            ' noted where they occur.
            If (PageKento = 1) Or (PageKento = 2) Then
                StartNo = 1
                max = KabeMaisuDataY(MMkai)
            ElseIf PageKento = 3 Then
                StartNo = 1
                max = 67
            ElseIf PageKento = 4 Then
                PageKento = 1
                StartNo = 68
                max = KabeMaisuDataY(MMkai)
            End If
            ' Row offsets follow the same NO − StartNo + 1 rule as in the X branch.
            For NO = StartNo To max
                If MMkai = 1 Then
                    ' Same thousandths conversion for column 0 as in the X branch.
                    W = Format$(KabeSyuturyokuData1Y(NO, 0) / 1000, "0.000")
                End If
                If MMkai = 2 Then
                    W = Format$(KabeSyuturyokuData2Y(NO, 0) / 1000, "0.000")
                End If
                If MMkai = 3 Then
                    W = Format$(KabeSyuturyokuData3Y(NO, 0) / 1000, "0.000")
                End If
                If Len(W) < 10 Then
                    W = Space$(10 - Len(W)) & W
                End If
                fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                Xx1 = PLeft + 13 - fontSize1.Width
                Yy2 = InjiTop + (NO - StartNo + 1) * 3
                g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

                If MMkai = 1 Then
                    ' The Y direction subtracts the 200 offset directly rather than mirroring it,
                    ' so a stored 250000 prints as 50.000 and 150000 prints as −50.000.
                    W = Format$((KabeSyuturyokuData1Y(NO, 8) / 1000) - 200, "0.000")
                End If
                If MMkai = 2 Then
                    W = Format$((KabeSyuturyokuData2Y(NO, 8) / 1000) - 200, "0.000")
                End If
                If MMkai = 3 Then
                    W = Format$((KabeSyuturyokuData3Y(NO, 8) / 1000) - 200, "0.000")
                End If
                If Len(W) < 10 Then
                    W = Space$(10 - Len(W)) & W
                End If
                fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                Xx1 = PLeft + 26 - fontSize1.Width
                Yy2 = InjiTop + (NO - StartNo + 1) * 3
                g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

                '===================================================

                If MMkai = 1 Then
                    ' Same kind-code mapping from column 1 as in the X branch.
                    If KabeSyuturyokuData1Y(NO, 1) = 1 Then
                        W = "①"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 2 Then
                        W = "②"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 3 Then
                        W = "③"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 4 Then
                        W = "④"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 5 Then
                        W = "⑤"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 6 Then
                        W = "⑥"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 7 Then
                        W = "⑦"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 8 Then
                        W = "⑧"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 9 Then
                        W = "⑨"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 10 Then
                        W = "⑩"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 11 Then
                        W = "⑪"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 12 Then
                        W = "⑫"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 13 Then
                        W = "⑬"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 14 Then
                        W = "⑭"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 15 Then
                        W = "⑮"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 16 Then
                        W = "⑯"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 17 Then
                        W = "⑰"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 18 Then
                        W = "⑱"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 19 Then
                        W = "⑲"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 20 Then
                        W = "⑳"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 21 Then
                        W = "Ａ"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 22 Then
                        W = "Ｂ"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 23 Then
                        W = "Ｃ"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 24 Then
                        W = "Ｄ"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 25 Then
                        W = "Ｅ"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 26 Then
                        W = "Ｆ"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 27 Then
                        W = "Ｇ"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 28 Then
                        W = "Ｈ"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 29 Then
                        W = "Ｉ"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 30 Then
                        W = "Ｊ"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 31 Then
                        W = "Ｋ"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 32 Then
                        W = "Ｌ"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 33 Then
                        W = "Ｍ"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 34 Then
                        W = "Ｎ"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 35 Then
                        W = "Ｏ"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 36 Then
                        W = "Ｐ"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 37 Then
                        W = "Ｑ"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 38 Then
                        W = "Ｒ"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 39 Then
                        W = "Ｓ"
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 40 Then
                        W = "Ｔ"
                    End If
                    ' Same digit suffix from columns 16, 13 and 18.
                    W = W & Trim$(Str$(KabeSyuturyokuData1Y(NO, 16))) & Trim$(Str$(KabeSyuturyokuData1Y(NO, 13))) & Trim$(Str$(KabeSyuturyokuData1Y(NO, 18)))
                    ' Floor 1 adds the foundation-class numeral whenever column 22 differs from
                    ' KisoBunRui.
                    If KabeSyuturyokuData1Y(NO, 22) <> KisoBunRui Then
                        If KabeSyuturyokuData1Y(NO, 22) = 1 Then
                            W = W & "Ⅰ"
                        End If
                        If KabeSyuturyokuData1Y(NO, 22) = 2 Then
                            W = W & "Ⅱ"
                        End If
                        If KabeSyuturyokuData1Y(NO, 22) = 3 Then
                            W = W & "Ⅲ"
                        End If
                    End If
                    If KabeSyuturyokuData1Y(NO, 1) = 200 Then
                        W = "制震金具仕口"
                    ElseIf KabeSyuturyokuData1Y(NO, 1) = 201 Then
                        W = "制震金具(壁)"
                    ElseIf TaiShindanKOHO = 2 And KabeSyuturyokuData1Y(NO, 1) = 100 Then
                        If KabeSyuturyokuData1Y(NO, 3) = 1 Then
                            W = "柱<120"
                        ElseIf KabeSyuturyokuData1Y(NO, 3) = 2 Then
                            W = "柱120-135"
                        ElseIf KabeSyuturyokuData1Y(NO, 3) = 3 Then
                            W = "柱135-150"
                        ElseIf KabeSyuturyokuData1Y(NO, 3) = 4 Then
                            W = "柱150-180"
                        ElseIf KabeSyuturyokuData1Y(NO, 3) = 5 Then
                            W = "柱180-240"
                        ElseIf KabeSyuturyokuData1Y(NO, 3) = 6 Then
                            W = "柱>240"
                        End If

                        If KabeSyuturyokuData1Y(NO, 7) = 30 Then
                            W = W & "垂腰"
                        Else
                            W = W & "垂"
                        End If
                    ElseIf Val(KabeSyuturyokuData1Y(NO, 12)) = 0 Then
                        ' Same height-ratio test against 3.5 as in the X branch.
                        If ((Val(KabeSyuturyokuData1Y(NO, 31)) / Val(KabeSyuturyokuData1Y(NO, 2))) * 1000) > 3.5 Then
                            If InStr(KabeYoso(Val(KabeSyuturyokuData1Y(NO, 34)) - 1, 1), "筋かい") > 0 Then
                                If KabeSyuturyokuData1Y(NO, 32) > 0 Or KabeSyuturyokuData1Y(NO, 33) > 0 Then
                                    W = W & "壁面高"
                                Else
                                    W = W & "壁高"
                                End If
                            Else
                                W = W & "面高"
                            End If
                        Else
                            If KabeSyuturyokuData1Y(NO, 32) > 0 Or KabeSyuturyokuData1Y(NO, 33) > 0 Then
                                W = W & "面高"
                            End If
                        End If
                    End If
                ElseIf MMkai = 2 Then
                    ' Floor 2 Y branch, using KabeSyuturyokuData2Y.
                    If KabeSyuturyokuData2Y(NO, 1) = 1 Then
                        W = "①"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 2 Then
                        W = "②"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 3 Then
                        W = "③"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 4 Then
                        W = "④"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 5 Then
                        W = "⑤"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 6 Then
                        W = "⑥"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 7 Then
                        W = "⑦"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 8 Then
                        W = "⑧"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 9 Then
                        W = "⑨"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 10 Then
                        W = "⑩"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 11 Then
                        W = "⑪"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 12 Then
                        W = "⑫"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 13 Then
                        W = "⑬"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 14 Then
                        W = "⑭"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 15 Then
                        W = "⑮"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 16 Then
                        W = "⑯"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 17 Then
                        W = "⑰"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 18 Then
                        W = "⑱"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 19 Then
                        W = "⑲"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 20 Then
                        W = "⑳"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 21 Then
                        W = "Ａ"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 22 Then
                        W = "Ｂ"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 23 Then
                        W = "Ｃ"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 24 Then
                        W = "Ｄ"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 25 Then
                        W = "Ｅ"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 26 Then
                        W = "Ｆ"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 27 Then
                        W = "Ｇ"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 28 Then
                        W = "Ｈ"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 29 Then
                        W = "Ｉ"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 30 Then
                        W = "Ｊ"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 31 Then
                        W = "Ｋ"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 32 Then
                        W = "Ｌ"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 33 Then
                        W = "Ｍ"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 34 Then
                        W = "Ｎ"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 35 Then
                        W = "Ｏ"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 36 Then
                        W = "Ｐ"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 37 Then
                        W = "Ｑ"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 38 Then
                        W = "Ｒ"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 39 Then
                        W = "Ｓ"
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 40 Then
                        W = "Ｔ"
                    End If
                    W = W & Trim$(Str$(KabeSyuturyokuData2Y(NO, 16))) & Trim$(Str$(KabeSyuturyokuData2Y(NO, 13))) & Trim$(Str$(KabeSyuturyokuData2Y(NO, 18)))
                    ' As on the X side, floor 2 requires Kaidate = 2 before adding the numeral.
                    If Kaidate = 2 And KabeSyuturyokuData2Y(NO, 22) <> KisoBunRui Then
                        If KabeSyuturyokuData2Y(NO, 22) = 1 Then
                            W = W & "Ⅰ"
                        End If
                        If KabeSyuturyokuData2Y(NO, 22) = 2 Then
                            W = W & "Ⅱ"
                        End If
                        If KabeSyuturyokuData2Y(NO, 22) = 3 Then
                            W = W & "Ⅲ"
                        End If
                    End If
                    If KabeSyuturyokuData2Y(NO, 1) = 200 Then
                        W = "制震金具仕口"
                    ElseIf KabeSyuturyokuData2Y(NO, 1) = 201 Then
                        W = "制震金具(壁)"
                    ElseIf TaiShindanKOHO = 2 And KabeSyuturyokuData2Y(NO, 1) = 100 Then
                        If KabeSyuturyokuData2Y(NO, 3) = 1 Then
                            W = "柱<120"
                        ElseIf KabeSyuturyokuData2Y(NO, 3) = 2 Then
                            W = "柱120-135"
                        ElseIf KabeSyuturyokuData2Y(NO, 3) = 3 Then
                            W = "柱135-150"
                        ElseIf KabeSyuturyokuData2Y(NO, 3) = 4 Then
                            W = "柱150-180"
                        ElseIf KabeSyuturyokuData2Y(NO, 3) = 5 Then
                            W = "柱180-240"
                        ElseIf KabeSyuturyokuData2Y(NO, 3) = 6 Then
                            W = "柱>240"
                        End If

                        If KabeSyuturyokuData2Y(NO, 7) = 30 Then
                            W = W & "垂腰"
                        Else
                            W = W & "垂"
                        End If
                    ElseIf Val(KabeSyuturyokuData2Y(NO, 12)) = 0 Then
                        If ((Val(KabeSyuturyokuData2Y(NO, 31)) / Val(KabeSyuturyokuData2Y(NO, 2))) * 1000) > 3.5 Then
                            If InStr(KabeYoso(Val(KabeSyuturyokuData2Y(NO, 34)) - 1, 1), "筋かい") > 0 Then
                                If KabeSyuturyokuData2Y(NO, 32) > 0 Or KabeSyuturyokuData2Y(NO, 33) > 0 Then
                                    W = W & "壁面高"
                                Else
                                    W = W & "壁高"
                                End If
                            Else
                                W = W & "面高"
                            End If
                        Else
                            If KabeSyuturyokuData2Y(NO, 32) > 0 Or KabeSyuturyokuData2Y(NO, 33) > 0 Then
                                W = W & "面高"
                            End If
                        End If
                    End If
                ElseIf MMkai = 3 Then
                    ' Floor 3 Y branch, using KabeSyuturyokuData3Y.
                    If KabeSyuturyokuData3Y(NO, 1) = 1 Then
                        W = "①"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 2 Then
                        W = "②"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 3 Then
                        W = "③"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 4 Then
                        W = "④"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 5 Then
                        W = "⑤"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 6 Then
                        W = "⑥"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 7 Then
                        W = "⑦"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 8 Then
                        W = "⑧"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 9 Then
                        W = "⑨"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 10 Then
                        W = "⑩"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 11 Then
                        W = "⑪"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 12 Then
                        W = "⑫"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 13 Then
                        W = "⑬"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 14 Then
                        W = "⑭"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 15 Then
                        W = "⑮"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 16 Then
                        W = "⑯"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 17 Then
                        W = "⑰"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 18 Then
                        W = "⑱"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 19 Then
                        W = "⑲"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 20 Then
                        W = "⑳"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 21 Then
                        W = "Ａ"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 22 Then
                        W = "Ｂ"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 23 Then
                        W = "Ｃ"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 24 Then
                        W = "Ｄ"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 25 Then
                        W = "Ｅ"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 26 Then
                        W = "Ｆ"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 27 Then
                        W = "Ｇ"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 28 Then
                        W = "Ｈ"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 29 Then
                        W = "Ｉ"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 30 Then
                        W = "Ｊ"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 31 Then
                        W = "Ｋ"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 32 Then
                        W = "Ｌ"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 33 Then
                        W = "Ｍ"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 34 Then
                        W = "Ｎ"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 35 Then
                        W = "Ｏ"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 36 Then
                        W = "Ｐ"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 37 Then
                        W = "Ｑ"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 38 Then
                        W = "Ｒ"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 39 Then
                        W = "Ｓ"
                    End If
                    If KabeSyuturyokuData3Y(NO, 1) = 40 Then
                        W = "Ｔ"
                    End If
                    ' As on the X side, floor 3 appends no foundation-class numeral.
                    W = W & Trim$(Str$(KabeSyuturyokuData3Y(NO, 16))) & Trim$(Str$(KabeSyuturyokuData3Y(NO, 13))) & Trim$(Str$(KabeSyuturyokuData3Y(NO, 18)))
                    If KabeSyuturyokuData3Y(NO, 1) = 200 Then
                        W = "制震金具仕口"
                    ElseIf KabeSyuturyokuData3Y(NO, 1) = 201 Then
                        W = "制震金具(壁)"
                    ElseIf TaiShindanKOHO = 2 And KabeSyuturyokuData3Y(NO, 1) = 100 Then
                        If KabeSyuturyokuData3Y(NO, 3) = 1 Then
                            W = "柱<120"
                        ElseIf KabeSyuturyokuData3Y(NO, 3) = 2 Then
                            W = "柱120-135"
                        ElseIf KabeSyuturyokuData3Y(NO, 3) = 3 Then
                            W = "柱135-150"
                        ElseIf KabeSyuturyokuData3Y(NO, 3) = 4 Then
                            W = "柱150-180"
                        ElseIf KabeSyuturyokuData3Y(NO, 3) = 5 Then
                            W = "柱180-240"
                        ElseIf KabeSyuturyokuData3Y(NO, 3) = 6 Then
                            W = "柱>240"
                        End If

                        If KabeSyuturyokuData3Y(NO, 7) = 30 Then
                            W = W & "垂腰"
                        Else
                            W = W & "垂"
                        End If
                    ElseIf Val(KabeSyuturyokuData3Y(NO, 12)) = 0 Then
                        If ((Val(KabeSyuturyokuData3Y(NO, 31)) / Val(KabeSyuturyokuData3Y(NO, 2))) * 1000) > 3.5 Then
                            If InStr(KabeYoso(Val(KabeSyuturyokuData3Y(NO, 34)) - 1, 1), "筋かい") > 0 Then
                                If KabeSyuturyokuData3Y(NO, 32) > 0 Or KabeSyuturyokuData3Y(NO, 33) > 0 Then
                                    W = W & "壁面高"
                                Else
                                    W = W & "壁高"
                                End If
                            Else
                                W = W & "面高"
                            End If
                        Else
                            If KabeSyuturyokuData3Y(NO, 32) > 0 Or KabeSyuturyokuData3Y(NO, 33) > 0 Then
                                W = W & "面高"
                            End If
                        End If
                    End If
                End If
                fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                ' Spec text starts at the same left position, 30, as in the X branch.
                Xx1 = PLeft + 30
                Yy2 = InjiTop + (NO - StartNo + 1) * 3
                g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)
                '===================================================

                If MMkai = 1 Then
                    ' Two-decimal strength from column 20, right-edged at 80.
                    W = Format$(KabeSyuturyokuData1Y(NO, 20), "0.00")
                ElseIf MMkai = 2 Then
                    W = Format$(KabeSyuturyokuData2Y(NO, 20), "0.00")
                ElseIf MMkai = 3 Then
                    W = Format$(KabeSyuturyokuData3Y(NO, 20), "0.00")
                End If
                If Len(W) < 10 Then
                    W = Space$(10 - Len(W)) & W
                End If
                fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                Xx1 = PLeft + 80 - fontSize1.Width
                Yy2 = InjiTop + (NO - StartNo + 1) * 3
                g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

                If MMkai = 1 Then
                    ' Stiffness from column 21 is copied as text without formatting.
                    W = KabeSyuturyokuData1Y(NO, 21)
                End If
                If MMkai = 2 Then
                    W = KabeSyuturyokuData2Y(NO, 21)
                End If
                If MMkai = 3 Then
                    W = KabeSyuturyokuData3Y(NO, 21)
                End If
                If Len(W) < 10 Then
                    W = Space$(10 - Len(W)) & W
                End If
                fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                Xx1 = PLeft + 98 - fontSize1.Width
                Yy2 = InjiTop + (NO - StartNo + 1) * 3
                g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

                If MMkai = 1 Then
                    ' Same length rules as the X branch: blank for kind 100 under TaiShindanKOHO
                    ' 2, empty for kind 200, and four or three decimals depending on KetaHyojiChk.
                    If TaiShindanKOHO = 2 And KabeSyuturyokuData1Y(NO, 1) = 100 Then
                        GoTo KANSSEN2
                    ElseIf KabeSyuturyokuData1Y(NO, 1) = 200 Then
                        W = ""
                    ElseIf KetaHyojiChk = True Then
                        W = Format$(KabeSyuturyokuData1Y(NO, 2) / 1000, "0.0000")
                    Else
                        W = Format$(KabeSyuturyokuData1Y(NO, 2) / 1000, "0.000")
                    End If
                    If Len(W) < 10 Then
                        W = Space$(10 - Len(W)) & W
                    End If
                    fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                    Xx1 = PLeft + 62 - fontSize1.Width
                    Yy2 = InjiTop + (NO - StartNo + 1) * 3
                    g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)
                ElseIf MMkai = 2 Then
                    If TaiShindanKOHO = 2 And KabeSyuturyokuData2Y(NO, 1) = 100 Then
                        GoTo KANSSEN2
                    ElseIf KabeSyuturyokuData2Y(NO, 1) = 200 Then
                        W = ""
                    ElseIf KetaHyojiChk = True Then
                        W = Format$(KabeSyuturyokuData2Y(NO, 2) / 1000, "0.0000")
                    Else
                        W = Format$(KabeSyuturyokuData2Y(NO, 2) / 1000, "0.000")
                    End If
                    If Len(W) < 10 Then
                        W = Space$(10 - Len(W)) & W
                    End If
                    fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                    Xx1 = PLeft + 62 - fontSize1.Width
                    Yy2 = InjiTop + (NO - StartNo + 1) * 3
                    g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)
                ElseIf MMkai = 3 Then
                    If TaiShindanKOHO = 2 And KabeSyuturyokuData3Y(NO, 1) = 100 Then
                        GoTo KANSSEN2
                    ElseIf KabeSyuturyokuData3Y(NO, 1) = 200 Then
                        W = ""
                    ElseIf KetaHyojiChk = True Then
                        W = Format$(KabeSyuturyokuData3Y(NO, 2) / 1000, "0.0000")
                    Else
                        W = Format$(KabeSyuturyokuData3Y(NO, 2) / 1000, "0.000")
                    End If
                    If Len(W) < 10 Then
                        W = Space$(10 - Len(W)) & W
                    End If
                    fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                    Xx1 = PLeft + 62 - fontSize1.Width
                    Yy2 = InjiTop + (NO - StartNo + 1) * 3
                    g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)
                End If
' Rejoins for the stiffness products.
KANSSEN2:

                If MMkai = 1 Then
                    W = Format$(KabeSyuturyokuData1Y(NO, 26), "0.000")
                End If
                If MMkai = 2 Then
                    W = Format$(KabeSyuturyokuData2Y(NO, 26), "0.000")
                End If
                If MMkai = 3 Then
                    W = Format$(KabeSyuturyokuData3Y(NO, 26), "0.000")
                End If
                ' Unlike the X branch, each product value here is padded only when it is shorter
                ' than 10 characters, so a longer value prints unpadded instead of raising an
                ' error.
                If Len(W) < 10 Then
                    W = Space$(10 - Len(W)) & W
                End If
                fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                Xx1 = PLeft + 118 - fontSize1.Width
                Yy2 = InjiTop + (NO - StartNo + 1) * 3
                g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

                If MMkai = 1 Then
                    W = Format$(KabeSyuturyokuData1Y(NO, 27), "0.000")
                End If
                If MMkai = 2 Then
                    W = Format$(KabeSyuturyokuData2Y(NO, 27), "0.000")
                End If
                If MMkai = 3 Then
                    W = Format$(KabeSyuturyokuData3Y(NO, 27), "0.000")
                End If
                If Len(W) < 10 Then
                    W = Space$(10 - Len(W)) & W
                End If
                fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                Xx1 = PLeft + 138 - fontSize1.Width
                Yy2 = InjiTop + (NO - StartNo + 1) * 3
                g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

                If MMkai = 1 Then
                    W = Format$(KabeSyuturyokuData1Y(NO, 28), "0.000")
                End If
                If MMkai = 2 Then
                    W = Format$(KabeSyuturyokuData2Y(NO, 28), "0.000")
                End If
                If MMkai = 3 Then
                    W = Format$(KabeSyuturyokuData3Y(NO, 28), "0.000")
                End If
                If Len(W) < 10 Then
                    W = Space$(10 - Len(W)) & W
                End If
                fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                Xx1 = PLeft + 158 - fontSize1.Width
                Yy2 = InjiTop + (NO - StartNo + 1) * 3
                g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

                ' Same opening-kind rules and centring at 171 as in the X branch.
                If MMkai = 1 Then
                    If TaiShindanKOHO = 2 And KabeSyuturyokuData1Y(NO, 1) = 100 Then
                        GoTo NEXT_NO1
                    ElseIf KabeSyuturyokuData1Y(NO, 1) = 200 Then
                        GoTo NEXT_NO1
                    ElseIf KabeSyuturyokuData1Y(NO, 12) > 0 Then
                        If KabeSyuturyokuData1Y(NO, 13) = 1 Then
                            W = "窓"
                        ElseIf KabeSyuturyokuData1Y(NO, 13) = 2 Then
                            W = "掃出"
                        End If
                        fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                        Xx1 = PLeft + 171 - (fontSize1.Width / 2)
                        Yy2 = InjiTop + (NO - StartNo + 1) * 3
                        g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)
                    End If
                ElseIf MMkai = 2 Then
                    If TaiShindanKOHO = 2 And KabeSyuturyokuData2Y(NO, 1) = 100 Then
                        GoTo NEXT_NO1
                    ElseIf KabeSyuturyokuData2Y(NO, 1) = 200 Then
                        GoTo NEXT_NO1
                    ElseIf KabeSyuturyokuData2Y(NO, 12) > 0 Then
                        If KabeSyuturyokuData2Y(NO, 13) = 1 Then
                            W = "窓"
                        ElseIf KabeSyuturyokuData2Y(NO, 13) = 2 Then
                            W = "掃出"
                        End If
                        fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                        Xx1 = PLeft + 171 - (fontSize1.Width / 2)
                        Yy2 = InjiTop + (NO - StartNo + 1) * 3
                        g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)
                    End If
                ElseIf MMkai = 3 Then
                    If TaiShindanKOHO = 2 And KabeSyuturyokuData3Y(NO, 1) = 100 Then
                        GoTo NEXT_NO1
                    ElseIf KabeSyuturyokuData3Y(NO, 1) = 200 Then
                        GoTo NEXT_NO1
                    ElseIf KabeSyuturyokuData3Y(NO, 12) > 0 Then
                        If KabeSyuturyokuData3Y(NO, 13) = 1 Then
                            W = "窓"
                        ElseIf KabeSyuturyokuData3Y(NO, 13) = 2 Then
                            W = "掃出"
                        End If
                        fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                        Xx1 = PLeft + 171 - (fontSize1.Width / 2)
                        Yy2 = InjiTop + (NO - StartNo + 1) * 3
                        g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)
                    End If
                End If
' Skip target for the Y rows.
NEXT_NO1:
            Next NO
        End If

        ' After a completed For loop, NO is max + 1, so the cursor moves by 3 plus (max − StartNo
        ' + 2) × 3 from the pulled-back row origin; 10 rows starting at 1 give 3 + 33 = 36. When
        ' the loop does not run, NO equals StartNo and the move is 6.
        InjiTop = InjiTop + 3 + ((NO - StartNo + 1) * 3)
        ' InjiWW3 now marks the line between the rows and the totals. The thin rule along it is
        ' drawn at the end only when totals are printed.
        InjiWW3 = InjiTop
        ' Totals are skipped on PageKento 3, the first part of a split table, and printed in every
        ' other state, including the second part, which has already been reset to 1.
        If PageKento <> 3 Then
            ' Third gate: the same accepted codes again, with the Siyoban5 route now needing
            ' PrintkakuninChk4 equal to 88.
            If (PTypeChk = 859746225) Or (PTypeChk = 759746315) Or ((Siyoban5 <> "") And (PrintkakuninChk4 = 88)) Then
            Else
                Exit Sub
            End If

            fontHight = 9
            INJI_FONT.Dispose()
            INJI_FONT = New Font(InsatuFont, fontHight, FontStyle.Regular)
            ' Moves the cursor 3 units down to the middle of the totals label line.
            InjiTop = InjiTop + 3

            W = "合計"
            fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
            ' The totals label has a fixed left inset; the other labels are right-aligned on the
            ' same edges as the header.
            Xx1 = PLeft + 5
            Yy2 = InjiTop - (fontSize1.Height / 2)
            g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

            W = "∑耐力"
            fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
            Xx1 = PLeft + 80 - fontSize1.Width
            Yy2 = InjiTop - (fontSize1.Height / 2)
            g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

            W = "∑剛性"
            fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
            Xx1 = PLeft + 98 - fontSize1.Width
            Yy2 = InjiTop - (fontSize1.Height / 2)
            g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

            If HokoChk = True Then
                W = "∑(剛性･Ｙ)"
            Else
                W = "∑(剛性･Ｘ)"
            End If
            fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
            Xx1 = PLeft + 118 - fontSize1.Width
            Yy2 = InjiTop - (fontSize1.Height / 2)
            g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

            If HokoChk = True Then
                ' The trailing space leaves room inside the 158 edge for the overbar and
                ' superscript placed at 154.5.
                W = "∑(剛性･Ｙ )"
            Else
                W = "∑(剛性･Ｘ )"
            End If
            fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
            Xx1 = PLeft + 158 - fontSize1.Width
            Yy2 = InjiTop - (fontSize1.Height / 2)
            g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

            W = "＿"
            fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
            ' The overbar and the 7-point superscript sit at 154.5 rather than 158 so they fit
            ' over and after the label with the trailing space.
            Xx1 = PLeft + 154.5 - fontSize1.Width
            Yy2 = (InjiTop - fontSize1.Height) - 1.5
            g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

            fontHight = 7
            INJI_FONT.Dispose()
            INJI_FONT = New Font(InsatuFont, fontHight, FontStyle.Regular)
            W = "2"
            fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
            Xx1 = PLeft + 154.5
            Yy2 = InjiTop - (fontSize1.Height)
            g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)
            fontHight = 9
            INJI_FONT.Dispose()
            INJI_FONT = New Font(InsatuFont, fontHight, FontStyle.Regular)

            ' Moves 4 units down to the line of values, matching the header's units-line step.
            InjiTop = InjiTop + 4

            ' Totals come from per-floor arrays indexed by MMkai. Strength is formatted with two
            ' decimals, the stiffness sum is used as stored, and the two product sums get three
            ' decimals. Each is padded to 15 characters, so a longer formatted value raises an
            ' error in Space$.
            If HokoChk = True Then
                W = Format$(SumKabeRyoXK(MMkai), "0.00")
                W = Space$(15 - Len(W)) & W
                fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                Xx1 = PLeft + 80 - fontSize1.Width
                Yy2 = InjiTop - (fontSize1.Height / 2)
                g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)
                ' Assigned without Format$, so this sum prints with its stored digits.
                W = SumKabeRyoX(MMkai)
                W = Space$(15 - Len(W)) & W
                fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                Xx1 = PLeft + 98 - fontSize1.Width
                Yy2 = InjiTop - (fontSize1.Height / 2)
                g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

                W = Format$(SumKabeKryoriX(MMkai), "0.000")
                W = Space$(15 - Len(W)) & W
                fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                Xx1 = PLeft + 118 - fontSize1.Width
                Yy2 = InjiTop - (fontSize1.Height / 2)
                g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)
                W = Format$(SumKabeNejiriX(MMkai), "0.000")
                W = Space$(15 - Len(W)) & W
                fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                Xx1 = PLeft + 158 - fontSize1.Width
                Yy2 = InjiTop - (fontSize1.Height / 2)
                g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)
            Else
                ' Y direction totals use the Y sums, with the same formats and edges.
                W = Format$(SumKabeRyoYK(MMkai), "0.00")
                W = Space$(15 - Len(W)) & W
                fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                Xx1 = PLeft + 80 - fontSize1.Width
                Yy2 = InjiTop - (fontSize1.Height / 2)
                g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)
                W = SumKabeRyoY(MMkai)
                W = Space$(15 - Len(W)) & W
                fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                Xx1 = PLeft + 98 - fontSize1.Width
                Yy2 = InjiTop - (fontSize1.Height / 2)
                g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)

                W = Format$(SumKabeKryoriY(MMkai), "0.000")
                W = Space$(15 - Len(W)) & W
                fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                Xx1 = PLeft + 118 - fontSize1.Width
                Yy2 = InjiTop - (fontSize1.Height / 2)
                g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)
                W = Format$(SumKabeNejiriY(MMkai), "0.000")
                W = Space$(15 - Len(W)) & W
                fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
                Xx1 = PLeft + 158 - fontSize1.Width
                Yy2 = InjiTop - (fontSize1.Height / 2)
                g.DrawString(W, INJI_FONT, Brushes.Black, Xx1, Yy2)
            End If

            ' Leaves the cursor 3 units below the totals line, where the bottom frame rule is
            ' drawn.
            InjiTop = InjiTop + 3
        End If

        ' Closes the frame with a 0.3 rule at the final cursor, then draws both side borders from
        ' InjiWW1 down to it.
        pen1.Width = 0.3
        g.DrawLine(pen1, PLeft, InjiTop, PLeft + 181, InjiTop)

        g.DrawLine(pen1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(pen1, PLeft + 181, InjiWW1, PLeft + 181, InjiTop)
        pen1.Width = 0.1

        ' Draws the thin separator above the totals only when the totals were printed.
        If PageKento <> 3 Then
            g.DrawLine(pen1, PLeft, InjiWW3, PLeft + 181, InjiWW3)
        End If
        '---------------------------------------------------------
        印刷資源解放(INJI_FONT, pen1, Brush, stdFmt)
        ' Stops here so the normal path never falls into the error block.
        Exit Sub

Print_ERR:
        ' Error path: replaces whatever font was active with a 72-point bold banner font.
        ' INJI_FONT is set before the handler becomes active, so it is never Nothing here.
        fontHight = 72
        INJI_FONT.Dispose()
        INJI_FONT = New Font("ＭＳ ゴシック", fontHight, FontStyle.Bold)
        W = "Print Error"
        fontSize1 = g.MeasureString(W, INJI_FONT, 5000, stdFmt)
        ' The banner is centred on x = 105 and placed at PTop + 140, independent of PLeft and
        ' InjiTop. It is drawn in silver over whatever part of the table was already drawn.
        Xx1 = 105 - (fontSize1.Width / 2)
        Yy2 = PTop + 140 - (fontSize1.Height / 2)
        g.DrawString(W, INJI_FONT, Brushes.Silver, Xx1, Yy2)
        印刷資源解放(INJI_FONT, pen1, Brush, stdFmt)
    End Sub

    ''' <summary>
    ''' Disposes the font, pen, brush and string format together. The normal end and the error path
    ''' each call it once.
    ''' </summary>
    Private Sub 印刷資源解放(ByVal f As Font, ByVal p As Pen, ByVal b As SolidBrush, ByVal sf As StringFormat)
        f.Dispose()
        p.Dispose()
        b.Dispose()
        sf.Dispose()
    End Sub
#End Region
#End Region

End Class
