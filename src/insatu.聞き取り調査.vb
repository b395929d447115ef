' Draws one printed page: the hearing-survey checklist and then the ground and terrain section,
' onto the Graphics passed in. Before drawing, a usage check sets PTypeChk from a work file, the
' running process list or stored settings, and closes the form when the result is 1. Layout works
' by moving a running vertical cursor, InjiTop, down the page: each row adds 2.5 to reach its
' centre line, draws centred text, then adds 2.5 and draws the row's bottom rule. InjiWW1 and
' InjiWW2 hold the top of a block so that its vertical lines can be drawn once the block's height
' is known. Between groups of rows, repeated gates end the drawing early unless PTypeChk,
' TaiShindan, Siyoban5 and one PrintkakuninChk field allow more. Any runtime error jumps to L2,
' which prints a large "Print Error" mark.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub 聞き取り調査(ByVal g As System.Drawing.Graphics)


        ' Shared by every line drawn on the page; its Width is switched between 0.3 for outer and
        ' section rules and 0.1 for inner cell rules as the layout goes.
        Dim penTaiRM1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim VPR As String
        Dim DatePR As Date
        ' Only indices 1 to 4 are used, as x, y, width and height of a filled rectangle.
        Dim PrintV() As Single    ' 座標２
        Dim Fnt As System.Drawing.Font '追加
        Dim FontSize As Single
        ' Despite its colour here, it is set to light grey before each of its two uses, at the two
        ' header fills.
        Dim BlackBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))


        ' 9 is the body text size; the title code switches to 12 or 16 and always returns to 9
        ' before body rows are drawn.
        FontSize = 9
        Fnt = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)

        Dim InjiX As Single
        Dim InjiY As Single

        Dim sf As New StringFormat()
        Dim sz As SizeF

        ' ReDim gives indices 0 to 4, so PrintV(4) is valid; index 0 is left unused.
        ReDim PrintV(4)


        ' From here on, any runtime error, such as a failed date conversion, bad Base64 text or a
        ' drawing failure, jumps to L2 instead of being raised to the caller.
        On Error GoTo L2

        ' The usage check runs only when PTypeChk is not already 1; a value of 1 skips the whole
        ' block and goes straight to drawing.
        If PTypeChk <> 1 Then
            Dim tmp As String
            Dim myProcess1, myProcess2 As System.Diagnostics.Process
            Dim byteArry As Byte()
            Dim RegistKey As Microsoft.Win32.RegistryKey

            ' Dir returns an empty string when the file is absent, so this branch is taken when
            ' either helper executable sits in the startup folder; otherwise the Else branch reads
            ' stored settings.
            If (Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "") Or (Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "") Then       'そもそも２を有していないものは利用者制限を行わない
                ' With no work file, control falls to the Else at the end of this block and
                ' PTypeChk becomes 1.
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    ' The work file is read as three lines in fixed order: a product label, a USB
                    ' identifier stored in the shared USBID, and a date.
                    VPR = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ' LineInput returns a string, and the assignment converts it to Date; text
                    ' that is not a date raises an error, which sends control to L2.
                    DatePR = LineInput(fileNO)
                    FileClose(fileNO)
                    ' The first line picks which helper process is looked for; any label other
                    ' than the two compared here gives PTypeChk = 1.
                    If VPR = "一般耐震診断" Then

                        ' Walks the running processes looking for one with this exact name; the
                        ' first match decides PTypeChk and jumps past the fallback below.
                        For Each myProcess1 In System.Diagnostics.Process.GetProcesses
                            If myProcess1.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff with "d" counts day boundaries crossed, so the absolute
                                ' value is below 1 only when Datechk and the file date fall on the
                                ' same calendar day; a date one day apart in either direction
                                ' gives 1 and fails.
                                If Math.Abs(DateDiff("d", Datechk, DatePR)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1

                                End If
                                ' Jumping to exit1_1 is what keeps the fallback assignment below
                                ' from overwriting the value just set.
                                GoTo exit1_1
                            End If
                        Next
                        ' Reached only when no process with the wanted name was found.
                        PTypeChk = 1
exit1_1:
                    ElseIf VPR = "精密耐震診断" Then

                        ' Same scheme as the loop above, but for the other label and helper name,
                        ' and it sets a different accepted value.
                        For Each myProcess2 In System.Diagnostics.Process.GetProcesses
                            If myProcess2.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, DatePR)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1

                                End If
                                GoTo exit1_2
                            End If
                        Next
                        PTypeChk = 1
