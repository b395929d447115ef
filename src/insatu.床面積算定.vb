Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the floor-area table for storey MMkai onto g, starting at the shared InjiTop and
    ''' leaving it at the bottom of the frame so the caller can keep drawing below. It covers the
    ''' piece rows, the sums, the storey-centroid lines and the roof and floor weight corrections.
    ''' MMkai is expected to be 1, 2 or 3. Horizontal positions are offsets from PLeft within a
    ''' frame 180 units wide.
    ''' </summary>
    Private Sub 床面積算定(ByVal g As Graphics)
        ' A single black pen draws every rule and border. Its Width is changed in place: 0.3 for
        ' the top rule, 0.1 from the header rule onward, and 0.3 again for the bottom rule and the
        ' two side borders. Any rule added between those points inherits whatever width was set
        ' last.
        Dim p1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Brush1 As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim strFont As System.Drawing.Font
        Dim FontPoint As Single

        FontPoint = 9
        ' strFont is still Nothing here, so NextInsatuFont has nothing to dispose and only creates
        ' the 9 pt font. Every later size change goes through the same call and assigns the result
        ' back to strFont, so only one font object is alive at a time and the final Dispose
        ' releases it.
        strFont = NextInsatuFont(strFont, FontPoint)
        Dim X As Single
        Dim Y As Single

        ' One default StringFormat is shared by every MeasureString call in the method. Each call
        ' also passes a layout width of 5000, so no label or number wraps while it is measured and
        ' the measured width is the full single-line width.
        Dim sf As New StringFormat()
        Dim Datat As String
        Dim Datetime As Date

        Dim TMSS(4) As Single
        Dim strSize As SizeF

        Dim testString As String = ""
        Dim kcnt As Integer


        ' From here on, any runtime error jumps to Label1. That includes a short or unreadable
        ' work file, a bad date, bad Base64 and a value wider than the 10-character padding. Rows
        ' already drawn stay on the page, and the "Print Error" mark is drawn over them.
        On Error GoTo Label1

'20161011 ここから
        If PTypeChk <> 1 Then
            'プログラムチェック
            If Dir(Application.StartupPath & "\" & "Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\" & "Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                ' This branch runs when either helper program sits beside the executable. The work
                ' file must hold three lines in this order: the product kind, USBID, and a date.
                ' Fewer lines, or a third line CDate cannot read, end at Label1.
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                    ' FreeFile returns a file number that is not already open. The work file is
                    ' then read in sequence with LineInput, one line per call, so the three reads
                    ' below must stay in this order to match the three-line layout.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Datat = LineInput(fileNO)
                    ' The second line overwrites the shared USBID with no check on its content.
                    ' Only the first and third lines take part in the decision that follows.
                    USBID = LineInput(fileNO)
                    Datetime = CDate(LineInput(fileNO))

                    FileClose(fileNO)
                    ' The product-kind line decides which helper process must be running: "一般耐震診断"
                    ' needs Ta5HspCk1 and "精密耐震診断" needs Ta5HspCk2. Any other text fails the
                    ' check.
                    If Datat = "一般耐震診断" Then
                        ' GetProcesses lists every process on the local machine. ProcessName
                        ' carries no .exe extension, which is why the comparison uses the bare
                        ' helper name.
                        Dim processList As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcesses()
                        For Each p As System.Diagnostics.Process In processList
                            If p.ProcessName = "Ta5HspCk1" Then
                                ' The date from the work file must lie less than one day from
                                ' Datechk, in either direction because of Math.Abs. A matching
                                ' process with a stale date also fails.
                                If Math.Abs(DateDiff("d", Datechk, Datetime)) < 1 Then
                                    ' In this method PTypeChk is only ever compared with 1. Any
                                    ' other value keeps the form open at the end of this block and
                                    ' lets the whole check block run again on the next call.
                                    PTypeChk = 859746220
                                    ' The first process with the wanted name settles the result,
                                    ' and GoTo leaves the loop at once.
                                    GoTo ProcChk1
                                Else
                                    PTypeChk = 1
                                    GoTo ProcChk1
                                End If
                            End If
                        Next p
                        ' Reached only when no running process is named Ta5HspCk1.
                        PTypeChk = 1
ProcChk1:
                    ElseIf Datat = "精密耐震診断" Then
                        ' The second product kind repeats the same scan against the other helper
                        ' name. It has its own success value and its own exit label, so the two
                        ' loops cannot jump into each other.
                        Dim processList As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcesses()
                        For Each p As System.Diagnostics.Process In processList
                            If p.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, Datetime)) < 1 Then
                                    PTypeChk = 859746225
                                    GoTo ProcChk2
                                Else
                                    PTypeChk = 1
                                    GoTo ProcChk2
                                End If
                            End If
                        Next p
                        ' Reached only when no running process is named Ta5HspCk2.
                        PTypeChk = 1
ProcChk2:
                    Else
                        ' An unrecognised first line fails without looking at any process. A work
                        ' file that is absent fails the same way just below.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' This branch runs when neither helper program exists, and it falls back to values
                ' stored in user settings. An empty PASSWORD1 requests Close, but this method
                ' keeps running. FromBase64String of an empty string gives no bytes, so PASSWORD1
                ' stays empty, PasswordCHK10 is skipped below, and PTypeChk ends at 1.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                ' The stored value is Base64 of UTF-8 text. A value that is not valid Base64
                ' raises FormatException and ends at Label1.
                Dim bytes As Byte() = Convert.FromBase64String(PASSWORD1)
                ' The decoded bytes are read as UTF-8 and written back into the shared PASSWORD1.
                ' Later code therefore sees the decoded text rather than the stored Base64 form.
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes)

                ' PASSWORD3 is optional; when absent it stays an empty string and is not decoded.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    bytes = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytes)

                End If

                ' Time_PASSWORD(0) is concatenated from Ktsc01 to Ktsc04 in that order. A setting
                ' contributes Mid(value, TegWbb, TegWbb) only when it is exactly 4 characters
                ' long, so a missing or wrong-length setting makes the result shorter rather than
                ' failing.
                Time_PASSWORD(0) = ""

                ' GetSetting reads from the Visual Basic program-settings area of the current
                ' user's registry. When a value is absent it returns the default given here, an
                ' empty string, and that empty string then fails the length test.
                Datat = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(Datat) = 4 Then
                    ' Mid takes TegWbb characters starting at position TegWbb. Near the end of the
                    ' 4-character value it returns only what remains, and a start past the end
                    ' gives an empty piece. A TegWbb below 1 raises an error, and the method then
                    ' jumps to Label1.
                    Time_PASSWORD(0) = Mid(Datat, TegWbb, TegWbb)
                End If
                Datat = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(Datat) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Datat, TegWbb, TegWbb)
                End If
                Datat = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(Datat) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Datat, TegWbb, TegWbb)
                End If
                Datat = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(Datat) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Datat, TegWbb, TegWbb)
                End If

                ' Time_PASSWORD(3) is built the same way from ProNo01 to ProNo04 under the HKCU
                ' subkey abkTaPw. A missing value comes back as Nothing, which has length 0 and
                ' therefore adds nothing.
                Time_PASSWORD(3) = ""
                ' Registry.CurrentUser is the HKEY_CURRENT_USER root. OpenSubKey with one argument
                ' opens abkTaPw read-only and returns Nothing when the subkey does not exist.
                Dim regKey As Microsoft.Win32.RegistryKey
                regKey = Microsoft.Win32.Registry.CurrentUser
                regKey = regKey.OpenSubKey(abkTaPw)

                ' If the subkey is absent, Time_PASSWORD(3) stays empty.
                If regKey Is Nothing Then
                Else
                    ' GetValue returns an Object, which is converted to text as it is assigned to
                    ' Datat. A non-string registry value is therefore tested by the length of its
                    ' text form.
                    Datat = regKey.GetValue("ProNo01")
                    If Len(Datat) = 4 Then
                        Time_PASSWORD(3) = Mid(Datat, TegWbb, TegWbb)
                    End If
                    Datat = regKey.GetValue("ProNo02")
                    If Len(Datat) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Datat, TegWbb, TegWbb)
                    End If
                    Datat = regKey.GetValue("ProNo03")
                    If Len(Datat) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Datat, TegWbb, TegWbb)
                    End If
                    Datat = regKey.GetValue("ProNo04")
                    If Len(Datat) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Datat, TegWbb, TegWbb)
                    End If
                End If

                ' Failure is assumed first. PasswordCHK10 runs only when PASSWORD1 is non-empty.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    ' PTypeChk stays 1 unless PasswordCHK10 changes it. PasswordCHK10 takes no
                    ' arguments, so any input it uses has to come from fields, such as the
                    ' PASSWORD and Time_PASSWORD values just filled in.
                    PasswordCHK10()
                End If

            End If
            ' A result of 1 from either branch requests the form to close.
            If PTypeChk = 1 Then
                ' Close is requested on this form, but drawing carries on to the end of this
                ' method, and the table is still drawn onto g.
                Me.Close()
            End If
        End If
'20161011 ここまで

        p1.Width = 0.3
        ' InjiWW1 keeps the top edge of the frame; the two vertical borders drawn at the end run
        ' from here to the final InjiTop.
        InjiTop = InjiTop + 5
        InjiWW1 = InjiTop
        ' Top rule of the frame, drawn across the full 180-unit width with the 0.3 pen.
        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        ' The title is drawn in 10.5 pt. The font goes back to 9 pt right after the title, before
        ' any header is measured.
        FontPoint = 10.5
        strFont = NextInsatuFont(strFont, FontPoint)

        ' The title is set only for storeys 1 to 3. Any other MMkai leaves W holding whatever text
        ' it had before.
        If MMkai = 1 Then
            W = "１階 床面積算定"
        End If
        If MMkai = 2 Then
            W = "２階 床面積算定"
        End If
        If MMkai = 3 Then
            W = "３階 床面積算定"
        End If
        ' The title is centred across the 180-unit frame and vertically on InjiTop. For example, a
        ' title 40 wide starts at PLeft + 70.
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + (180 - strSize.Width) / 2
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        FontPoint = 9
        strFont = NextInsatuFont(strFont, FontPoint)

        InjiTop = InjiTop + 3
        ' Rule under the title, 3 units below the title's centre line. The 10.5 pt title therefore
        ' sits between the top rule and this rule.
        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3

        ' Numeric column headers are right-aligned by subtracting their measured width. Their
        ' right edges are at PLeft + 23, 46, 74, 94, 115, 138 and 159, and every data row below
        ' uses the same edges.
        W = "Ｘ(m)"
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 23 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        W = "Ｙ(m)"
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 46 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        ' This is the widest header. Its right edge at 74 is also where the area cells, the
        ' deduction line, the totals and every weight result end.
        W = "床面積Ａ(㎡)"
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 74 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        W = "重心Ｘ(m)"
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 94 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        W = "Ａ・Ｘ"
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 115 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        W = "重心Ｙ(m)"
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 138 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        W = "Ａ・Ｙ"
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 159 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        ' This header is left-aligned, not right-aligned. It reuses the strSize height of the
        ' previous header, which is the same font.
        W = "形状・室名"
        ' The header starts at PLeft + 162, while the row names below start at PLeft + 161, one
        ' unit further left.
        X = PLeft + 162
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        ' From here on every inner rule is thin. The pen goes back to 0.3 only when the frame is
        ' closed.
        p1.Width = 0.1

        InjiTop = InjiTop + 3
        ' Header rule. The row slots below are counted from this line.
        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Rows are drawn by their top edge at InjiTop + n*3. Pulling InjiTop back by 1.5 puts row
        ' 1 at 1.5 below the header rule, with each row 3 units below the one before.
        InjiTop = InjiTop - 1.5

        ' Ku counts rows left out of the table, so the printed rows stay contiguous through (kcnt
        ' - Ku). For example, if row 2 is skipped, row 3 prints in slot 2.
        Dim Ku As Integer = 0

        ' Column layout of YukaSyuturyokuData1/2/3, as used here:
        For kcnt = 1 To YukaMaisu(MMkai)
            ' The columns are read as follows. Columns 0 and 1 are X and Y in thousandths of a
            ' metre, and column 1 holds text for shapes other than 2 and 10. Columns 2 and 3 are
            ' centroid X and Y in thousandths. Column 4 is the area, 6 and 7 are A·X and A·Y, 5 is
            ' the shape code, and 8 is the name. Column 9 is the flag: 1 brackets the values and 2
            ' marks rows listed separately. 99999999 in column 2, 3, 6 or 7 blanks the cell.
            If MMkai = 1 Then
                ' Flag-2 rows are left out of the main table when YukamensekiKoryoChk is 0 or
                ' TairyokuKeisan is 1. The GoTo still passes through the 65-row check at Skip1851.
                If (YukamensekiKoryoChk = 0 Or TairyokuKeisan = 1) And YukaSyuturyokuData1(kcnt, 9) = 2 Then
                    Ku = Ku + 1
                    GoTo Skip1851
                End If
                ' Shape codes 2 and 10 both print X and Y, and code 10 may add a small height note
                ' first. Every other shape prints column 1 as text instead of coordinates.
                If YukaSyuturyokuData1(kcnt, 5) = 2 Then
                    ' The /1000 converts stored thousandths to the metres shown in the header; for
                    ' example, 3640 prints as "3.6400". Space(10 - Len(W)) needs W to be at most
                    ' 10 characters long. A longer value gives Space a negative count, and the
                    ' resulting error sends the table to Label1.
                    W = Format(YukaSyuturyokuData1(kcnt, 0) / 1000, "0.0000")
                    W = Space(10 - Len(W)) & W
                    strSize = g.MeasureString(W, strFont, 5000, sf)
                    ' MeasureString counts the leading spaces, so the padded string's width
                    ' includes them. Subtracting that width still ends the digits exactly at PLeft
                    ' + 23, and the padding does not move the visible number.
                    X = PLeft + 23 - strSize.Width
                    ' Data rows are placed by their top edge, unlike the headers, which are
                    ' centred on InjiTop.
                    Y = InjiTop + (kcnt - Ku) * 3

                    g.DrawString(W, strFont, Brushes.Black, X, Y)

                    W = Format(YukaSyuturyokuData1(kcnt, 1) / 1000, "0.0000")
                    W = Space(10 - Len(W)) & W

                    strSize = g.MeasureString(W, strFont, 5000, sf)
                    X = PLeft + 46 - strSize.Width
                    Y = InjiTop + (kcnt - Ku) * 3

                    g.DrawString(W, strFont, Brushes.Black, X, Y)
                ElseIf YukaSyuturyokuData1(kcnt, 5) = 10 Then
                    ' On storeys 1 and 2, the attic height note is printed only when the centroid
                    ' X is present. Storey 3 prints the note for every attic row.
                    If YukaSyuturyokuData1(kcnt, 2) < 99999999 Then
                        ' The height note uses 6 pt and switches back to 9 pt straight after, so
                        ' the coordinates that follow are at normal size.
                        FontPoint = 6
                        strFont = NextInsatuFont(strFont, FontPoint)
                        ' MaxKoyaTakasa(1) is joined to the text as it stands, without Format. The
                        ' printed precision is whatever the stored value converts to.
                        W = "h= " & MaxKoyaTakasa(1)
                        X = PLeft + 1
                        ' The 6 pt note is pushed 0.5 below the row top, so it sits lower within
                        ' the 3-unit row than the 9 pt numbers beside it.
                        Y = InjiTop + (kcnt - Ku) * 3 + 0.5

                        g.DrawString(W, strFont, Brushes.Black, X, Y)
                        FontPoint = 9
                        strFont = NextInsatuFont(strFont, FontPoint)
                    End If

                    W = Format(YukaSyuturyokuData1(kcnt, 0) / 1000, "0.0000")
                    W = Space(10 - Len(W)) & W

                    strSize = g.MeasureString(W, strFont, 5000, sf)
                    X = PLeft + 23 - strSize.Width
                    Y = InjiTop + (kcnt - Ku) * 3

                    g.DrawString(W, strFont, Brushes.Black, X, Y)

                    W = Format(YukaSyuturyokuData1(kcnt, 1) / 1000, "0.0000")
                    W = Space(10 - Len(W)) & W

                    strSize = g.MeasureString(W, strFont, 5000, sf)
                    X = PLeft + 46 - strSize.Width
                    Y = InjiTop + (kcnt - Ku) * 3

                    g.DrawString(W, strFont, Brushes.Black, X, Y)
                Else
                    ' For shapes other than 2 and 10, column 1 holds text, which is printed small
                    ' at the left edge in place of the coordinates. Column 0 is not printed.
                    FontPoint = 6
                    strFont = NextInsatuFont(strFont, FontPoint)
                    ' This assigns the array element straight to the string W, so the element is
                    ' converted to text as it stands, without the /1000 scaling used for
                    ' coordinates.
                    W = YukaSyuturyokuData1(kcnt, 1)
                    X = PLeft + 1
                    Y = InjiTop + (kcnt - Ku) * 3 + 0.5

                    g.DrawString(W, strFont, Brushes.Black, X, Y)
                End If
            ElseIf MMkai = 2 Then
                ' The storey-2 block mirrors storey 1 cell for cell, reading YukaSyuturyokuData2
                ' and MaxKoyaTakasa(2). Any change to one storey's row layout has to be repeated
                ' in all three blocks, or the storeys will print differently.
                If (YukamensekiKoryoChk = 0 Or TairyokuKeisan = 1) And YukaSyuturyokuData2(kcnt, 9) = 2 Then
                    Ku = Ku + 1
                    GoTo Skip1851
                End If
                If YukaSyuturyokuData2(kcnt, 5) = 2 Then
                    W = Format(YukaSyuturyokuData2(kcnt, 0) / 1000, "0.0000")
                    W = Space(10 - Len(W)) & W

                    strSize = g.MeasureString(W, strFont, 5000, sf)
                    X = PLeft + 23 - strSize.Width
                    Y = InjiTop + (kcnt - Ku) * 3

                    g.DrawString(W, strFont, Brushes.Black, X, Y)

                    W = Format(YukaSyuturyokuData2(kcnt, 1) / 1000, "0.0000")
                    W = Space(10 - Len(W)) & W

                    strSize = g.MeasureString(W, strFont, 5000, sf)
                    X = PLeft + 46 - strSize.Width
                    Y = InjiTop + (kcnt - Ku) * 3

                    g.DrawString(W, strFont, Brushes.Black, X, Y)
                ElseIf YukaSyuturyokuData2(kcnt, 5) = 10 Then
                    If YukaSyuturyokuData2(kcnt, 2) < 99999999 Then
                        FontPoint = 6
                        strFont = NextInsatuFont(strFont, FontPoint)
                        W = "h= " & MaxKoyaTakasa(2)
                        X = PLeft + 1
                        Y = InjiTop + (kcnt - Ku) * 3 + 0.5

                        g.DrawString(W, strFont, Brushes.Black, X, Y)
                        FontPoint = 9
                        strFont = NextInsatuFont(strFont, FontPoint)
                    End If

                    W = Format(YukaSyuturyokuData2(kcnt, 0) / 1000, "0.0000")
                    W = Space(10 - Len(W)) & W

                    strSize = g.MeasureString(W, strFont, 5000, sf)
                    X = PLeft + 23 - strSize.Width
                    Y = InjiTop + (kcnt - Ku) * 3

                    g.DrawString(W, strFont, Brushes.Black, X, Y)

                    W = Format(YukaSyuturyokuData2(kcnt, 1) / 1000, "0.0000")
                    W = Space(10 - Len(W)) & W

                    strSize = g.MeasureString(W, strFont, 5000, sf)
                    X = PLeft + 46 - strSize.Width
                    Y = InjiTop + (kcnt - Ku) * 3

                    g.DrawString(W, strFont, Brushes.Black, X, Y)
                Else
                    FontPoint = 6
                    strFont = NextInsatuFont(strFont, FontPoint)
                    W = YukaSyuturyokuData2(kcnt, 1)
                    X = PLeft + 1
                    Y = InjiTop + (kcnt - Ku) * 3 + 0.5

                    g.DrawString(W, strFont, Brushes.Black, X, Y)
                End If
            ElseIf MMkai = 3 Then
                ' Storey 3 reads YukaSyuturyokuData3 and MaxKoyaTakasa(3). It uses the same
                ' exclusion test and the same row-slot arithmetic as storeys 1 and 2.
                If (YukamensekiKoryoChk = 0 Or TairyokuKeisan = 1) And YukaSyuturyokuData3(kcnt, 9) = 2 Then
                    Ku = Ku + 1
                    GoTo Skip1851
                End If
                If YukaSyuturyokuData3(kcnt, 5) = 2 Then
                    W = Format(YukaSyuturyokuData3(kcnt, 0) / 1000, "0.0000")
                    W = Space(10 - Len(W)) & W

                    strSize = g.MeasureString(W, strFont, 5000, sf)
                    X = PLeft + 23 - strSize.Width
                    Y = InjiTop + (kcnt - Ku) * 3

                    g.DrawString(W, strFont, Brushes.Black, X, Y)

                    W = Format(YukaSyuturyokuData3(kcnt, 1) / 1000, "0.0000")
                    W = Space(10 - Len(W)) & W

                    strSize = g.MeasureString(W, strFont, 5000, sf)
                    X = PLeft + 46 - strSize.Width
                    Y = InjiTop + (kcnt - Ku) * 3

                    g.DrawString(W, strFont, Brushes.Black, X, Y)
                ElseIf YukaSyuturyokuData3(kcnt, 5) = 10 Then
                    FontPoint = 6
                    strFont = NextInsatuFont(strFont, FontPoint)
                    W = "h= " & MaxKoyaTakasa(3)
                    X = PLeft + 1
                    Y = InjiTop + (kcnt - Ku) * 3 + 0.5

                    g.DrawString(W, strFont, Brushes.Black, X, Y)
                    FontPoint = 9
                    strFont = NextInsatuFont(strFont, FontPoint)

                    W = Format(YukaSyuturyokuData3(kcnt, 0) / 1000, "0.0000")
                    W = Space(10 - Len(W)) & W

                    strSize = g.MeasureString(W, strFont, 5000, sf)
                    X = PLeft + 23 - strSize.Width
                    Y = InjiTop + (kcnt - Ku) * 3

                    g.DrawString(W, strFont, Brushes.Black, X, Y)

                    W = Format(YukaSyuturyokuData3(kcnt, 1) / 1000, "0.0000")
                    W = Space(10 - Len(W)) & W

                    strSize = g.MeasureString(W, strFont, 5000, sf)
                    X = PLeft + 46 - strSize.Width
                    Y = InjiTop + (kcnt - Ku) * 3

                    g.DrawString(W, strFont, Brushes.Black, X, Y)
                Else
                    FontPoint = 6
                    strFont = NextInsatuFont(strFont, FontPoint)
                    W = YukaSyuturyokuData3(kcnt, 1)
                    X = PLeft + 1
                    Y = InjiTop + (kcnt - Ku) * 3 + 0.5

                    g.DrawString(W, strFont, Brushes.Black, X, Y)
                End If
            End If

            ' Reset to 9 pt for every row, because the non-rectangle branch above leaves the font
            ' at 6 pt.
            FontPoint = 9
            strFont = NextInsatuFont(strFont, FontPoint)

            If MMkai = 1 Then
                ' Column 4 is printed without the /1000 scaling used for coordinates, so it is
                ' already in the square metres named in the header. For example, 12.5 prints as
                ' 12.5000.
                W = Format(YukaSyuturyokuData1(kcnt, 4), "0.0000")
                If YukaSyuturyokuData1(kcnt, 9) = 1 Then
                    ' Flag-1 rows are bracketed. The "[" is joined to the number before padding,
                    ' and the matching "]" is drawn separately. For example, 12.5 becomes
                    ' "[12.5000", 8 characters long, and is padded with two spaces.
                    W = "[" & W
                End If
            ElseIf MMkai = 2 Then
                W = Format(YukaSyuturyokuData2(kcnt, 4), "0.0000")
                If YukaSyuturyokuData2(kcnt, 9) = 1 Then
                    W = "[" & W
                End If
            ElseIf MMkai = 3 Then
                W = Format(YukaSyuturyokuData3(kcnt, 4), "0.0000")
                If YukaSyuturyokuData3(kcnt, 9) = 1 Then
                    W = "[" & W
                End If
            End If
            W = Space(10 - Len(W)) & W
            strSize = g.MeasureString(W, strFont, 5000, sf)
            X = PLeft + 74 - strSize.Width
            Y = InjiTop + (kcnt - Ku) * 3

            g.DrawString(W, strFont, Brushes.Black, X, Y)

            W = ""
            If MMkai = 1 Then
                If YukaSyuturyokuData1(kcnt, 9) = 1 Then
                    W = "]"
                End If
            ElseIf MMkai = 2 Then
                If YukaSyuturyokuData2(kcnt, 9) = 1 Then
                    W = "]"
                End If
            ElseIf MMkai = 3 Then
                If YukaSyuturyokuData3(kcnt, 9) = 1 Then
                    W = "]"
                End If
            End If
            ' "]" is drawn left-aligned exactly at the column's right edge, so it sits just after
            ' the right-aligned number. With W empty, nothing visible is drawn.
            X = PLeft + 74
            Y = InjiTop + (kcnt - Ku) * 3
            g.DrawString(W, strFont, Brushes.Black, X, Y)

            If MMkai = 1 Then
                ' The sentinel 99999999 prints as a blank centroid cell.
                If YukaSyuturyokuData1(kcnt, 2) = 99999999 Then
                    W = ""
                Else
                    ' Centroid values are stored in thousandths and print with three decimals. For
                    ' example, 2500 becomes 2.500, which is then padded to 10 characters with five
                    ' spaces.
                    W = Format(YukaSyuturyokuData1(kcnt, 2) / 1000, "0.000")
                End If
            ElseIf MMkai = 2 Then
                If YukaSyuturyokuData2(kcnt, 2) = 99999999 Then
                    W = ""
                Else
                    W = Format(YukaSyuturyokuData2(kcnt, 2) / 1000, "0.000")
                End If
            ElseIf MMkai = 3 Then
                ' Storey 3 makes no sentinel test, so its centroid and moment cells are always
                ' formatted.
                W = Format(YukaSyuturyokuData3(kcnt, 2) / 1000, "0.000")
            End If
            W = Space(10 - Len(W)) & W

            strSize = g.MeasureString(W, strFont, 5000, sf)
            X = PLeft + 94 - strSize.Width
            Y = InjiTop + (kcnt - Ku) * 3

            g.DrawString(W, strFont, Brushes.Black, X, Y)


            If MMkai = 1 Then
                If YukaSyuturyokuData1(kcnt, 6) = 99999999 Then
                    W = ""
                Else
                    ' The moment columns 6 and 7 are printed without /1000 scaling. They use the
                    ' same sentinel blank as the centroids and the same bracket rule as the area.
                    W = Format(YukaSyuturyokuData1(kcnt, 6), "0.000")
                    If YukaSyuturyokuData1(kcnt, 9) = 1 Then
                        W = "[" & W
                    End If
                End If
            ElseIf MMkai = 2 Then
                If YukaSyuturyokuData2(kcnt, 6) = 99999999 Then
                    W = ""
                Else
                    W = Format(YukaSyuturyokuData2(kcnt, 6), "0.000")
                    If YukaSyuturyokuData2(kcnt, 9) = 1 Then
                        W = "[" & W
                    End If
                End If
            ElseIf MMkai = 3 Then
                W = Format(YukaSyuturyokuData3(kcnt, 6), "0.000")
                If YukaSyuturyokuData3(kcnt, 9) = 1 Then
                    W = "[" & W
                End If
            End If
            W = Space(10 - Len(W)) & W

            strSize = g.MeasureString(W, strFont, 5000, sf)
            X = PLeft + 115 - strSize.Width
            Y = InjiTop + (kcnt - Ku) * 3

            g.DrawString(W, strFont, Brushes.Black, X, Y)

            W = ""
            If MMkai = 1 Then
                If YukaSyuturyokuData1(kcnt, 9) = 1 Then
                    W = "]"
                End If
            ElseIf MMkai = 2 Then
                If YukaSyuturyokuData2(kcnt, 9) = 1 Then
                    W = "]"
                End If
            ElseIf MMkai = 3 Then
                If YukaSyuturyokuData3(kcnt, 9) = 1 Then
                    W = "]"
                End If
            End If
            X = PLeft + 115
            Y = InjiTop + (kcnt - Ku) * 3
            g.DrawString(W, strFont, Brushes.Black, X, Y)

            If MMkai = 1 Then
                If YukaSyuturyokuData1(kcnt, 3) = 99999999 Then
                    W = ""
                Else
                    W = Format(YukaSyuturyokuData1(kcnt, 3) / 1000, "0.000")
                End If
            ElseIf MMkai = 2 Then
                If YukaSyuturyokuData2(kcnt, 3) = 99999999 Then
                    W = ""
                Else
                    W = Format(YukaSyuturyokuData2(kcnt, 3) / 1000, "0.000")
                End If
            ElseIf MMkai = 3 Then
                W = Format(YukaSyuturyokuData3(kcnt, 3) / 1000, "0.000")
            End If
            W = Space(10 - Len(W)) & W

            strSize = g.MeasureString(W, strFont, 5000, sf)
            X = PLeft + 138 - strSize.Width
            Y = InjiTop + (kcnt - Ku) * 3

            g.DrawString(W, strFont, Brushes.Black, X, Y)

            If MMkai = 1 Then
                If YukaSyuturyokuData1(kcnt, 7) = 99999999 Then
                    W = ""
                Else
                    W = Format(YukaSyuturyokuData1(kcnt, 7), "0.000")
                    If YukaSyuturyokuData1(kcnt, 9) = 1 Then
                        W = "[" & W
                    End If
                End If
            ElseIf MMkai = 2 Then
                If YukaSyuturyokuData2(kcnt, 7) = 99999999 Then
                    W = ""
                Else
                    W = Format(YukaSyuturyokuData2(kcnt, 7), "0.000")
                    If YukaSyuturyokuData2(kcnt, 9) = 1 Then
                        W = "[" & W
                    End If
                End If
            ElseIf MMkai = 3 Then
                W = Format(YukaSyuturyokuData3(kcnt, 7), "0.000")
                If YukaSyuturyokuData3(kcnt, 9) = 1 Then
                    W = "[" & W
                End If
            End If
            W = Space(10 - Len(W)) & W

            strSize = g.MeasureString(W, strFont, 5000, sf)
            X = PLeft + 159 - strSize.Width
            Y = InjiTop + (kcnt - Ku) * 3

            g.DrawString(W, strFont, Brushes.Black, X, Y)

            W = ""
            If MMkai = 1 Then
                If YukaSyuturyokuData1(kcnt, 9) = 1 Then
                    W = "]"
                End If
            ElseIf MMkai = 2 Then
                If YukaSyuturyokuData2(kcnt, 9) = 1 Then
                    W = "]"
                End If
            ElseIf MMkai = 3 Then
                If YukaSyuturyokuData3(kcnt, 9) = 1 Then
                    W = "]"
                End If
            End If
            X = PLeft + 159
            Y = InjiTop + (kcnt - Ku) * 3
            g.DrawString(W, strFont, Brushes.Black, X, Y)

            ' A rectangle named "Bal" is printed as is. Other names longer than 3 characters are
            ' put in W, passed to TextHenkan2, and then prefixed from W. Names of 3 characters or
            ' fewer are prefixed directly.
            If MMkai = 1 Then
                ' The name in column 8 is copied to testString only for the "Bal" comparison. The
                ' rest of the branch reads the array element again.
                testString = YukaSyuturyokuData1(kcnt, 8)
                If YukaSyuturyokuData1(kcnt, 5) = 2 And testString = "Bal" Then
                    W = "□ Bal"
                ElseIf YukaSyuturyokuData1(kcnt, 5) = 2 And testString <> "Bal" Then
                    If Len(YukaSyuturyokuData1(kcnt, 8)) > 3 Then
                        W = YukaSyuturyokuData1(kcnt, 8)
                        ' W holds the name when TextHenkan2 is called, and the prefix is added to
                        ' W after it returns. The name column therefore prints whatever W holds on
                        ' return.
                        TextHenkan2()
                        W = "□ " & W
                    Else
                        W = "□ " & YukaSyuturyokuData1(kcnt, 8)
                    End If
                ElseIf YukaSyuturyokuData1(kcnt, 5) = 10 And YukaSyuturyokuData1(kcnt, 7) = 99999999 Then
                    W = "★"
                ElseIf YukaSyuturyokuData1(kcnt, 5) = 10 Then
                    W = "小屋裏"
                Else
                    ' Every shape other than 2 and 10 gets the ⊿ prefix. It follows the same rule
                    ' as the rectangles: TextHenkan2 runs only for names longer than 3 characters.
                    If Len(YukaSyuturyokuData1(kcnt, 8)) > 3 Then
                        W = YukaSyuturyokuData1(kcnt, 8)
                        TextHenkan2()
                        W = "⊿ " & W
                    Else
                        W = "⊿ " & YukaSyuturyokuData1(kcnt, 8)
                    End If

                End If
            ElseIf MMkai = 2 Then
                testString = YukaSyuturyokuData2(kcnt, 8)
                If YukaSyuturyokuData2(kcnt, 5) = 2 And testString = "Bal" Then
                    W = "□ Bal"
                ElseIf YukaSyuturyokuData2(kcnt, 5) = 2 And testString <> "Bal" Then
                    If Len(YukaSyuturyokuData2(kcnt, 8)) > 3 Then
                        W = YukaSyuturyokuData2(kcnt, 8)
                        TextHenkan2()
                        W = "□ " & W
                    Else
                        W = "□ " & YukaSyuturyokuData2(kcnt, 8)
                    End If
                ElseIf YukaSyuturyokuData2(kcnt, 5) = 10 And YukaSyuturyokuData2(kcnt, 7) = 99999999 Then
                    W = "★"
                ElseIf YukaSyuturyokuData2(kcnt, 5) = 10 Then
                    W = "小屋裏"
                Else
                    If Len(YukaSyuturyokuData2(kcnt, 8)) > 3 Then
                        W = YukaSyuturyokuData2(kcnt, 8)
                        TextHenkan2()
                        W = "⊿ " & W
                    Else
                        W = "⊿ " & YukaSyuturyokuData2(kcnt, 8)
                    End If
                End If
            ElseIf MMkai = 3 Then
                testString = YukaSyuturyokuData3(kcnt, 8)
                If YukaSyuturyokuData3(kcnt, 5) = 2 And testString = "Bal" Then
                    W = "□ Bal"
                ElseIf YukaSyuturyokuData3(kcnt, 5) = 2 And testString <> "Bal" Then
                    If Len(YukaSyuturyokuData3(kcnt, 8)) > 3 Then
                        W = YukaSyuturyokuData3(kcnt, 8)
                        TextHenkan2()
                        W = "□ " & W
                    Else
                        W = "□ " & YukaSyuturyokuData3(kcnt, 8)
                    End If
                ElseIf YukaSyuturyokuData3(kcnt, 5) = 10 Then
                    ' Storey 3 has no ★ test, so every attic row on that storey prints 小屋裏.
                    W = "小屋裏"
                Else
                    If Len(YukaSyuturyokuData3(kcnt, 8)) > 3 Then
                        W = YukaSyuturyokuData3(kcnt, 8)
                        TextHenkan2()
                        W = "⊿ " & W
                    Else
                        W = "⊿ " & YukaSyuturyokuData3(kcnt, 8)
                    End If
                End If
            End If
            ' Names start at PLeft + 161 and run toward the right border at 180. They are neither
            ' measured nor clipped.
            X = PLeft + 161
            Y = InjiTop + (kcnt - Ku) * 3

            g.DrawString(W, strFont, Brushes.Black, X, Y)

' Excluded rows jump here past all drawing but still reach the row-limit test below. An excluded
' row 65 therefore also ends the loop.
Skip1851:
            ' There is a hard limit of 65 rows. It also overwrites the shared YukaMaisu(MMkai)
            ' with 65, so every later use of the row count, in this call and after it, sees at
            ' most 65.
            If kcnt = 65 Then
                YukaMaisu(MMkai) = 65
                Exit For
            End If

        Next kcnt

        ' This condition must match the one at 757 exactly: when it holds, InjiTop is advanced
        ' past the rows here, and the spacing at 757 assumes that. The deduction shown is the
        ' excluded area times (1 - HituyoTAK(lower)/HituyoTAK(this)), truncated by Fix rather than
        ' rounded. For example, 10 × (1 - 0.5/0.8) = 3.75, which prints as "-3.7500".
        If (MMkai = 1 And YukamensekiKoryoChk) And TairyokuKeisan > 1 And SumKoryoMenseki(2) > 0 Then
            ' Moves past the printed rows only: (row count - skipped rows) × 3, plus a 4-unit gap
            ' before the deduction line.
            InjiTop = InjiTop + (YukaMaisu(MMkai) - Ku) * 3 + 4
            ' The area in the formula text is cut to two decimals by Fix before formatting, and
            ' the two HituyoTAK values are joined as they stand. For example, 10.456 with 0.5 and
            ' 0.8 prints "10.45*(1-0.5/0.8)".
            W = Format(Fix(SumKoryoMenseki(2) * 100) / 100, "0.00") & "*(1-" & HituyoTAK(2) & "/" & HituyoTAK(1) & ")"
            X = PLeft + 10
            Y = InjiTop

            g.DrawString(W, strFont, Brushes.Black, X, Y)

            ' Multiplying by 10000 before Fix keeps four decimals. The printed deduction is
            ' therefore truncated toward zero and never rounded up. The minus sign is added as
            ' text in front of the formatted number.
            W = "-" & Format(Fix(SumKoryoMenseki(2) * 10000 * (1 - HituyoTAK(2) / HituyoTAK(1))) / 10000, "0.0000")
            W = Space(10 - Len(W)) & W
            strSize = g.MeasureString(W, strFont, 5000, sf)
            X = PLeft + 74 - strSize.Width
            Y = InjiTop

            g.DrawString(W, strFont, Brushes.Black, X, Y)

            ' The label is left-aligned at PLeft + 146, in the name area of the same line.
            W = "考慮無置換面積"
            X = PLeft + 146
            Y = InjiTop

            g.DrawString(W, strFont, Brushes.Black, X, Y)
        ElseIf (MMkai = 2 And YukamensekiKoryoChk) And TairyokuKeisan > 1 And SumKoryoMenseki(3) > 0 Then
            InjiTop = InjiTop + (YukaMaisu(MMkai) - Ku) * 3 + 4
            W = Format(Fix(SumKoryoMenseki(3) * 100) / 100, "0.00") & "*(1-" & HituyoTAK(3) & "/" & HituyoTAK(2) & ")"
            X = PLeft + 10
            Y = InjiTop

            g.DrawString(W, strFont, Brushes.Black, X, Y)

            W = "-" & Format(Fix(SumKoryoMenseki(3) * 10000 * (1 - HituyoTAK(3) / HituyoTAK(2))) / 10000, "0.0000")
            W = Space(10 - Len(W)) & W
            strSize = g.MeasureString(W, strFont, 5000, sf)
            X = PLeft + 74 - strSize.Width
            Y = InjiTop

            g.DrawString(W, strFont, Brushes.Black, X, Y)

            W = "考慮無置換面積"
            X = PLeft + 146
            Y = InjiTop

            g.DrawString(W, strFont, Brushes.Black, X, Y)
        End If
        ' When a deduction line was printed, InjiTop already covers the rows, so only the 4.5 gap
        ' is added. Otherwise the rows and the gap are added together here.
        If (MMkai = 1 And YukamensekiKoryoChk) And TairyokuKeisan > 1 And SumKoryoMenseki(2) > 0 Then
            InjiTop = InjiTop + 4.5
        ElseIf (MMkai = 2 And YukamensekiKoryoChk) And TairyokuKeisan > 1 And SumKoryoMenseki(3) > 0 Then
            InjiTop = InjiTop + 4.5
        Else
            ' For example, 12 rows with 2 excluded move InjiTop by (12 - 2) × 3 + 4.5 = 34.5 from
            ' the pulled-back position, so the rule lands just under the last printed row.
            InjiTop = InjiTop + (YukaMaisu(MMkai) - Ku) * 3 + 4.5
        End If
        ' Rule below the rows, drawn with the 0.1 pen.
        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3

        W = "合　計"
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 1
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        W = "∑Ａ"
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 74 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        W = "∑(Ａ・Ｘ)"
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 115 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        W = "∑(Ａ・Ｙ)"
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 159 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        ' The area, ΣA·X and ΣA·Y totals sit in the same right-aligned columns as the row values
        ' they sum.
        InjiTop = InjiTop + 4
        W = "診断床面積"
        X = PLeft + 1
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        ' When TyokuYukaMensekiChk is True, TyokuYukaMenseki is printed in place of
        ' SumYukaMenseki. This choice between the two array families repeats in every area figure
        ' below.
        If TyokuYukaMensekiChk = True Then
            W = Format(TyokuYukaMenseki(MMkai), "0.00")
        Else
            W = Format(SumYukaMenseki(MMkai), "0.00")
        End If
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 74 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        ' SumNX and SumNY are printed unscaled with three decimals, like the row moments they
        ' total.
        W = Format(SumNX(MMkai), "0.000")
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 115 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        W = Format(SumNY(MMkai), "0.000")
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 159 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        ' Kaidate 0 skips both the storey-centroid lines and, at 1392, the whole weight-correction
        ' block. Only the frame is closed.
        If Kaidate = 0 Then
            '階重心算定用
            GoTo Skip2019
        End If

        ' TairyokuKeisan 3 likewise skips the centroid lines here and the weight correction at
        ' 1408.
        If TairyokuKeisan = 3 Then
            GoTo Skip2019
        End If
        ' Storey 1 tests the storey-2 entry of SumKoryoMenseki, and storey 2 tests the storey-3
        ' entry.
        If MMkai = 1 And SumKoryoMenseki(2) > 0 Then
            'SumKoryoMenseki　は　２＝上屋　３＝下屋
            If (YukamensekiKoryoChk) And TairyokuKeisan > 1 Then
                ' Storey 1 with a storey-2 excluded area gets a separate block: the deduction once
                ' more, then the storey's area plus its correction. Storey 1 never reaches the
                ' second table below in this case, because that table sits in the Else branch.
                InjiTop = InjiTop + 3
                g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

                InjiTop = InjiTop + 3
                W = "考慮無置換面積"
                X = PLeft + 1
                ' Y reuses strSize from the last string measured. Every string here is in the same
                ' 9 pt font, so the height is the same.
                Y = InjiTop - strSize.Height / 2

                g.DrawString(W, strFont, Brushes.Black, X, Y)

                ' This is the same truncated deduction as at 716, printed here without the minus
                ' sign.
                W = Format(Fix(SumKoryoMenseki(2) * 10000 * (1 - HituyoTAK(2) / HituyoTAK(1))) / 10000, "0.0000")
                W = Space(10 - Len(W)) & W
                strSize = g.MeasureString(W, strFont, 5000, sf)
                X = PLeft + 74 - strSize.Width
                Y = InjiTop - strSize.Height / 2

                g.DrawString(W, strFont, Brushes.Black, X, Y)

                ' The second line sits 3.5 below the first, half a unit more than the usual 3.
                InjiTop = InjiTop + 3.5
                W = "当該階補正用"
                X = PLeft + 1
                Y = InjiTop - strSize.Height / 2

                g.DrawString(W, strFont, Brushes.Black, X, Y)

                ' The 当該階補正用 area is the floor area plus SumKoryoHoseiMenseki for the same storey.
                If TyokuYukaMensekiChk = True Then
                    W = Format(TyokuYukaMenseki(1) + TyokuKoryoHoseiMenseki(1), "0.00")
                Else
                    W = Format(SumYukaMenseki(1) + SumKoryoHoseiMenseki(1), "0.00")
                End If
                W = Space(10 - Len(W)) & W
                strSize = g.MeasureString(W, strFont, 5000, sf)
                X = PLeft + 74 - strSize.Width
                Y = InjiTop - strSize.Height / 2

                g.DrawString(W, strFont, Brushes.Black, X, Y)
            End If
        Else
            ' Storey 2 with a storey-3 excluded area prints the same pair of lines, using index 3
            ' for the excluded area and index 2 for the storey's own figures.
            If MMkai = 2 And SumKoryoMenseki(3) > 0 Then
                'SumKoryoMenseki　は　２＝上屋　３＝下屋
                If (YukamensekiKoryoChk) And TairyokuKeisan > 1 Then
                    InjiTop = InjiTop + 3
                    g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

                    InjiTop = InjiTop + 3
                    W = "考慮無置換面積"
                    X = PLeft + 1
                    Y = InjiTop - strSize.Height / 2

                    g.DrawString(W, strFont, Brushes.Black, X, Y)

                    W = Format(Fix(SumKoryoMenseki(3) * 10000 * (1 - HituyoTAK(3) / HituyoTAK(2))) / 10000, "0.0000")
                    W = Space(10 - Len(W)) & W
                    strSize = g.MeasureString(W, strFont, 5000, sf)
                    X = PLeft + 74 - strSize.Width
                    Y = InjiTop - strSize.Height / 2

                    g.DrawString(W, strFont, Brushes.Black, X, Y)

                    InjiTop = InjiTop + 3.5
                    W = "当該階補正用"
                    X = PLeft + 1
                    Y = InjiTop - strSize.Height / 2

                    g.DrawString(W, strFont, Brushes.Black, X, Y)

                    If TyokuYukaMensekiChk = True Then
                        W = Format(TyokuYukaMenseki(2) + TyokuKoryoHoseiMenseki(2), "0.00")
                    Else
                        W = Format(SumYukaMenseki(2) + SumKoryoHoseiMenseki(2), "0.00")
                    End If
                    W = Space(10 - Len(W)) & W
                    strSize = g.MeasureString(W, strFont, 5000, sf)
                    X = PLeft + 74 - strSize.Width
                    Y = InjiTop - strSize.Height / 2

                    g.DrawString(W, strFont, Brushes.Black, X, Y)
                End If
            End If

            ' The second table lists only the flag-2 rows of storeys 2 and 3. Geta2 records
            ' whether any flag-1 row exists, and it blanks the label at 1294.
            If JusinKentoGen(MMkai) = True Then
                Dim Geta2 As Object = False
                Dim Geta1 As Object = False
                ' All rows are scanned first, before any drawing, so Geta2 is settled by the time
                ' the label is chosen after the loop. YukaMaisu may already have been capped at 65
                ' by the main loop.
                If MMkai = 2 Then
                    For kcnt = 1 To YukaMaisu(2)
                        If YukaSyuturyokuData2(kcnt, 9) = 1 Then
                            Geta2 = True
                        ElseIf YukaSyuturyokuData2(kcnt, 9) = 2 Then
                            Geta1 = True
                        End If
                    Next
                ElseIf MMkai = 3 Then
                    For kcnt = 1 To YukaMaisu(3)
                        If YukaSyuturyokuData3(kcnt, 9) = 1 Then
                            Geta2 = True
                        ElseIf YukaSyuturyokuData3(kcnt, 9) = 2 Then
                            Geta1 = True
                        End If
                    Next
                End If

                ' After the rule, InjiTop is pulled back by 1.5 so that row Ku = 1 starts 1.5
                ' below it, the same spacing as the main table.
                InjiTop = InjiTop + 3
                g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

                InjiTop = InjiTop - 1.5

                ' This label shares the first row's line. It is drawn only when the coordinates
                ' are suppressed (973), so the two never overlap.
                If (YukamensekiKoryoChk) And TairyokuKeisan > 1 Then
                    ' The label is drawn at InjiTop + 3, the slot of the first listed row, to the
                    ' left of the numbers.
                    W = "床面積考慮無部分減"
                    X = PLeft + 1
                    Y = InjiTop + 3

                    g.DrawString(W, strFont, Brushes.Black, X, Y)

                End If
                ' Ku is reused as the row counter of this table. Only rows that pass the flag test
                ' take a slot, whatever their kcnt.
                Ku = 0
                ' kcnt is reused here. Only storeys 2 and 3 have drawing branches, and the font is
                ' reset to 9 pt at the start of each row.
                For kcnt = 1 To YukaMaisu(MMkai)
                    FontPoint = 9
                    strFont = NextInsatuFont(strFont, FontPoint)

                    If MMkai = 2 Then
                        ' Rows with flag 0 or 1 are passed over without taking a slot. Only rows
                        ' with flag 2 or above are listed.
                        If YukaSyuturyokuData2(kcnt, 9) < 2 Then
                            GoTo Skip19001
                        End If
                        ' Ku is raised before drawing, so the first listed row goes at InjiTop + 3
                        ' and later rows follow 3 apart with no gaps.
                        Ku = Ku + 1
                        If YukaSyuturyokuData2(kcnt, 5) = 2 Then
                            W = Format(YukaSyuturyokuData2(kcnt, 0) / 1000, "0.0000")
                            W = Space(10 - Len(W)) & W
                            strSize = g.MeasureString(W, strFont, 5000, sf)
                            X = PLeft + 23 - strSize.Width
                            Y = InjiTop + (Ku) * 3

                            ' Coordinates and height notes are drawn only when YukamensekiKoryoChk
                            ' is False or TairyokuKeisan is 1, the same case in which these rows
                            ' were left out of the main table. Otherwise only areas and moments
                            ' are shown.
                            If YukamensekiKoryoChk = False Or TairyokuKeisan = 1 Then
                                g.DrawString(W, strFont, Brushes.Black, X, Y)
                            End If

                            W = Format(YukaSyuturyokuData2(kcnt, 1) / 1000, "0.0000")
                            W = Space(10 - Len(W)) & W

                            strSize = g.MeasureString(W, strFont, 5000, sf)
                            X = PLeft + 46 - strSize.Width
                            Y = InjiTop + (Ku) * 3

                            If YukamensekiKoryoChk = False Or TairyokuKeisan = 1 Then
                                g.DrawString(W, strFont, Brushes.Black, X, Y)
                            End If
                        ElseIf YukaSyuturyokuData2(kcnt, 5) = 10 Then
                            If YukaSyuturyokuData2(kcnt, 2) < 99999999 Then
                                FontPoint = 6
                                strFont = NextInsatuFont(strFont, FontPoint)
                                W = "h= " & MaxKoyaTakasa(2)
                                strSize = g.MeasureString(W, strFont, 5000, sf)
                                X = PLeft + 1
                                ' In this table the height note sits 1 below the row top, where
                                ' the main table uses 0.5.
                                Y = InjiTop + (Ku) * 3 + 1

                                If YukamensekiKoryoChk = False Or TairyokuKeisan = 1 Then
                                    g.DrawString(W, strFont, Brushes.Black, X, Y)
                                End If
                                FontPoint = 9
                                strFont = NextInsatuFont(strFont, FontPoint)
                            End If

                            W = Format(YukaSyuturyokuData2(kcnt, 0) / 1000, "0.0000")
                            W = Space(10 - Len(W)) & W

                            strSize = g.MeasureString(W, strFont, 5000, sf)
                            X = PLeft + 23 - strSize.Width
                            Y = InjiTop + (Ku) * 3

                            If YukamensekiKoryoChk = False Or TairyokuKeisan = 1 Then
                                g.DrawString(W, strFont, Brushes.Black, X, Y)
                            End If

                            W = Format(YukaSyuturyokuData2(kcnt, 1) / 1000, "0.0000")
                            W = Space(10 - Len(W)) & W

                            strSize = g.MeasureString(W, strFont, 5000, sf)
                            X = PLeft + 46 - strSize.Width
                            Y = InjiTop + (Ku) * 3

                            If YukamensekiKoryoChk = False Or TairyokuKeisan = 1 Then
                                g.DrawString(W, strFont, Brushes.Black, X, Y)
                            End If
                        Else
                            FontPoint = 6
                            strFont = NextInsatuFont(strFont, FontPoint)
                            W = YukaSyuturyokuData2(kcnt, 1)
                            strSize = g.MeasureString(W, strFont, 5000, sf)
                            X = PLeft + 1
                            Y = InjiTop + (Ku) * 3 + 0.5

                            If YukamensekiKoryoChk = False Or TairyokuKeisan = 1 Then
                                g.DrawString(W, strFont, Brushes.Black, X, Y)
                            End If

                        End If
                    ElseIf MMkai = 3 Then
                        ' Storey 3 mirrors storey 2. As in the main table, its attic height note
                        ' does not depend on the centroid value.
                        If YukaSyuturyokuData3(kcnt, 9) < 2 Then
                            GoTo Skip19001
                        End If
                        Ku = Ku + 1
                        If YukaSyuturyokuData3(kcnt, 5) = 2 Then
                            W = Format(YukaSyuturyokuData3(kcnt, 0) / 1000, "0.0000")
                            W = Space(10 - Len(W)) & W

                            strSize = g.MeasureString(W, strFont, 5000, sf)
                            X = PLeft + 23 - strSize.Width
                            Y = InjiTop + (Ku) * 3

                            If YukamensekiKoryoChk = False Or TairyokuKeisan = 1 Then
                                g.DrawString(W, strFont, Brushes.Black, X, Y)
                            End If

                            W = Format(YukaSyuturyokuData3(kcnt, 1) / 1000, "0.0000")
                            W = Space(10 - Len(W)) & W

                            strSize = g.MeasureString(W, strFont, 5000, sf)
                            X = PLeft + 46 - strSize.Width
                            Y = InjiTop + (Ku) * 3

                            If YukamensekiKoryoChk = False Or TairyokuKeisan = 1 Then
                                g.DrawString(W, strFont, Brushes.Black, X, Y)
                            End If
                        ElseIf YukaSyuturyokuData3(kcnt, 5) = 10 Then
                            FontPoint = 6
                            strFont = NextInsatuFont(strFont, FontPoint)
                            W = "h= " & MaxKoyaTakasa(3)
                            strSize = g.MeasureString(W, strFont, 5000, sf)
                            X = PLeft + 1
                            Y = InjiTop + (Ku) * 3 + 1

                            If YukamensekiKoryoChk = False Or TairyokuKeisan = 1 Then
                                g.DrawString(W, strFont, Brushes.Black, X, Y)
                            End If
                            FontPoint = 9
                            strFont = NextInsatuFont(strFont, FontPoint)

                            W = Format(YukaSyuturyokuData3(kcnt, 0) / 1000, "0.0000")
                            W = Space(10 - Len(W)) & W

                            strSize = g.MeasureString(W, strFont, 5000, sf)
                            X = PLeft + 23 - strSize.Width
                            Y = InjiTop + (Ku) * 3

                            If YukamensekiKoryoChk = False Or TairyokuKeisan = 1 Then
                                g.DrawString(W, strFont, Brushes.Black, X, Y)
                            End If

                            W = Format(YukaSyuturyokuData3(kcnt, 1) / 1000, "0.0000")
                            W = Space(10 - Len(W)) & W

                            strSize = g.MeasureString(W, strFont, 5000, sf)
                            X = PLeft + 46 - strSize.Width
                            Y = InjiTop + (Ku) * 3

                            If YukamensekiKoryoChk = False Or TairyokuKeisan = 1 Then
                                g.DrawString(W, strFont, Brushes.Black, X, Y)
                            End If
                        Else
                            FontPoint = 6
                            strFont = NextInsatuFont(strFont, FontPoint)
                            W = YukaSyuturyokuData3(kcnt, 1)
                            strSize = g.MeasureString(W, strFont, 5000, sf)
                            X = PLeft + 1
                            Y = InjiTop + (Ku) * 3 + 0.5

                            If YukamensekiKoryoChk = False Or TairyokuKeisan = 1 Then
                                g.DrawString(W, strFont, Brushes.Black, X, Y)
                            End If
                        End If
                    End If
                    FontPoint = 9
                    strFont = NextInsatuFont(strFont, FontPoint)

                    ' When YukamensekiKoryoChk is True and TairyokuKeisan is above 1, the rows are
                    ' printed as deductions. For example, an area of 4.5 prints as "-4.5000", and
                    ' A·X and A·Y are negated to match.
                    If YukamensekiKoryoChk = True And TairyokuKeisan > 1 Then
                        If MMkai = 2 Then
                            W = Format(-YukaSyuturyokuData2(kcnt, 4), "0.0000")
                        ElseIf MMkai = 3 Then
                            W = Format(-YukaSyuturyokuData3(kcnt, 4), "0.0000")
                        End If
                    Else
                        If MMkai = 2 Then
                            W = Format(YukaSyuturyokuData2(kcnt, 4), "0.0000")
                        ElseIf MMkai = 3 Then
                            W = Format(YukaSyuturyokuData3(kcnt, 4), "0.0000")
                        End If
                    End If
                    W = Space(10 - Len(W)) & W
                    strSize = g.MeasureString(W, strFont, 5000, sf)
                    X = PLeft + 74 - strSize.Width
                    Y = InjiTop + (Ku) * 3

                    g.DrawString(W, strFont, Brushes.Black, X, Y)

                    If MMkai = 2 Then
                        ' Storey 2 keeps the sentinel test, so a 99999999 centroid prints as a
                        ' blank cell, just as in the main table.
                        If YukaSyuturyokuData2(kcnt, 2) = 99999999 Then
                            W = ""
                        Else
                            W = Format(YukaSyuturyokuData2(kcnt, 2) / 1000, "0.000")
                        End If
                    ElseIf MMkai = 3 Then
                        ' As in the main table, storey 3 makes no sentinel test on the centroid
                        ' cells here.
                        W = Format(YukaSyuturyokuData3(kcnt, 2) / 1000, "0.000")
                    End If
                    W = Space(10 - Len(W)) & W

                    strSize = g.MeasureString(W, strFont, 5000, sf)
                    X = PLeft + 94 - strSize.Width
                    Y = InjiTop + (Ku) * 3

                    g.DrawString(W, strFont, Brushes.Black, X, Y)

                    If YukamensekiKoryoChk = True And TairyokuKeisan > 1 Then
                        If MMkai = 2 Then
                            If YukaSyuturyokuData2(kcnt, 6) = 99999999 Then
                                W = ""
                            Else
                                W = Format(-YukaSyuturyokuData2(kcnt, 6), "0.000")
                            End If
                        ElseIf MMkai = 3 Then
                            W = Format(-YukaSyuturyokuData3(kcnt, 6), "0.000")
                        End If
                    Else
                        If MMkai = 2 Then
                            If YukaSyuturyokuData2(kcnt, 6) = 99999999 Then
                                W = ""
                            Else
                                W = Format(YukaSyuturyokuData2(kcnt, 6), "0.000")
                            End If
                        ElseIf MMkai = 3 Then
                            W = Format(YukaSyuturyokuData3(kcnt, 6), "0.000")
                        End If
                    End If
                    W = Space(10 - Len(W)) & W

                    strSize = g.MeasureString(W, strFont, 5000, sf)
                    X = PLeft + 115 - strSize.Width
                    Y = InjiTop + (Ku) * 3

                    g.DrawString(W, strFont, Brushes.Black, X, Y)

                    If MMkai = 2 Then
                        If YukaSyuturyokuData2(kcnt, 3) = 99999999 Then
                            W = ""
                        Else
                            W = Format(YukaSyuturyokuData2(kcnt, 3) / 1000, "0.000")
                        End If
                    ElseIf MMkai = 3 Then
                        W = Format(YukaSyuturyokuData3(kcnt, 3) / 1000, "0.000")
                    End If
                    W = Space(10 - Len(W)) & W

                    strSize = g.MeasureString(W, strFont, 5000, sf)
                    X = PLeft + 138 - strSize.Width
                    Y = InjiTop + (Ku) * 3

                    g.DrawString(W, strFont, Brushes.Black, X, Y)

                    If YukamensekiKoryoChk = True And TairyokuKeisan > 1 Then
                        If MMkai = 2 Then
                            If YukaSyuturyokuData2(kcnt, 7) = 99999999 Then
                                W = ""
                            Else
                                W = Format(-YukaSyuturyokuData2(kcnt, 7), "0.000")
                            End If
                        ElseIf MMkai = 3 Then
                            W = Format(-YukaSyuturyokuData3(kcnt, 7), "0.000")
                        End If
                    Else
                        If MMkai = 2 Then
                            If YukaSyuturyokuData2(kcnt, 7) = 99999999 Then
                                W = ""
                            Else
                                W = Format(YukaSyuturyokuData2(kcnt, 7), "0.000")
                            End If
                        ElseIf MMkai = 3 Then
                            W = Format(YukaSyuturyokuData3(kcnt, 7), "0.000")
                        End If
                    End If
                    W = Space(10 - Len(W)) & W

                    strSize = g.MeasureString(W, strFont, 5000, sf)
                    X = PLeft + 159 - strSize.Width
                    Y = InjiTop + (Ku) * 3

                    g.DrawString(W, strFont, Brushes.Black, X, Y)

                    If MMkai = 2 Then
                        ' The name column uses the same prefix rules as the main table. The ★ case
                        ' exists for storey 2 only.
                        testString = YukaSyuturyokuData2(kcnt, 8)
                        If YukaSyuturyokuData2(kcnt, 5) = 2 And testString = "Bal" Then
                            W = "□ Bal"
                        ElseIf YukaSyuturyokuData2(kcnt, 5) = 2 And testString <> "Bal" Then
                            If Len(YukaSyuturyokuData2(kcnt, 8)) > 3 Then
                                W = YukaSyuturyokuData2(kcnt, 8)
                                TextHenkan2()
                                W = "□ " & W
                            Else
                                W = "□ " & YukaSyuturyokuData2(kcnt, 8)
                            End If
                        ElseIf YukaSyuturyokuData2(kcnt, 5) = 10 And YukaSyuturyokuData2(kcnt, 7) = 99999999 Then
                            W = "★"
                        ElseIf YukaSyuturyokuData2(kcnt, 5) = 10 Then
                            W = "小屋裏"
                        Else
                            If Len(YukaSyuturyokuData2(kcnt, 8)) > 3 Then
                                W = YukaSyuturyokuData2(kcnt, 8)
                                TextHenkan2()

                                W = "⊿ " & W
                            Else
                                W = "⊿ " & YukaSyuturyokuData2(kcnt, 8)
                            End If
                        End If
                    ElseIf MMkai = 3 Then
                        testString = YukaSyuturyokuData3(kcnt, 8)
                        If YukaSyuturyokuData3(kcnt, 5) = 2 And testString = "Bal" Then
                            W = "□ Bal"
                        ElseIf YukaSyuturyokuData3(kcnt, 5) = 2 And testString <> "Bal" Then
                            If Len(YukaSyuturyokuData3(kcnt, 8)) > 3 Then
                                W = YukaSyuturyokuData3(kcnt, 8)
                                TextHenkan2()
                                W = "□ " & W
                            Else
                                W = "□ " & YukaSyuturyokuData3(kcnt, 8)
                            End If
                        ElseIf YukaSyuturyokuData3(kcnt, 5) = 10 Then
                            W = "小屋裏"
                        Else
                            If Len(YukaSyuturyokuData3(kcnt, 8)) > 3 Then
                                W = YukaSyuturyokuData3(kcnt, 8)
                                TextHenkan2()
                                W = "⊿ " & W
                            Else
                                W = "⊿ " & YukaSyuturyokuData3(kcnt, 8)
                            End If
                        End If
                    End If

                    ' Names are drawn in both modes. Only the coordinates and height notes depend
                    ' on the mode.
                    X = PLeft + 161
                    Y = InjiTop + (Ku) * 3

                    g.DrawString(W, strFont, Brushes.Black, X, Y)

' Rows with a flag below 2 jump here without drawing and without taking a slot.
Skip19001:
                Next kcnt

                ' Moves past the Ku rows of this table plus a 5.5 gap before the subtotal line.
                InjiTop = InjiTop + (Ku) * 3 + 5.5
                If MMkai = 2 Then
                    W = "２階"
                End If
                If MMkai = 3 Then
                    W = "３階"
                End If
                ' In deduction mode, the label is "n階重み補正" unless a flag-1 row exists, in which
                ' case it is blank. In the other mode it is always 当該階重心算定用面積.
                If YukamensekiKoryoChk = True And TairyokuKeisan > 1 Then
                    ' Geta2 is an Object holding a Boolean, so this comparison is evaluated at run
                    ' time.
                    If Geta2 = True Then
                        W = ""
                    Else
                        W = W & "重み補正用"
                    End If
                Else
                    W = "当該階重心算定用面積"
                End If
                strSize = g.MeasureString(W, strFont, 5000, sf)
                X = PLeft + 1
                Y = InjiTop - strSize.Height / 2

                g.DrawString(W, strFont, Brushes.Black, X, Y)

                ' The deduction mode subtracts the separately listed part and the other mode adds
                ' it, matching the signs printed in the rows above. The Tyoku figure subtracts
                ' TyokuKoryoMenseki, while the summed figure subtracts SumYukaMensekiDSub.
                If YukamensekiKoryoChk = True And TairyokuKeisan > 1 Then
                    If TyokuYukaMensekiChk = True Then
                        W = Format(TyokuYukaMenseki(MMkai) + TyokuKoryoHoseiMenseki(MMkai) - TyokuKoryoMenseki(MMkai), "0.00")
                    Else
                        W = Format(SumYukaMenseki(MMkai) + SumKoryoHoseiMenseki(MMkai) - SumYukaMensekiDSub(MMkai), "0.00")
                    End If
                Else
                    If TyokuYukaMensekiChk = True Then
                        W = Format(TyokuYukaMenseki(MMkai) + TyokuKoryoMenseki(MMkai), "0.00")
                    Else
                        ' Outside deduction mode the separately listed part is added back. For
                        ' example, 60.00 + 4.50 prints 64.50.
                        W = Format(SumYukaMenseki(MMkai) + SumYukaMensekiDSub(MMkai), "0.00")
                    End If
                End If
                W = Space(10 - Len(W)) & W
                strSize = g.MeasureString(W, strFont, 5000, sf)
                X = PLeft + 74 - strSize.Width
                Y = InjiTop - strSize.Height / 2

                g.DrawString(W, strFont, Brushes.Black, X, Y)

                ' The moment subtotals follow the same sign rule as the area: minus the DSub sums
                ' in deduction mode, plus them otherwise.
                If YukamensekiKoryoChk = True And TairyokuKeisan > 1 Then
                    W = Format(SumNX(MMkai) - SumNXDSub(MMkai), "0.000")
                Else
                    W = Format(SumNX(MMkai) + SumNXDSub(MMkai), "0.000")
                End If
                W = Space(10 - Len(W)) & W
                strSize = g.MeasureString(W, strFont, 5000, sf)
                X = PLeft + 115 - strSize.Width
                Y = InjiTop - strSize.Height / 2

                g.DrawString(W, strFont, Brushes.Black, X, Y)

                If YukamensekiKoryoChk = True And TairyokuKeisan > 1 Then
                    W = Format(SumNY(MMkai) - SumNYDSub(MMkai), "0.000")
                Else
                    W = Format(SumNY(MMkai) + SumNYDSub(MMkai), "0.000")
                End If
                W = Space(10 - Len(W)) & W
                strSize = g.MeasureString(W, strFont, 5000, sf)
                X = PLeft + 159 - strSize.Width
                Y = InjiTop - strSize.Height / 2

                g.DrawString(W, strFont, Brushes.Black, X, Y)
            End If
            ' The lower-storey centroid line uses the Sub sums, which exclude the bracketed
            ' values.
            If JusinKento(MMkai) = True Then
                InjiTop = InjiTop + 3
                g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

                InjiTop = InjiTop + 3
                ' The [ ] in the label refers to the bracketed flag-1 values of the main table.
                W = "下階重心算定用　[ ]を加算しない"
                strSize = g.MeasureString(W, strFont, 5000, sf)
                X = PLeft + 1
                Y = InjiTop - strSize.Height / 2

                g.DrawString(W, strFont, Brushes.Black, X, Y)

                ' SumYukaMensekiSub, SumNXSub and SumNYSub are printed as stored. The same Sub
                ' sums, one storey up, feed the upper-storey weight rows when storey 1 is printed.
                W = Format(SumYukaMensekiSub(MMkai), "0.00")
                W = Space(10 - Len(W)) & W
                strSize = g.MeasureString(W, strFont, 5000, sf)
                X = PLeft + 74 - strSize.Width
                Y = InjiTop - strSize.Height / 2

                g.DrawString(W, strFont, Brushes.Black, X, Y)

                W = Format(SumNXSub(MMkai), "0.000")
                W = Space(10 - Len(W)) & W
                strSize = g.MeasureString(W, strFont, 5000, sf)
                X = PLeft + 115 - strSize.Width
                Y = InjiTop - strSize.Height / 2

                g.DrawString(W, strFont, Brushes.Black, X, Y)

                W = Format(SumNYSub(MMkai), "0.000")
                W = Space(10 - Len(W)) & W
                strSize = g.MeasureString(W, strFont, 5000, sf)
                X = PLeft + 159 - strSize.Width
                Y = InjiTop - strSize.Height / 2

                g.DrawString(W, strFont, Brushes.Black, X, Y)

            End If
        End If

Skip2019:
        ' Which weight rows print depends on Kaidate and MMkai. With Kaidate 1, storey 2 prints
        ' none. With Kaidate 2, storey 3 prints none, and storey 2 starts at Skip2022, where its
        ' own roof row is printed.
        If Kaidate = 0 Then
            GoTo Skip2073
        End If

        ' Kaidate values other than 0, 1 and 2 fall through to the roof row for every storey.
        If Kaidate = 1 Then
            If MMkai = 2 Then
                GoTo Skip2073
            End If
        ElseIf Kaidate = 2 Then
            If MMkai = 3 Then
                GoTo Skip2073
            ElseIf MMkai = 2 Then
                GoTo Skip2022
            End If
        End If

        If TairyokuKeisan = 3 Then GoTo Skip2073


        ' This is storey 1's own roof row: area × YaneJuryo, with moments SumNX × YaneJuryo and
        ' SumNY × YaneJuryo.
        InjiTop = InjiTop + 3

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        ' The roof row describes the printed storey's own area, weighted by YaneJuryo.
        W = "当該階補正"
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 1
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        ' When this storey carries a ★ attic deduction, the formula column shows "(area-★attic)",
        ' and the result at 1465 subtracts the attic area. For example, (60.00 - 5.00) × 1.30 =
        ' 71.50.
        If YukamensekiKoryoChk = True And TairyokuKeisan > 1 Then
            ' The test for the ★ form always reads KoyauraSakujoMenseki, even on the direct-entry
            ' path. That path then prints TyokuKoyaMenseki(MMkai + 1) as the attic figure.
            If KoyauraSakujoMenseki(MMkai) = 0 Then
                If TyokuYukaMensekiChk = True Then
                    W = Format(TyokuYukaMenseki(MMkai) + TyokuKoryoHoseiMenseki(MMkai), "0.00")
                Else
                    W = Format(SumYukaMenseki(MMkai) + SumKoryoHoseiMenseki(MMkai), "0.00")
                End If
            Else
                If TyokuYukaMensekiChk = True Then
                    ' The directly entered attic area is taken from the storey above,
                    ' TyokuKoyaMenseki(MMkai + 1). The summed one is indexed by this storey,
                    ' KoyauraSakujoMenseki(MMkai).
                    W = "(" & Format(TyokuYukaMenseki(MMkai) + TyokuKoryoHoseiMenseki(MMkai), "0.00") & "-★" & Format(TyokuKoyaMenseki(MMkai + 1), "0.00") & ")"
                Else
                    W = "(" & Format(SumYukaMenseki(MMkai) + SumKoryoHoseiMenseki(MMkai), "0.00") & "-★" & Format(KoyauraSakujoMenseki(MMkai), "0.00") & ")"
                End If
            End If
        Else
            If KoyauraSakujoMenseki(MMkai) = 0 Then
                If TyokuYukaMensekiChk = True Then
                    W = Format(TyokuYukaMenseki(MMkai), "0.00")
                Else
                    W = Format(SumYukaMenseki(MMkai), "0.00")
                End If
            Else
                If TyokuYukaMensekiChk = True Then
                    W = "(" & Format(TyokuYukaMenseki(MMkai), "0.00") & "-★" & Format(TyokuKoyaMenseki(MMkai + 1), "0.00") & ")"
                Else
                    W = "(" & Format(SumYukaMenseki(MMkai), "0.00") & "-★" & Format(KoyauraSakujoMenseki(MMkai), "0.00") & ")"
                End If
            End If
        End If
        ' The area expression is not padded. It is right-aligned so it ends where the " X weight
        ' =" text begins.
        strSize = g.MeasureString(W, strFont, 5000, sf)
        ' Weight rows use their own columns. The area expression ends at PLeft + 45, followed by "
        ' X weight =", with the result ending at 74. The moment columns follow the same pattern at
        ' 90 and 121, and at 141 and 172.
        X = PLeft + 45 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        ' For example, a YaneJuryo of 1.3 prints " X 1.30 =", left-aligned at the edge where the
        ' expression ends.
        W = " X " & Format(YaneJuryo, "0.00") & " ="
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 45
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        If YukamensekiKoryoChk = True And TairyokuKeisan > 1 Then
            If TyokuYukaMensekiChk = True Then
                ' The result always subtracts the attic term, which changes nothing when that term
                ' is zero, so this line needs no separate zero test.
                W = Format(((TyokuYukaMenseki(MMkai) + TyokuKoryoHoseiMenseki(MMkai)) - TyokuKoyaMenseki(MMkai + 1)) * YaneJuryo, "0.00")
            Else
                W = Format(((SumYukaMenseki(MMkai) + SumKoryoHoseiMenseki(MMkai)) - KoyauraSakujoMenseki(MMkai)) * YaneJuryo, "0.00")
            End If
        Else
            If TyokuYukaMensekiChk = True Then
                ' Outside deduction mode the correction area is not added. Only the attic term is
                ' taken off before weighting.
                W = Format((TyokuYukaMenseki(MMkai) - TyokuKoyaMenseki(MMkai + 1)) * YaneJuryo, "0.00")
            Else
                W = Format((SumYukaMenseki(MMkai) - KoyauraSakujoMenseki(MMkai)) * YaneJuryo, "0.00")
            End If
        End If
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 74 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        ' SumNX is shown first so the line reads as a formula. For example, 120.000 X 1.30 =
        ' 156.000.
        W = Format(SumNX(MMkai), "0.000")
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 90 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        W = " X " & Format(YaneJuryo, "0.00") & " ="
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 90
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        ' The moments are scaled by YaneJuryo without any attic deduction. Only the area figure
        ' subtracts ★.
        W = Format(SumNX(MMkai) * YaneJuryo, "0.000")
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 121 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        W = Format(SumNY(MMkai), "0.000")
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 141 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        W = " X " & Format(YaneJuryo, "0.00") & " ="
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 141
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        W = Format(SumNY(MMkai) * YaneJuryo, "0.000")
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 172 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

' For storey 2 this row is its own roof row, weighted by YaneJuryo. For storey 1 it is the
' storey-2 floor row, weighted by YukaJuryo. The label is set only for these two storeys.
Skip2022:
        ' Storey 1 arrives here after its roof row. Storey 2 under Kaidate 2 arrives straight from
        ' the jump above, so for it this rule follows the previous section directly.
        InjiTop = InjiTop + 3
        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        If MMkai = 1 Then
            W = "２階重み補正"
        End If
        If MMkai = 2 Then
            W = "当該階補正"
        End If

        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 1
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        If YukamensekiKoryoChk = True And TairyokuKeisan > 1 Then

            ' In deduction mode storey 2 shows its own area plus its correction, in the ★ form
            ' when a summed attic deduction exists.
            If MMkai = 2 Then
                If KoyauraSakujoMenseki(2) = 0 Then
                    If TyokuYukaMensekiChk = True Then
                        W = Format(TyokuYukaMenseki(2) + TyokuKoryoHoseiMenseki(2), "0.00")
                    Else
                        W = Format(SumYukaMenseki(2) + SumKoryoHoseiMenseki(2), "0.00")
                    End If
                Else
                    If TyokuYukaMensekiChk = True Then
                        W = "(" & Format(TyokuYukaMenseki(2) + TyokuKoryoHoseiMenseki(2), "0.00") & "-★" & Format(TyokuKoyaMenseki(3), "0.00") & ")"
                    Else
                        W = "(" & Format(SumYukaMenseki(2) + SumKoryoHoseiMenseki(2), "0.00") & "-★" & Format(KoyauraSakujoMenseki(2), "0.00") & ")"
                    End If
                End If
            Else
                ' The storey-1 path reads JusinKento(2) and the storey-2 arrays, because this row
                ' describes the storey above.
                If JusinKento(2) = True Then
                    W = Format(SumYukaMensekiSub(2), "0.00")
                Else
                    If TyokuYukaMensekiChk = True Then
                        W = Format(TyokuYukaMenseki(2) + TyokuKoryoHoseiMenseki(2) - TyokuKoryoMenseki(2), "0.00")
                    Else
                        ' Without the Sub sums, the storey-2 floor area has its correction added
                        ' and its excluded area taken off. For example, 40.00 + 2.00 - 5.00 prints
                        ' 37.00.
                        W = Format(SumYukaMenseki(2) + SumKoryoHoseiMenseki(2) - SumKoryoMenseki(2), "0.00")
                    End If
                End If
            End If
        Else
            If MMkai = 2 Then
                If TyokuYukaMensekiChk = True Then
                    If KoyauraSakujoMenseki(MMkai) = 0 Then
                        W = Format(TyokuYukaMenseki(MMkai) + TyokuKoryoMenseki(MMkai), "0.00")
                    Else
                        W = "(" & Format(TyokuYukaMenseki(MMkai) + TyokuKoryoMenseki(MMkai), "0.00") & "-★" & Format(TyokuKoyaMenseki(MMkai + 1), "0.00") & ")"
                    End If
                Else
                    If KoyauraSakujoMenseki(MMkai) = 0 Then
                        W = Format(SumYukaMenseki(MMkai) + SumYukaMensekiDSub(MMkai), "0.00")
                    Else
                        W = "(" & Format(SumYukaMenseki(MMkai) + SumYukaMensekiDSub(MMkai), "0.00") & "-★" & Format(KoyauraSakujoMenseki(MMkai), "0.00") & ")"
                    End If
                End If
            Else
                ' Outside deduction mode storey 1 shows the storey-2 Sub area. The one exception
                ' is the direct-entry path without JusinKento(2), which shows TyokuYukaMenseki(2)
                ' instead.
                If TyokuYukaMensekiChk = True Then
                    If JusinKento(2) = True Then
                        W = Format(SumYukaMensekiSub(MMkai + 1), "0.00")
                    Else
                        W = Format(TyokuYukaMenseki(MMkai + 1), "0.00")
                    End If
                Else
                    W = Format(SumYukaMensekiSub(MMkai + 1), "0.00")
                End If
            End If
        End If
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 45 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        ' Storey 2's own roof uses YaneJuryo. For storey 1, this row weights the floor above with
        ' YukaJuryo.
        If MMkai = 2 Then
            W = " X " & Format(YaneJuryo, "0.00") & " ="
        Else
            W = " X " & Format(YukaJuryo, "0.00") & " ="
        End If
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 45
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        If YukamensekiKoryoChk = True And TairyokuKeisan > 1 Then

            If MMkai = 2 Then
                If TyokuYukaMensekiChk = True Then
                    If KoyauraSakujoMenseki(MMkai) = 0 Then
                        W = Format((TyokuYukaMenseki(MMkai) + TyokuKoryoHoseiMenseki(MMkai)) * YaneJuryo, "0.00")
                    Else
                        W = Format(((TyokuYukaMenseki(MMkai) + TyokuKoryoHoseiMenseki(MMkai)) - TyokuKoyaMenseki(MMkai + 1)) * YaneJuryo, "0.00")
                    End If
                Else
                    If KoyauraSakujoMenseki(MMkai) = 0 Then
                        W = Format((SumYukaMenseki(MMkai) + SumKoryoHoseiMenseki(MMkai)) * YaneJuryo, "0.00")
                    Else
                        W = Format(((SumYukaMenseki(MMkai) + SumKoryoHoseiMenseki(MMkai)) - KoyauraSakujoMenseki(MMkai)) * YaneJuryo, "0.00")
                    End If
                End If
            Else
                If JusinKento(2) = True Then
                    ' Each result picks the same area as the text printed before it. For example,
                    ' with JusinKento(2) True, SumYukaMensekiSub(2) of 40 and YukaJuryo 2.0, the
                    ' line reads 40.00 X 2.00 = 80.00.
                    W = Format(SumYukaMensekiSub(2) * YukaJuryo, "0.00")
                Else
                    If TyokuYukaMensekiChk = True Then
                        W = Format(((TyokuYukaMenseki(MMkai + 1) + TyokuKoryoHoseiMenseki(MMkai + 1) - TyokuKoryoMenseki(MMkai + 1))) * YukaJuryo, "0.00")
                    Else
                        W = Format(((SumYukaMenseki(MMkai + 1) + SumKoryoHoseiMenseki(MMkai + 1) - SumKoryoMenseki(MMkai + 1))) * YukaJuryo, "0.00")
                    End If
                End If
            End If
        Else
            If MMkai = 2 Then
                If TyokuYukaMensekiChk = True Then
                    If KoyauraSakujoMenseki(MMkai) = 0 Then
                        W = Format((TyokuYukaMenseki(2) + TyokuKoryoMenseki(2)) * YaneJuryo, "0.00")
                    Else
                        W = Format(((TyokuYukaMenseki(2) + TyokuKoryoMenseki(2)) - TyokuKoyaMenseki(2)) * YaneJuryo, "0.00")
                    End If
                Else
                    If KoyauraSakujoMenseki(MMkai) = 0 Then
                        W = Format((SumYukaMenseki(2) + SumYukaMensekiDSub(2)) * YaneJuryo, "0.00")
                    Else
                        W = Format(((SumYukaMenseki(2) + SumYukaMensekiDSub(2)) - KoyauraSakujoMenseki(2)) * YaneJuryo, "0.00")
                    End If
                End If
            Else
                If TyokuYukaMensekiChk = True Then
                    If JusinKento(2) = True Then
                        W = Format(SumYukaMensekiSub(MMkai + 1) * YukaJuryo, "0.00")
                    Else
                        W = Format((TyokuYukaMenseki(MMkai + 1)) * YukaJuryo, "0.00")
                    End If
                Else
                    W = Format(SumYukaMensekiSub(MMkai + 1) * YukaJuryo, "0.00")
                End If
            End If
        End If
        ' The result is padded and ends at 74, the same edge as the area totals above.
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 74 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        If MMkai = 2 Then
            If YukamensekiKoryoChk = True And TairyokuKeisan > 1 Then
                W = Format(SumNX(2), "0.000")
            Else
                W = Format(SumNX(2) + SumNXDSub(2), "0.000")
            End If
        Else
            ' Storey 1 takes the upper-storey moments from the storey-2 Sub sums. Storey 2 uses
            ' its own SumNX, adding SumNXDSub outside deduction mode.
            W = Format(SumNXSub(MMkai + 1), "0.000")
        End If
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 90 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        If MMkai = 2 Then
            W = " X " & Format(YaneJuryo, "0.00") & " ="
        Else
            W = " X " & Format(YukaJuryo, "0.00") & " ="
        End If
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 90
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        If MMkai = 2 Then
            If YukamensekiKoryoChk = True And TairyokuKeisan > 1 Then
                W = Format(SumNX(2) * YaneJuryo, "0.000")
            Else
                W = Format((SumNX(2) + SumNXDSub(2)) * YaneJuryo, "0.000")

            End If
        Else
            ' Storey 1 weights the storey-2 Sub moments by YukaJuryo. For example, 90.000 × 2.0
            ' prints 180.000.
            W = Format(SumNXSub(MMkai + 1) * YukaJuryo, "0.000")
        End If
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 121 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        If MMkai = 2 Then
            If YukamensekiKoryoChk = True And TairyokuKeisan > 1 Then
                W = Format(SumNY(2), "0.000")
            Else
                W = Format(SumNY(2) + SumNYDSub(2), "0.000")
            End If
        Else
            W = Format(SumNYSub(MMkai + 1), "0.000")
        End If
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 141 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        If MMkai = 2 Then
            W = " X " & Format(YaneJuryo, "0.00") & " ="
        Else
            W = " X " & Format(YukaJuryo, "0.00") & " ="
        End If
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 141
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        If MMkai = 2 Then
            If YukamensekiKoryoChk = True And TairyokuKeisan > 1 Then
                W = Format(SumNY(2) * YaneJuryo, "0.000")
            Else
                W = Format((SumNY(2) + SumNYDSub(2)) * YaneJuryo, "0.000")
            End If
        Else
            W = Format(SumNYSub(MMkai + 1) * YukaJuryo, "0.000")
        End If
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 172 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        ' With Kaidate 1, storey 1 has no storey-3 row and goes straight to the totals.
        If Kaidate = 1 Then
            If MMkai = 1 Then
                GoTo Skip2070
            End If
        End If
        ' The storey-3 floor row is reached by storey 1 under Kaidate 2 and by storey 2 arriving
        ' through Skip2022.
        InjiTop = InjiTop + 3
        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        W = "３階重み補正"
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 1
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        ' JusinKento(3) selects the storey-3 Sub area. Otherwise the deduction mode takes the
        ' excluded area off the storey-3 total, with no correction term added.
        If YukamensekiKoryoChk = True And TairyokuKeisan > 1 Then
            If JusinKento(3) Then
                W = Format(SumYukaMensekiSub(3), "0.00")
            Else
                If TyokuYukaMensekiChk = True Then
                    W = Format(TyokuYukaMenseki(3) - TyokuKoryoMenseki(3), "0.00")
                Else
                    W = Format(SumYukaMenseki(3) - SumKoryoMenseki(3), "0.00")
                End If
            End If
        Else
            If TyokuYukaMensekiChk = True Then
                If JusinKento(3) Then
                    W = Format(SumYukaMensekiSub(3), "0.00")
                Else
                    W = Format(TyokuYukaMenseki(3), "0.00")
                End If
            Else
                W = Format(SumYukaMensekiSub(3), "0.00")
            End If
        End If
        ' This expression is padded before measuring, unlike the two rows above. Being
        ' right-aligned, it still ends at 45.
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 45 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        ' Storey 3 is weighted by YukaJuryo whichever storey is printing, so both branches give
        ' the same text.
        If MMkai = 2 Then
            W = " X " & Format(YukaJuryo, "0.00") & " ="
        Else
            W = " X " & Format(YukaJuryo, "0.00") & " ="
        End If
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 45
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        If YukamensekiKoryoChk = True And TairyokuKeisan > 1 Then
            If JusinKento(3) Then
                W = Format(SumYukaMensekiSub(3) * YukaJuryo, "0.00")
            Else
                If TyokuYukaMensekiChk = True Then
                    W = Format((TyokuYukaMenseki(3) - TyokuKoryoMenseki(3)) * YukaJuryo, "0.00")
                Else
                    W = Format((SumYukaMenseki(3) - SumKoryoMenseki(3)) * YukaJuryo, "0.00")
                End If
            End If
        Else
            If TyokuYukaMensekiChk = True Then
                If JusinKento(3) Then
                    W = Format((SumYukaMensekiSub(3)) * YukaJuryo, "0.00")
                Else
                    W = Format((TyokuYukaMenseki(3)) * YukaJuryo, "0.00")
                End If
            Else
                W = Format(SumYukaMensekiSub(3) * YukaJuryo, "0.00")
            End If
        End If
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 74 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        ' Both branches point at storey 3: MMkai + 1 for storey 2 and MMkai + 2 for storey 1.
        If MMkai = 2 Then
            W = Format(SumNXSub(MMkai + 1), "0.000")
        Else
            W = Format(SumNXSub(MMkai + 2), "0.000")
        End If

        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 90 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        If MMkai = 2 Then
            W = " X " & Format(YukaJuryo, "0.00") & " ="
        Else
            W = " X " & Format(YukaJuryo, "0.00") & " ="
        End If
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 90
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        If MMkai = 2 Then
            W = Format(SumNXSub(MMkai + 1) * YukaJuryo, "0.000")
        Else
            W = Format(SumNXSub(MMkai + 2) * YukaJuryo, "0.000")
        End If
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 121 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        If MMkai = 2 Then
            W = Format(SumNYSub(MMkai + 1), "0.000")
        Else
            W = Format(SumNYSub(MMkai + 2), "0.000")
        End If
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 141 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        If MMkai = 2 Then
            W = " X " & Format(YukaJuryo, "0.00") & " ="
        Else
            W = " X " & Format(YukaJuryo, "0.00") & " ="
        End If
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 141
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        If MMkai = 2 Then
            W = Format(SumNYSub(MMkai + 1) * YukaJuryo, "0.000")
        Else
            W = Format(SumNYSub(MMkai + 2) * YukaJuryo, "0.000")
        End If
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 172 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

Skip2070:
        InjiTop = InjiTop + 3
        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        ' The total line pairs a caption with a value in each column: ∑Ｗ ends at 56 with its value
        ' at 74, ∑Ｗ･x ends at 101 with its value at 121, and ∑Ｗ･y ends at 152 with its value at
        ' 172.
        W = "重み補正合計"
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 1
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        W = "∑Ｗ"
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 56 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        ' ΣW is this storey's roof weight plus the floor weight of every storey above it. For
        ' example, with Kaidate 1 outside deduction mode, (50 - 0) × 1.3 + 40 × 2.0 = 65 + 80 =
        ' 145.00. Each branch must use the same area terms as the rows printed above it, or the
        ' total will not match them.
        If YukamensekiKoryoChk = True And TairyokuKeisan > 1 Then
            If Kaidate = 1 Then
                ' With Kaidate 1 only storeys 1 and 2 are combined. Either JusinKento flag makes
                ' the storey-2 term use its Sub area.
                If JusinKento(2) Or JusinKento(3) Then
                    W = Format(SumYukaMensekiSub(2) * YukaJuryo + (SumYukaMenseki(1) + SumKoryoHoseiMenseki(1) - KoyauraSakujoMenseki(1)) * YaneJuryo, "0.00")
                Else
                    If TyokuYukaMensekiChk = True Then
                        W = Format((TyokuYukaMenseki(2) - TyokuKoryoMenseki(2)) * YukaJuryo + ((TyokuYukaMenseki(1) + TyokuKoryoHoseiMenseki(1) - TyokuKoyaMenseki(1)) * YaneJuryo), "0.00")
                    Else
                        W = Format((SumYukaMensekiSub(2) * YukaJuryo) + (SumYukaMenseki(1) + SumKoryoHoseiMenseki(1) - KoyauraSakujoMenseki(1)) * YaneJuryo, "0.00")
                    End If
                End If
            ElseIf Kaidate = 2 Then
                ' These combined terms expect MMkai 1 or 2. For any other storey, W keeps the
                ' previous text.
                If JusinKento(2) Or JusinKento(3) Then
                    If MMkai = 1 Then
                        ' Under Kaidate 2 with either JusinKento flag, the roof term uses the
                        ' direct-entry arrays and the floor terms use the Sub areas.
                        W = Format((TyokuYukaMenseki(1) + TyokuKoryoHoseiMenseki(1) - TyokuKoyaMenseki(1)) * YaneJuryo + (SumYukaMensekiSub(2) * YukaJuryo) + (SumYukaMensekiSub(3) * YukaJuryo), "0.00")
                    End If
                    If MMkai = 2 Then
                        W = Format((TyokuYukaMenseki(2) + TyokuKoryoHoseiMenseki(2) - TyokuKoyaMenseki(2)) * YaneJuryo + (SumYukaMensekiSub(3) * YukaJuryo), "0.00")
                    End If
                Else
                    If TyokuYukaMensekiChk = True Then
                        If MMkai = 1 Then
                            W = Format(((TyokuYukaMenseki(1) + TyokuKoryoHoseiMenseki(1) - TyokuKoyaMenseki(1)) * YaneJuryo + ((TyokuYukaMenseki(2) + TyokuKoryoHoseiMenseki(2) - TyokuKoryoMenseki(2)) * YukaJuryo) + ((TyokuYukaMenseki(3) - TyokuKoryoMenseki(3)) * YukaJuryo)), "0.00")
                        End If
                        If MMkai = 2 Then
                            W = Format(((TyokuYukaMenseki(2) + TyokuKoryoHoseiMenseki(2) - TyokuKoyaMenseki(2)) * YaneJuryo + ((TyokuYukaMenseki(3) + TyokuKoryoHoseiMenseki(3) - TyokuKoryoMenseki(3)) * YukaJuryo)), "0.00")
                        End If
                    Else
                        If MMkai = 1 Then
                            ' Storey 1 adds its roof to the floors of storeys 2 and 3. For
                            ' example, 50 × 1.3 + 38 × 2.0 + 30 × 2.0 = 65 + 76 + 60 = 201.00.
                            W = Format((SumYukaMenseki(1) + SumKoryoHoseiMenseki(1) - KoyauraSakujoMenseki(1)) * YaneJuryo + ((SumYukaMenseki(2) + SumKoryoHoseiMenseki(2) - SumKoryoMenseki(2)) * YukaJuryo) + ((SumYukaMenseki(3) - SumKoryoMenseki(3)) * YukaJuryo), "0.00")
                        End If
                        If MMkai = 2 Then
                            W = Format((SumYukaMenseki(2) + SumKoryoHoseiMenseki(2) - KoyauraSakujoMenseki(2)) * YaneJuryo + ((SumYukaMenseki(3) + SumKoryoHoseiMenseki(3) - SumKoryoMenseki(3) - KoyauraSakujoMenseki(3)) * YukaJuryo), "0.00")
                        End If
                    End If
                End If
            End If
        Else
            ' Outside deduction mode the roof term drops the correction area and only takes off
            ' the attic deduction.
            If Kaidate = 1 Then
                If JusinKento(2) Or JusinKento(3) Then
                    W = Format(SumYukaMensekiSub(2) * YukaJuryo + (SumYukaMenseki(1) - KoyauraSakujoMenseki(1)) * YaneJuryo, "0.00")
                Else
                    If TyokuYukaMensekiChk = True Then
                        W = Format((TyokuYukaMenseki(2) * YukaJuryo) + (TyokuYukaMenseki(1) - TyokuKoyaMenseki(1)) * YaneJuryo, "0.00")
                    Else
                        W = Format((SumYukaMensekiSub(2) * YukaJuryo) + (SumYukaMenseki(1) - KoyauraSakujoMenseki(1)) * YaneJuryo, "0.00")
                    End If
                End If
            ElseIf Kaidate = 2 Then
                If JusinKento(2) Or JusinKento(3) Then
                    If MMkai = 1 Then
                        W = Format(((SumYukaMenseki(1) - KoyauraSakujoMenseki(1)) * YaneJuryo) + (SumYukaMensekiSub(2) * YukaJuryo) + (SumYukaMensekiSub(3) * YukaJuryo), "0.00")
                    End If
                    If MMkai = 2 Then
                        ' Storey 2 adds SumYukaMensekiDSub(2) to its roof area, and takes the
                        ' storey-3 attic deduction off the storey-3 Sub area.
                        W = Format(((SumYukaMenseki(2) + SumYukaMensekiDSub(2) - KoyauraSakujoMenseki(2)) * YaneJuryo) + ((SumYukaMensekiSub(3) - KoyauraSakujoMenseki(3)) * YukaJuryo), "0.00")
                    End If
                Else
                    If TyokuYukaMensekiChk = True Then
                        If MMkai = 1 Then
                            W = Format((TyokuYukaMenseki(1) - TyokuKoyaMenseki(1)) * YaneJuryo + TyokuYukaMenseki(2) * YukaJuryo + TyokuYukaMenseki(3) * YukaJuryo, "0.00")
                        End If
                        If MMkai = 2 Then
                            W = Format((TyokuYukaMenseki(2) + TyokuKoryoMenseki(2) - TyokuKoyaMenseki(2)) * YaneJuryo + (TyokuYukaMenseki(3) - TyokuKoyaMenseki(3)) * YukaJuryo, "0.00")
                        End If
                    Else
                        If MMkai = 1 Then
                            W = Format(((SumYukaMenseki(1) - KoyauraSakujoMenseki(1)) * YaneJuryo) + (SumYukaMensekiSub(2) * YukaJuryo) + (SumYukaMensekiSub(3) * YukaJuryo), "0.00")
                        End If
                        If MMkai = 2 Then
                            W = Format(((SumYukaMenseki(2) + SumYukaMensekiDSub(2) - KoyauraSakujoMenseki(2)) * YaneJuryo) + ((SumYukaMensekiSub(3) - KoyauraSakujoMenseki(3)) * YukaJuryo), "0.00")
                        End If
                    End If
                End If
            End If
        End If
        ' The padded total ends at 74, under the row results above it.
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 74 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        W = "∑Ｗ･x"
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 101 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        ' ΣW·x is this storey's SumNX × YaneJuryo plus the upper storeys' SumNXSub × YukaJuryo.
        ' For example, 120 × 1.3 + 90 × 2.0 = 156 + 180 = 336.000.
        If Kaidate = 1 Then
            W = Format((SumNX(MMkai) * YaneJuryo) + (SumNXSub(MMkai + 1) * YukaJuryo), "0.000")
        ElseIf Kaidate = 2 Then
            ' For Kaidate 2 the storey-3 moments are added as well. Outside deduction mode, storey
            ' 2 also adds SumNXDSub(2) before weighting, as its roof row does.
            If YukamensekiKoryoChk = True And TairyokuKeisan > 1 Then
                If MMkai = 1 Then
                    W = Format((SumNX(1) * YaneJuryo) + (SumNXSub(2) * YukaJuryo) + (SumNXSub(3) * YukaJuryo), "0.000")
                End If
                If MMkai = 2 Then
                    W = Format((SumNX(2) * YaneJuryo) + (SumNXSub(3) * YukaJuryo), "0.000")
                End If
            Else
                If MMkai = 1 Then
                    W = Format(((SumNX(1) * YaneJuryo) + (SumNXSub(2) * YukaJuryo) + (SumNXSub(3) * YukaJuryo)), "0.000")
                End If
                If MMkai = 2 Then
                    W = Format(((SumNX(2) + SumNXDSub(2)) * YaneJuryo) + (SumNXSub(3) * YukaJuryo), "0.000")
                End If
            End If
        End If
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 121 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        W = "∑Ｗ･y"
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 152 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

        ' ΣW·y is built like ΣW·x, using the Y sums.
        If Kaidate = 1 Then
            W = Format((SumNY(MMkai) * YaneJuryo) + (SumNYSub(MMkai + 1) * YukaJuryo), "0.000")
        ElseIf Kaidate = 2 Then
            If YukamensekiKoryoChk = True And TairyokuKeisan > 1 Then
                If MMkai = 1 Then
                    W = Format((SumNY(1) * YaneJuryo) + (SumNYSub(2) * YukaJuryo) + (SumNYSub(3) * YukaJuryo), "0.000")
                End If
                If MMkai = 2 Then
                    W = Format((SumNY(2) * YaneJuryo) + (SumNYSub(3) * YukaJuryo), "0.000")
                End If
            Else
                If MMkai = 1 Then
                    W = Format((SumNY(1) * YaneJuryo) + (SumNYSub(2) * YukaJuryo) + (SumNYSub(3) * YukaJuryo), "0.000")
                End If
                If MMkai = 2 Then
                    ' As with X, storey 2 outside deduction mode adds SumNYDSub(2) to its own
                    ' moment before weighting.
                    W = Format(((SumNY(2) + SumNYDSub(2)) * YaneJuryo) + (SumNYSub(3) * YukaJuryo), "0.000")
                End If
            End If
        End If
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, strFont, 5000, sf)
        X = PLeft + 172 - strSize.Width
        Y = InjiTop - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Black, X, Y)

' Every skip lands here: Kaidate 0, storeys that print no weight rows, and TairyokuKeisan 3. The
' frame is therefore closed the same way on every path that does not end in an error.
Skip2073:

        ' The frame is closed at the final InjiTop. The caller continues from this position.
        InjiTop = InjiTop + 3

        ' The pen goes back to 0.3 so the bottom rule and both side borders match the top rule.
        p1.Width = 0.3

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The side borders run from InjiWW1, saved under the top rule, down to the bottom rule.
        g.DrawLine(p1, PLeft, InjiWW1, PLeft, InjiTop)
        ' The right border mirrors the left one at PLeft + 180.
        g.DrawLine(p1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' The ★ footnote is printed only when this storey has an attic deduction. It is
        ' right-aligned just below the frame and does not advance InjiTop.
        If KoyauraSakujoMenseki(MMkai) > 0 Then
            FontPoint = 7
            ' The footnote uses 7 pt. The font object is still released by the single Dispose that
            ' follows.
            strFont = NextInsatuFont(strFont, FontPoint)
            W = "★上の階の小屋裏等物置を示す。"
            strSize = g.MeasureString(W, strFont, 5000, sf)
            X = PLeft + 180 - strSize.Width
            Y = InjiTop + 2 - strSize.Height / 2

            g.DrawString(W, strFont, Brushes.Black, X, Y)
        End If
        ' Only the last font from NextInsatuFont is still alive, because each call disposed the
        ' one before. A single Dispose therefore frees it.
        strFont.Dispose()
        p1.Dispose()
        Brush1.Dispose()
        sf.Dispose()
        ' Exit Sub keeps the normal path from running on into the error drawing below.
        Exit Sub

' This is the error path. A large silver "Print Error" is drawn at a fixed position that does not
' depend on PLeft or InjiTop. The frame is not closed and InjiTop is left where the error
' occurred.
Label1:
        FontPoint = 72
        If strFont IsNot Nothing Then strFont.Dispose()
        ' The error text uses its own 72 pt bold font face, created directly rather than through
        ' NextInsatuFont or InsatuFont.
        strFont = New Font("ＭＳ ゴシック", FontPoint, System.Drawing.FontStyle.Bold)
        W = "Print Error"
        strSize = g.MeasureString(W, strFont, 5000, sf)
        ' The text is centred on x = 105 and placed 140 units below PTop, whatever the position of
        ' the table.
        X = 105 - strSize.Width / 2
        Y = PTop + 140 - strSize.Height / 2

        g.DrawString(W, strFont, Brushes.Silver, X, Y)
        ' The same four disposals as the normal path run here, so both exits release the pen, the
        ' brush, the format and the last font.
        strFont.Dispose()
        p1.Dispose()
        Brush1.Dispose()
        sf.Dispose()

        Exit Sub

    End Sub

    ''' <summary>
    ''' Disposes oldFont when it is not Nothing, then returns a new font at the requested size.
    ''' Callers must assign the result back to the variable they passed, as in strFont =
    ''' NextInsatuFont(strFont, 9). Passing a font that is still needed elsewhere would dispose it.
    ''' </summary>
    Private Function NextInsatuFont(ByVal oldFont As Font, ByVal size As Single) As Font
        If oldFont IsNot Nothing Then oldFont.Dispose()
        ' The new font is in regular style, uses InsatuFont, and takes the size in the Font
        ' constructor's default unit, points.
        Return New Font(InsatuFont, size, System.Drawing.FontStyle.Regular)
    End Function

End Class