exit1_2:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' PASSWORD1 is read with GetSetting from the section and key named by the RG*REED
                ' values; an empty result closes the form.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                ' The stored text is Base64 that decodes to UTF-8 bytes; text that is not valid
                ' Base64 makes FromBase64String throw, sending control to L2.
                byteArry = Convert.FromBase64String((PASSWORD1))
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(byteArry)
                ' The second value is optional: it is decoded only when non-empty, and otherwise
                ' stays an empty string.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    byteArry = Convert.FromBase64String((PASSWORD3))
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(byteArry)
                End If

                ' Time_PASSWORD(0) is built by joining one Mid slice from each of four settings,
                ' taken in order Ktsc01 to Ktsc04.
                Time_PASSWORD(0) = ""
                tmp = GetSetting("MineLix", "Settei", "Ktsc01", "")      'iniファイルに該当する名前がなかったらから("")を代入
                ' Only a setting of exactly four characters adds to the value; a missing key
                ' returns "" and is skipped. Mid uses TegWbb as both start and length.
                If Len(tmp) = 4 Then
                    Time_PASSWORD(0) = Mid(tmp, TegWbb, TegWbb)
                End If
                tmp = GetSetting("MineLix", "Settei", "Ktsc02", "")      'iniファイルに該当する名前がなかったらから("")を代入
                If Len(tmp) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(tmp, TegWbb, TegWbb)
                End If
                tmp = GetSetting("MineLix", "Settei", "Ktsc03", "")      'iniファイルに該当する名前がなかったらから("")を代入
                If Len(tmp) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(tmp, TegWbb, TegWbb)
                End If
                tmp = GetSetting("MineLix", "Settei", "Ktsc04", "")      'iniファイルに該当する名前がなかったらから("")を代入
                If Len(tmp) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(tmp, TegWbb, TegWbb)
                End If


                ' Time_PASSWORD(3) is built the same way as Time_PASSWORD(0), from four values
                ' under the current-user registry subkey named by abkTaPw.
                Time_PASSWORD(3) = ""

                RegistKey = Microsoft.Win32.Registry.CurrentUser

                ' OpenSubKey with only a name opens the key read-only and returns Nothing when the
                ' subkey does not exist, which the test below handles by leaving Time_PASSWORD(3)
                ' empty.
                RegistKey = RegistKey.OpenSubKey(abkTaPw)

                If RegistKey Is Nothing Then
                Else

                    ' GetValue returns Nothing for a missing value; Len then gives 0, so the piece
                    ' is skipped.
                    tmp = RegistKey.GetValue("ProNo01")
                    If Len(tmp) = 4 Then
                        Time_PASSWORD(3) = Mid(tmp, TegWbb, TegWbb)
                    End If
                    tmp = RegistKey.GetValue("ProNo02")
                    If Len(tmp) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(tmp, TegWbb, TegWbb)
                    End If
                    tmp = RegistKey.GetValue("ProNo03")
                    If Len(tmp) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(tmp, TegWbb, TegWbb)
                    End If
                    tmp = RegistKey.GetValue("ProNo04")
                    If Len(tmp) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(tmp, TegWbb, TegWbb)
                    End If
                End If
                ' PTypeChk is preset to 1 so that it stays 1 on this path unless PasswordCHK10
                ' changes it, and PasswordCHK10 is called only when PASSWORD1 decoded to a
                ' non-empty string.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK10()
                End If

            End If
            ' Both paths of the check meet here, and a result of 1 on either path closes the form.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        ' HokokusyoBango = 2 selects a ruled title bar with municipality and reception-number
        ' cells; any other value gives a grey filled bar with a larger centred title.
        If HokokusyoBango = 2 Then
            penTaiRM1.Width = 0.3
            ' InjiWW1 marks the top of the title bar so that the side rules can be drawn after its
            ' bottom edge is known.
            InjiTop = PTop
            InjiWW1 = InjiTop
            g.DrawLine(penTaiRM1, PLeft, InjiTop, PLeft + 180, InjiTop)

            FontSize = 12
            Fnt.Dispose()
            Fnt = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)
            W = "□　聞き取り調査チェックリスト　□"
            ' The 5000 layout width is wide enough for one line of text, so sz gives the
            ' single-line size used for centring.
            sz = g.MeasureString(W, Fnt, 5000, sf)
            InjiX = PLeft + 5
            ' The title bar is 10 units tall, so InjiTop + 5 is its middle; subtracting half the
            ' text height centres the text vertically. For example, with InjiTop = 20 and a height
            ' of 6, InjiY is 22 and the text spans 22 to 28, centred on 25.
            InjiY = InjiTop + 5 - (sz.Height / 2)
            g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

            FontSize = 9
            Fnt.Dispose()
            Fnt = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)
            W = "市町村名"
            sz = g.MeasureString(W, Fnt, 5000, sf)

            ' 116.5 is the midpoint of the cell bounded by the dividers at 110 and 123 drawn
            ' below, so the label is centred in that cell; a label 10 wide starts at PLeft +
            ' 111.5.
            InjiX = PLeft + 116.5 - (sz.Width / 2)
            InjiY = InjiTop + 5 - (sz.Height / 2)
            g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

            ' Entry 454 is the municipality value, drawn left-aligned inside the cell from 123 to
            ' 145.
            W = EhimeSyosiki(454)
            sz = g.MeasureString(W, Fnt, 5000, sf)

            InjiX = PLeft + 125
            InjiY = InjiTop + 5 - (sz.Height / 2)
            g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

            W = "受付番号"
            sz = g.MeasureString(W, Fnt, 5000, sf)

            ' 151.5 is the midpoint of the dividers at 145 and 158, centring this label in its
            ' cell.
            InjiX = PLeft + 151.5 - (sz.Width / 2)
            InjiY = InjiTop + 5 - (sz.Height / 2)
            g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

            ' Entry 455 is the reception-number value, drawn in the last cell, from 158 to 180.
            W = EhimeSyosiki(455)
            sz = g.MeasureString(W, Fnt, 5000, sf)

            InjiX = PLeft + 160
            InjiY = InjiTop + 5 - (sz.Height / 2)
            g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

            InjiTop = InjiTop + 10

            g.DrawLine(penTaiRM1, PLeft, InjiTop, PLeft + 180, InjiTop)

            '２つ目四角

            penTaiRM1.Width = 0.1

            ' The dividers are drawn after InjiTop has moved down 10, so InjiTop - 10 reaches back
            ' to the top of the bar.
            g.DrawLine(penTaiRM1, PLeft + 110, InjiTop - 10, PLeft + 110, InjiTop)
            g.DrawLine(penTaiRM1, PLeft + 123, InjiTop - 10, PLeft + 123, InjiTop)
            g.DrawLine(penTaiRM1, PLeft + 145, InjiTop - 10, PLeft + 145, InjiTop)
            g.DrawLine(penTaiRM1, PLeft + 158, InjiTop - 10, PLeft + 158, InjiTop)
            g.DrawLine(penTaiRM1, PLeft + 180, InjiTop - 10, PLeft + 180, InjiTop)
        Else
            penTaiRM1.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop

            ' The fill is drawn before the top rule and the title text, so it stays behind both.
            BlackBrush.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
            PrintV(1) = PLeft
            PrintV(2) = InjiTop
            PrintV(3) = 180
            PrintV(4) = 10
            g.FillRectangle(BlackBrush, PrintV(1), PrintV(2), PrintV(3), PrintV(4))

            g.DrawLine(penTaiRM1, PLeft, InjiTop, PLeft + 180, InjiTop)

            FontSize = 16
            Fnt.Dispose()
            Fnt = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)
            W = "聞き取り調査チェックリスト"
            sz = g.MeasureString(W, Fnt, 5000, sf)
            ' Centres the title across the 180-unit width: a title 60 wide gives InjiX = PLeft +
            ' 60, leaving 60 units on each side.
            InjiX = PLeft + ((180 - sz.Width) / 2)
            InjiY = InjiTop + 5 - (sz.Height / 2)
            g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

            InjiTop = InjiTop + 10
            g.DrawLine(penTaiRM1, PLeft, InjiTop, PLeft + 180, InjiTop)

            '２つ目四角
            g.DrawLine(penTaiRM1, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(penTaiRM1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        End If


        ' Whichever title style was used, the body font goes back to 9 point and the pen to the
        ' heavy width before the checklist starts.
        FontSize = 9
        Fnt.Dispose()
        Fnt = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)
        penTaiRM1.Width = 0.3

        ' Leaves a 4-unit gap under the title; InjiWW1 now marks the top of the checklist block,
        ' and the side rules at the end of the block hang from it.
        InjiTop = InjiTop + 4  'D4
        InjiWW1 = InjiTop

        g.DrawLine(penTaiRM1, PLeft, InjiTop, PLeft + 180, InjiTop)

        '筋かい有無

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If (Siyoban5 = "") Or (PrintkakuninChk9 <> 42) Then Exit Sub
        End If
        ' The first row's centre line is 2.5 below the block's top rule; every row is 5 units
        ' tall.
        InjiTop = InjiTop + 2.5


        W = "筋かい有無"

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 2

        InjiY = InjiTop - (sz.Height / 2)

        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        ' Choice rows are stored as strings, so a filled circle appears only for the exact text
        ' "True"; any other value, including an empty string, prints a hollow circle.
        If EhimeSyosiki(370) = "True" Then
            W = "● 1"
        Else
            W = "○ 1"
        End If
        sz = g.MeasureString(W, Fnt, 5000, sf)
        ' 30 is the midpoint of the number column bounded by the vertical rules at 25 and 35, so
        ' the mark is centred there; the labels start at 36, just right of the rule at 35.
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)


        W = "筋かいは入っていた"
        InjiX = PLeft + 36
        ' sz still holds the size of the mark just measured; the same font gives the same height,
        ' so the label lines up vertically with its mark.
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)


        W = "土塗り壁の"
        InjiX = PLeft + 92
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "有無"
        InjiX = PLeft + 92
        ' The second word of the two-line label sits 3.5 lower, in the next row's space.
        InjiY = InjiTop + 3.5 - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        If EhimeSyosiki(373) = "True" Then
            W = "● 1"
        Else
            W = "○ 1"
        End If
        sz = g.MeasureString(W, Fnt, 5000, sf)
        ' 120 is the midpoint of the rules at 115 and 125 that bound the right-hand number column.
        InjiX = PLeft + 120 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "土塗り壁有り"
        InjiX = PLeft + 126
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)
        penTaiRM1.Width = 0.1
        InjiTop = InjiTop + 2.5
        ' Row rules are split so that they skip the title columns: the left choice group runs from
        ' 25 to 90, and the right from 115 to 180.
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 90, InjiTop)
        g.DrawLine(penTaiRM1, PLeft + 115, InjiTop, PLeft + 180, InjiTop)

        ' Same gate as before, here keyed on PrintkakuninChk6; failing it leaves only the first
        ' row of the brace and wall choices on the page.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If (Siyoban5 = "") Or (PrintkakuninChk6 <> 63) Then Exit Sub
        End If
        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(371) = "True" Then
            W = "● 2"
        Else
            W = "○ 2"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "筋かいは入っていない"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        If EhimeSyosiki(374) = "True" Then
            W = "● 2"
        Else
            W = "○ 2"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 120 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "土塗り壁無し"
        InjiX = PLeft + 126
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)
        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 90, InjiTop)
        g.DrawLine(penTaiRM1, PLeft + 115, InjiTop, PLeft + 180, InjiTop)

        ' Each choice row repeats the same steps: move to the centre line, choose the mark from
        ' the flag, centre it at column 30 (or 120), draw the label, move to the bottom edge and
        ' draw the row rule.
        InjiTop = InjiTop + 2.5
        If EhimeSyosiki(372) = "True" Then
            W = "● 3"
        Else
            W = "○ 3"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "筋かいは不明"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        If EhimeSyosiki(375) = "True" Then
            W = "● 3"
        Else
            W = "○ 3"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 120 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "土塗り壁は不明"
        InjiX = PLeft + 126
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)
        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 90, InjiTop)
        g.DrawLine(penTaiRM1, PLeft + 115, InjiTop, PLeft + 180, InjiTop)


        ' Drawn after the three rows so that the rule runs from the block top InjiWW1 to the
        ' current bottom; the same holds for the rule at 125.
        g.DrawLine(penTaiRM1, PLeft + 35, InjiWW1, PLeft + 35, InjiTop)         '縦線
        g.DrawLine(penTaiRM1, PLeft + 125, InjiWW1, PLeft + 125, InjiTop)       '縦線

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If (Siyoban5 = "") Or (PrintkakuninChk8 <> 19) Then Exit Sub
        End If

        InjiTop = InjiTop + 2.5

        ' This row has no mark; the size label and value are placed in cells split by short
        ' vertical rules at 50 and 135.
        W = "筋かいのサイズ"
        InjiX = PLeft + 26

        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)
        ' Entries 50 and 51 are joined into a single size text with cm units; empty entries leave
        ' just the unit text.
        W = EhimeSyosiki(50) & " cm × " & EhimeSyosiki(51) & " cm"
        InjiX = PLeft + 52

        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "壁の厚さ"
        InjiX = PLeft + 116

        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = EhimeSyosiki(52) & " cm"
        InjiX = PLeft + 137

        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        ' InjiWW2 records the top of the foundation block, which the vertical rules at 548 and
        ' 1038 start from.
        InjiWW2 = InjiTop
        g.DrawLine(penTaiRM1, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' InjiTop - 5 reaches back one row height, so these short rules split only the size row.
        g.DrawLine(penTaiRM1, PLeft + 50, InjiTop - 5, PLeft + 50, InjiTop)
        g.DrawLine(penTaiRM1, PLeft + 135, InjiTop - 5, PLeft + 135, InjiTop)

        ' These rules at 90 and 115 close the empty gap column between the two groups, from the
        ' block top down through the size row.
        g.DrawLine(penTaiRM1, PLeft + 90, InjiWW1, PLeft + 90, InjiTop)         '縦線
        g.DrawLine(penTaiRM1, PLeft + 115, InjiWW1, PLeft + 115, InjiTop)       '縦線
        InjiTop = InjiTop + 2.5

        W = "基礎形式"
        InjiX = PLeft + 2

        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        If EhimeSyosiki(376) = "True" Then
            W = "● 1"
        Else
            W = "○ 1"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "基礎は鉄筋コンクリート布基礎"
        InjiX = PLeft + 36

        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "鉄筋の有無が不明な場合は"
        InjiX = PLeft + 116

        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "無筋コンクリート布基礎"
        InjiX = PLeft + 116
        InjiY = InjiTop + 3.5 - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "として扱う"
        InjiX = PLeft + 116
        InjiY = InjiTop + 7 - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        ' Foundation row rules stop at 115, so they do not cross the note.
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 115, InjiTop)

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If (Siyoban5 = "") Or (PrintkakuninChk7 <> 57) Then Exit Sub
        End If

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(377) = "True" Then
            W = "● 2"
        Else
            W = "○ 2"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "基礎は無筋コンクリート布基礎"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 115, InjiTop)

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(378) = "True" Then
            W = "● 3"
        Else
            W = "○ 3"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "基礎は玉石、石積み、ブロック積み"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 115, InjiTop)


        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(379) = "True" Then
            W = "● 4"
        Else
            W = "○ 4"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "基礎形式は不明"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Joins the note area to the rows from the foundation block top down to here.
        g.DrawLine(penTaiRM1, PLeft + 115, InjiWW2, PLeft + 115, InjiTop)       '縦線

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If (Siyoban5 = "") Or (PrintkakuninChk1 <> 98) Then Exit Sub
        End If

        InjiTop = InjiTop + 2.5

        ' From here, row rules run the full width from 25 to 180, since these groups have no
        ' right-hand column.
        W = "白蟻"
        InjiX = PLeft + 2

        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        If EhimeSyosiki(380) = "True" Then
            W = "● 1"
        Else
            W = "○ 1"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "白蟻被害は無い"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(381) = "True" Then
            W = "● 2"
        Else
            W = "○ 2"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "白蟻被害を受けたが、駆除し、被害部分の補強を行った"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(382) = "True" Then
            W = "● 3"
        Else
            W = "○ 3"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "白蟻被害を受けたが、駆除のみ行った"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(383) = "True" Then
            W = "● 4"
        Else
            W = "○ 4"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "白蟻被害を受けている"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 180, InjiTop)

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If (Siyoban5 = "") Or (PrintkakuninChk3 <> 47) Then Exit Sub
        End If

        InjiTop = InjiTop + 2.5
        If EhimeSyosiki(384) = "True" Then
            W = "● 5"
        Else
            W = "○ 5"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "白蟻については記憶がない"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        ' A full-width rule from PLeft ends each group, across the group title column as well.
        g.DrawLine(penTaiRM1, PLeft, InjiTop, PLeft + 180, InjiTop)

        '４－二－１
        InjiTop = InjiTop + 2.5

        W = "地盤の状況"
        InjiX = PLeft + 2

        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        If EhimeSyosiki(385) = "True" Then
            W = "● 1"
        Else
            W = "○ 1"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "大規模な造成工事（転圧・地盤改良）による埋立地及び盛土地"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(386) = "True" Then
            W = "● 2"
        Else
            W = "○ 2"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "丘陵地の盛土地"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(387) = "True" Then
            W = "● 3"
        Else
            W = "○ 3"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "海・川・池・沼・水田等の埋立地"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(388) = "True" Then
            W = "● 4"
        Else
            W = "○ 4"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "地盤の状況は不明である"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 2.5

        W = "地形の状況"
        InjiX = PLeft + 2

        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        If EhimeSyosiki(389) = "True" Then
            W = "● 1"
        Else
            W = "○ 1"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "過去に山崩れ・がけ崩れ等があった（隣地含む）"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 180, InjiTop)

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If (Siyoban5 = "") Or (PrintkakuninChk0 <> 64) Then Exit Sub
        End If

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(390) = "True" Then
            W = "● 2"
        Else
            W = "○ 2"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "地すべりがあった"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(391) = "True" Then
            W = "● 3"
        Else
            W = "○ 3"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "地盤が沈下した"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(392) = "True" Then
            W = "● 4"
        Else
            W = "○ 4"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "特に何も無い"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft, InjiTop, PLeft + 180, InjiTop)

        '４－三
        InjiTop = InjiTop + 2.5

        W = "その他事項"
        InjiX = PLeft + 2

        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        ' This group tests for "1" and draws squares, unlike the earlier groups, which test "True"
        ' and draw circles.
        If EhimeSyosiki(260) = "1" Then
            W = "■"
        Else
            W = "□"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "大型車通行時に揺れが大きい"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(261) = "1" Then
            W = "■"
        Else
            W = "□"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "床が傾いている場所がある"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 180, InjiTop)

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If (Siyoban5 = "") Or (PrintkakuninChk2 <> 35) Then Exit Sub
        End If

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(262) = "1" Then
            W = "■"
        Else
            W = "□"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "歩くと床が揺れる場所がある"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(263) = "1" Then
            W = "■"
        Else
            W = "□"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "建具の建て付けが悪くなっている場所がある"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(264) = "1" Then
            W = "■"
        Else
            W = "□"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "雨漏りしている場所がある"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 180, InjiTop)

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If (Siyoban5 = "") Or (PrintkakuninChk4 <> 88) Then Exit Sub
        End If

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(265) = "1" Then
            W = "■"
        Else
            W = "□"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "柱、梁で腐っている場所がある"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(266) = "1" Then
            W = "■"
        Else
            W = "□"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "その他気になる場所がある"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        ' The free-text note from entry 54 appears in parentheses after the label, and only when
        ' item 266 is set; a blank or whitespace-only note prints nothing.
        If EhimeSyosiki(266) = "1" Then
            If Trim(EhimeSyosiki(54)) = "" Then
                W = ""
            Else
                W = "(" & EhimeSyosiki(54) & ")"
            End If

            InjiX = PLeft + 78
            InjiY = InjiTop - (sz.Height / 2)
            g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)
        End If

        ' Heavy rule closing the checklist block; the side borders drawn next run from InjiWW1, so
        ' they cover every group drawn above.
        penTaiRM1.Width = 0.3
        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(penTaiRM1, PLeft, InjiWW1, PLeft, InjiTop)                   '縦線
        g.DrawLine(penTaiRM1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)       '縦線

        penTaiRM1.Width = 0.1
        ' The rule at 25 spans the whole block, while the one at 35 starts at InjiWW2, because the
        ' brace and wall block drew its own rule at 35 earlier.
        g.DrawLine(penTaiRM1, PLeft + 25, InjiWW1, PLeft + 25, InjiTop)
        g.DrawLine(penTaiRM1, PLeft + 35, InjiWW2, PLeft + 35, InjiTop)

        ' The last gate, on PrintkakuninChk5, decides whether the ground and terrain section is
        ' drawn at all.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If (Siyoban5 = "") Or (PrintkakuninChk5 <> 12) Then Exit Sub
        End If

        ' Same two title styles as the first section, chosen by HokokusyoBango and placed 6 units
        ' below the checklist.
        If HokokusyoBango = 2 Then
            penTaiRM1.Width = 0.3
            InjiTop = InjiTop + 6
            InjiWW1 = InjiTop
            g.DrawLine(penTaiRM1, PLeft, InjiTop, PLeft + 180, InjiTop)

            FontSize = 12
            Fnt.Dispose()
            Fnt = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)
            W = "□　地盤・地形状況の特定　□"
            sz = g.MeasureString(W, Fnt, 5000, sf)
            InjiX = PLeft + 5
            InjiY = InjiTop + 5 - (sz.Height / 2)
            g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

            FontSize = 9
            Fnt.Dispose()
            Fnt = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)
            W = "聞き取り調査、付近の地盤図を参考にして診断技術者が判断する"
            sz = g.MeasureString(W, Fnt, 5000, sf)

            ' Right-aligns the note to the right edge: a text 80 wide starts at PLeft + 100 and
            ' ends at PLeft + 180.
            InjiX = PLeft + 180 - sz.Width
            InjiY = InjiTop + 5 - (sz.Height / 2)
            g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

            InjiTop = InjiTop + 10
            g.DrawLine(penTaiRM1, PLeft, InjiTop, PLeft + 180, InjiTop)
        Else
            penTaiRM1.Width = 0.3
            InjiTop = InjiTop + 6
            InjiWW1 = InjiTop

            BlackBrush.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
            PrintV(1) = PLeft
            PrintV(2) = InjiTop
            PrintV(3) = 180
            PrintV(4) = 10
            g.FillRectangle(BlackBrush, PrintV(1), PrintV(2), PrintV(3), PrintV(4))

            g.DrawLine(penTaiRM1, PLeft, InjiTop, PLeft + 180, InjiTop)

            FontSize = 16
            Fnt.Dispose()
            Fnt = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)
            W = "地盤・地形状況の特定"
            sz = g.MeasureString(W, Fnt, 5000, sf)
            InjiX = PLeft + ((180 - sz.Width) / 2)
            InjiY = InjiTop + 5 - (sz.Height / 2)
            g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

            InjiTop = InjiTop + 10
            g.DrawLine(penTaiRM1, PLeft, InjiTop, PLeft + 180, InjiTop)

            '２つ目四角
            g.DrawLine(penTaiRM1, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(penTaiRM1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        End If

        FontSize = 9
        Fnt.Dispose()
        Fnt = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)
        penTaiRM1.Width = 0.3

        ' InjiWW1 is reset to the top of the ground and terrain block; it is the start point for
        ' every vertical rule drawn at the end.
        InjiTop = InjiTop + 4  'D4
        InjiWW1 = InjiTop

        g.DrawLine(penTaiRM1, PLeft, InjiTop, PLeft + 180, InjiTop)

        '５地盤
        'D5

        InjiTop = InjiTop + 2.5


        W = "地"

        sz = g.MeasureString(W, Fnt, 5000, sf)
        ' The one-character group titles are centred in the narrow column from 0 to 10 and stacked
        ' 4 units apart.
        InjiX = PLeft + 5 - (sz.Width / 2)

        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "盤"
        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 5 - (sz.Width / 2)
        InjiY = InjiTop + 4 - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)


        W = "良い"

        sz = g.MeasureString(W, Fnt, 5000, sf)
        ' Grade words are centred at 17.5, midway between the rules at 10 and 25 drawn at the end.
        InjiX = PLeft + 17.5 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)


        W = "普通"

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 17.5 - (sz.Width / 2)
        InjiY = InjiTop + 3 - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        ' Mark numbers do not follow the entry order: item 3 reads entry 422, item 4 reads 412,
        ' item 7 reads 423, item 8 reads 416 and item 9 reads 415, so any label change must keep
        ' its own entry index.
        If EhimeSyosiki(410) = "True" Then
            W = "● 1"
        Else
            W = "○ 1"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "洪積台地または同等以上の地盤"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        penTaiRM1.Width = 0.1
        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(411) = "True" Then
            W = "● 2"
        Else
            W = "○ 2"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "設計仕様書のある地盤改良（ﾗｯﾌﾟﾙ、表層改良、柱状改良）"

        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(422) = "True" Then
            W = "● 3"
        Else
            W = "○ 3"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "長期許容地耐力 50kN/㎡以上"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(412) = "True" Then
            W = "● 4"
        Else
            W = "○ 4"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "下記以外の地盤"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        ' This rule starts at 10, not 25, so it also closes the grade cell between the "普通" and
        ' "悪い" groups.
        g.DrawLine(penTaiRM1, PLeft + 10, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 2.5

        W = "悪い"

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 17.5 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        If EhimeSyosiki(413) = "True" Then
            W = "● 5"
        Else
            W = "○ 5"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "30mよりも浅い沖積層（軟弱層）"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(414) = "True" Then
            W = "● 6"
        Else
            W = "○ 6"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "埋立地及び盛土地で大規模な造成工事（転圧・地盤改良）によるもの"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        ' The second line of this label adds 3 to InjiTop, so the row is 8 units tall rather than
        ' 5, and the rule below sits under the second line.
        InjiTop = InjiTop + 3
        W = "（宅地造成等規制法・同施行令に適合するもの）"


        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(423) = "True" Then
            W = "● 7"
        Else
            W = "○ 7"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "長期許容地耐力 20kN/㎡以上、50kN/㎡未満"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        ' Starts at 10 to close the grade cell before the "非常に悪い" group.
        g.DrawLine(penTaiRM1, PLeft + 10, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 2.5

        W = "非常に"

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 17.5 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "悪い"

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 17.5 - (sz.Width / 2)
        InjiY = InjiTop + 3 - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        If EhimeSyosiki(416) = "True" Then
            W = "● 8"
        Else
            W = "○ 8"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "海・川・池・沼・水田等の埋立地および丘陵地の盛土地で"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        ' Like item 6, this two-line label makes its row 3 units taller.
        InjiTop = InjiTop + 3
        W = "小規模な造成工事によるもので軟弱な地盤"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(415) = "True" Then
            W = "● 9"
        Else
            W = "○ 9"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "30mより深い沖積層（軟弱層）"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        ' A full-width rule closes the ground group; the terrain group follows.
        g.DrawLine(penTaiRM1, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' D6

        InjiTop = InjiTop + 2.5

        W = "地"
        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 5 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "形"
        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 5 - (sz.Width / 2)
        InjiY = InjiTop + 4 - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "平坦"

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 17.5 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "普通"

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 17.5 - (sz.Width / 2)
        InjiY = InjiTop + 3 - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        If EhimeSyosiki(418) = "True" Then
            W = "● 1"
        Else
            W = "○ 1"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        ' The mark and label are shifted down 1.5 so that they sit midway between the two grade
        ' words at +0 and +3, and the row grows by 5.5 instead of 2.5 to fit them.
        InjiY = InjiTop + 1.5 - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "がけ地・急傾斜地以外の地盤"
        InjiX = PLeft + 36
        InjiY = InjiTop + 1.5 - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)
        penTaiRM1.Width = 0.1
        InjiTop = InjiTop + 5.5
        ' Starts at 10, closing the "平坦 普通" grade cell before the next grade group.
        g.DrawLine(penTaiRM1, PLeft + 10, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 2.5

        W = "がけ地"

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 17.5 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "急斜面"

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 17.5 - (sz.Width / 2)
        InjiY = InjiTop + 3 - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        If EhimeSyosiki(419) = "True" Then
            W = "● 2"
        Else
            W = "○ 2"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "コンクリート擁壁が施されている"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(420) = "True" Then
            W = "● 3"
        Else
            W = "○ 3"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "石積みが施されている"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)


        InjiTop = InjiTop + 2.5
        g.DrawLine(penTaiRM1, PLeft + 25, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 2.5

        If EhimeSyosiki(421) = "True" Then
            W = "● 4"
        Else
            W = "○ 4"
        End If

        sz = g.MeasureString(W, Fnt, 5000, sf)
        InjiX = PLeft + 30 - (sz.Width / 2)
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        W = "特別な対策を行っていない"
        InjiX = PLeft + 36
        InjiY = InjiTop - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Black, InjiX, InjiY)

        penTaiRM1.Width = 0.3
        InjiTop = InjiTop + 2.5
        ' Heavy bottom rule; the side borders and inner column rules that follow all hang from
        ' InjiWW1, so they span both the ground and terrain groups.
        g.DrawLine(penTaiRM1, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(penTaiRM1, PLeft, InjiWW1, PLeft, InjiTop)                   '縦線
        g.DrawLine(penTaiRM1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)       '縦線

        penTaiRM1.Width = 0.1
        g.DrawLine(penTaiRM1, PLeft + 10, InjiWW1, PLeft + 10, InjiTop)
        g.DrawLine(penTaiRM1, PLeft + 25, InjiWW1, PLeft + 25, InjiTop)
        g.DrawLine(penTaiRM1, PLeft + 35, InjiWW1, PLeft + 35, InjiTop)


        ' Drawing objects are disposed only on the path that reaches the end of the method.
        Fnt.Dispose()
        sf.Dispose()
        BlackBrush.Dispose()
        penTaiRM1.Dispose()
        ' Exit Sub keeps normal completion from running on into the error block.
        Exit Sub

' Error handler: the font is replaced with a 72-point bold one and the text is centred on x = 105
' and y = PTop + 140, independent of PLeft. Fnt was created before On Error was set, so the
' Dispose call has a font to release.
L2:
        FontSize = 72
        Fnt.Dispose()
        Fnt = New System.Drawing.Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
        W = "Print Error"

        sz = g.MeasureString(W, Fnt, 5000, sf)
        ' Horizontal centring uses the fixed position 105: a text 90 wide starts at 60.
        InjiX = 105 - (sz.Width / 2)
        InjiY = PTop + 140 - (sz.Height / 2)
        g.DrawString(W, Fnt, Brushes.Silver, InjiX, InjiY)
        Fnt.Dispose()
        sf.Dispose()
        BlackBrush.Dispose()
        penTaiRM1.Dispose()

    End Sub
End Class
