' Draws one printed page of a building earthquake-diagnosis report onto a supplied Graphics, after
' a gate that can close the form. The gate runs first, and only when PTypeChk is not 1 on entry.
' It either reads a work file and looks for a running helper process, or reads and Base64-decodes
' registry settings and calls PasswordCHK10. Drawing then walks down the page with the shared
' cursor InjiTop, laying out a ground checklist, a foundation evaluation table, a ground-type
' table and a horizontal-diaphragm checklist, with each mark taken from a control on maincad. Most
' blocks print only when PTypeChk holds one of two fixed values, or when Siyoban5 is empty and a
' matching PrintkakuninChk field differs from its own fixed value.
Imports System.Math
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the page with g, positioning everything from the shared page origin PLeft and PTop and
    ''' the shared row cursor InjiTop, which is left at the bottom of the last block drawn. Every x
    ''' offset assumes a frame 180 units wide starting at PLeft, in g's current page units. Any
    ''' runtime error draws a large error stamp instead of the remaining content.
    ''' </summary>
    Private Sub 総合評価２(ByVal g As Graphics)
        Dim Fname As String
        Dim USBIDCHK As String
        Dim DateLast As Date
        Dim d As Single
        Dim i, j As Integer
        Dim f As Single
        Dim brush As Drawing.SolidBrush
        ' ColorTranslator.FromOle turns the VB RGB value into black. The pen's Width is switched
        ' between 0.3 for outer frames and major rules and 0.1 for inner rules, so each DrawLine
        ' uses whatever width was set last.
        Dim pen As New Drawing.Pen(Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim BRUSH3 As New Drawing.SolidBrush(Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim sf As New StringFormat()
        ' Only indices 1 to 4 are used, as x, y, width and height of the grey header band.
        Dim p(4) As Single
        ' A Font's size cannot be changed, so each size change below disposes Font1 and builds a
        ' new Font at FontSize. Size 9 is the body text, 10.5 the section headings, and 12 and 16
        ' the two title styles.
        Dim FontSize As Single = 9
        Dim Font1 As New Drawing.Font(InsatuFont, FontSize, Drawing.FontStyle.Regular)

        ' ss holds the last measured text size. Many DrawString calls reuse its Height without
        ' measuring again, so the order of measurements decides vertical placement.
        Dim ss As SizeF
        Dim ssx As Single
        Dim ssy As Single
        ' Any runtime error from here on transfers to ErrHand, which draws the error stamp and
        ' releases the drawing objects. This includes a failed date conversion, a bad Base64
        ' string and a drawing failure.
        On Error GoTo ErrHand

        ' When PTypeChk is already 1 on entry, this gate is skipped and the page is drawn
        ' directly. Its outcome is left in the shared PTypeChk, which the block conditions further
        ' down read.
        If PTypeChk <> 1 Then
            ' When either helper executable is missing from the application folder, the work file
            ' decides PTypeChk. When both are present, the registry path in the Else branch
            ' decides it.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") = "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") = "" Then
                ' Without the work file, PTypeChk becomes 1 through the matching Else.
                If Dir(TempPath & "Ta5work.DAT") <> "" Then

                    ' The work file is read as three lines in order: a name, a value stored into
                    ' the shared USBID, and a date. A third line that cannot be converted to Date
                    ' raises an error that ErrHand handles.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Fname = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    DateLast = LineInput(fileNO)
                    FileClose(fileNO)
                    ' Each recognised name is paired with one helper process name. Any other name
                    ' falls through to PTypeChk = 1.
                    If Fname = "一般耐震診断" Then
                        Dim Process() As System.Diagnostics.Process
                        Dim p1 As System.Diagnostics.Process
                        ' Scans every running process. The first one with the matching name
                        ' decides PTypeChk, and the GoTo leaves the loop, so several processes
                        ' with the same name give the same result as one.
                        Process = System.Diagnostics.Process.GetProcesses()
                        For Each p1 In Process
                            If p1.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff with "d" counts the day boundaries between Datechk and
                                ' the stored date, and Abs makes their order irrelevant. A stored
                                ' date on the same calendar day gives 0 and keeps the non-1 value.
                                ' One a day earlier or later gives 1 and sets PTypeChk to 1.
                                If Abs(DateDiff("d", Datechk, DateLast)) >= 1 Then
                                    PTypeChk = 1
                                Else
                                    ' This value is not one of the two that the drawing conditions
                                    ' below test for. With it, each gated block depends on
                                    ' Siyoban5 and its PrintkakuninChk field.
                                    PTypeChk = 859746220
                                End If
                                GoTo PriPrint1
                            End If
                        Next
                        ' Reached only when no process matched, because a match jumps past this
                        ' line to PriPrint1.
                        PTypeChk = 1
PriPrint1:
                    ElseIf Fname = "精密耐震診断" Then
                        Dim Process() As System.Diagnostics.Process
                        Dim p1 As System.Diagnostics.Process
                        Process = System.Diagnostics.Process.GetProcesses()
                        For Each p1 In Process
                            If p1.ProcessName = "Ta5HspCk2" Then
                                ' Uses the same day test as the branch above. Unlike that branch,
                                ' the value set on a match here is one of the two that the drawing
                                ' conditions below accept.
                                If Abs(DateDiff("d", Datechk, DateLast)) >= 1 Then
                                    PTypeChk = 1
                                Else
                                    PTypeChk = 859746225
                                End If
                                GoTo PriPrint2
                            End If
                        Next
                        PTypeChk = 1
PriPrint2:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If

            Else

                ' GetSetting reads from the VB per-user program settings. An empty result calls
                ' Me.Close, but this method keeps running. FromBase64String on an empty string
                ' yields an empty array, so PASSWORD1 stays empty.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                ' The stored value is Base64 of UTF-8 text. A value that is not valid Base64
                ' throws FormatException, which is routed to ErrHand.
                Dim r() As Byte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(r)


                ' PASSWORD3 is optional: an empty setting is left empty rather than decoded.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    Dim ra() As Byte = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(ra)
                End If

                '診断員番号取得
                Time_PASSWORD(0) = ""
                ' Time_PASSWORD(0) is assembled from up to four settings. Each contributes only
                ' when it is exactly four characters long, and then only the TegWbb characters
                ' starting at position TegWbb. A setting of any other length is skipped, so the
                ' result has fewer pieces and the later ones move left.
                Fname = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(Fname) = 4 Then
                    Time_PASSWORD(0) = Mid(Fname, TegWbb, TegWbb)
                End If
                Fname = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(Fname) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Fname, TegWbb, TegWbb)
                End If
                Fname = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(Fname) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Fname, TegWbb, TegWbb)
                End If
                Fname = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(Fname) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Fname, TegWbb, TegWbb)
                End If
                Time_PASSWORD(3) = ""
                ' Time_PASSWORD(3) is built the same way from the values ProNo01 to ProNo04 under
                ' the current-user subkey named by abkTaPw. If that subkey does not exist, it
                ' stays empty.
                Dim regk As Microsoft.Win32.RegistryKey = _
                                    Microsoft.Win32.Registry.CurrentUser
                Dim regka As Microsoft.Win32.RegistryKey = _
                regk.OpenSubKey(abkTaPw)
                If regka Is Nothing Then
                Else

                    ' CStr of a missing value gives an empty string, whose length 0 fails the
                    ' four-character test, so an absent value is skipped.
                    Fname = CStr(regka.GetValue("ProNo01"))
                    If Len(Fname) = 4 Then
                        Time_PASSWORD(3) = Mid(Fname, TegWbb, TegWbb)
                    End If
                    Fname = CStr(regka.GetValue("ProNo02"))
                    If Len(Fname) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Fname, TegWbb, TegWbb)
                    End If
                    Fname = CStr(regka.GetValue("ProNo03"))
                    If Len(Fname) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Fname, TegWbb, TegWbb)
                    End If
                    Fname = CStr(regka.GetValue("ProNo04"))
                    If Len(Fname) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Fname, TegWbb, TegWbb)
                    End If
                End If


                ' PTypeChk starts at 1 here, and within this method only PasswordCHK10 can change
                ' it. That call is made only when PASSWORD1 decoded to non-empty text.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK10()
                End If
            End If
            ' Both paths of the gate end here, and a PTypeChk still at 1 closes the form.
            If PTypeChk = 1 Then
                Me.Close()
            End If

        End If


        ' HokokusyoBango 2 selects a header with a left-aligned 12-point title plus two labelled
        ' cells holding EhimeSyosiki(454) and EhimeSyosiki(455). Any other value selects a grey
        ' band with a centred 16-point title.
        If HokokusyoBango = 2 Then

            pen.Width = 0.3
            InjiTop = PTop
            ' InjiWW1 remembers the top of the current frame, so vertical borders can later run
            ' from it down to InjiTop.
            InjiWW1 = InjiTop
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
            FontSize = 12
            Font1.Dispose()
            Font1 = New Drawing.Font(InsatuFont, FontSize, Drawing.FontStyle.Regular)
            W = "□　各部の検討－１　□"
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 5
            ' The header band is 10 units tall, so InjiTop + 5 - Height / 2 centres the text
            ' vertically in it.
            ssy = InjiTop + 5 - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            FontSize = 9
            Font1.Dispose()
            Font1 = New Drawing.Font(InsatuFont, FontSize, Drawing.FontStyle.Regular)
            W = "市町村名"
            ss = g.MeasureString(W, Font1, 5000, sf)
            ' Centres the label on 116.5, the middle of the cell between the dividers at 110 and
            ' 123 drawn below. Likewise, 151.5 is the middle of 145 to 158. The two values start
            ' at fixed x 125 and 160, just inside the next cells.
            ssx = PLeft + 116.5 - (ss.Width / 2)
            ssy = InjiTop + 5 - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = EhimeSyosiki(454)
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 125
            ssy = InjiTop + 5 - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "受付番号"
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 151.5 - (ss.Width / 2)
            ssy = InjiTop + 5 - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = EhimeSyosiki(455)
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 160
            ssy = InjiTop + 5 - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            ' Moves the cursor to the bottom of the 10-unit header. The dividers below run from
            ' InjiTop - 10 back up to the header top.
            InjiTop = InjiTop + 10
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
            pen.Width = 0.1
            g.DrawLine(pen, PLeft + 110, InjiTop - 10, PLeft + 110, InjiTop)
            g.DrawLine(pen, PLeft + 123, InjiTop - 10, PLeft + 123, InjiTop)
            g.DrawLine(pen, PLeft + 145, InjiTop - 10, PLeft + 145, InjiTop)
            g.DrawLine(pen, PLeft + 158, InjiTop - 10, PLeft + 158, InjiTop)
            g.DrawLine(pen, PLeft + 180, InjiTop - 10, PLeft + 180, InjiTop)
        Else
            pen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            ' A light grey fill, 180 by 10, placed at the header top. The black rules are drawn
            ' over it afterwards.
            brush = New Drawing.SolidBrush(Drawing.ColorTranslator.FromOle(RGB(208, 208, 208)))
            p(1) = PLeft
            p(2) = InjiTop
            p(3) = 180
            p(4) = 10
            g.FillRectangle(brush, p(1), p(2), p(3), p(4))


            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
            FontSize = 16
            Font1.Dispose()
            Font1 = New Drawing.Font(InsatuFont, FontSize, Drawing.FontStyle.Regular)
            W = "各 部 の 検 討 － １"
            ss = g.MeasureString(W, Font1, 5000, sf)
            ' Centres horizontally in the 180-unit frame. For example, a title 60 units wide
            ' starts at PLeft + 60, leaving 60 on each side.
            ssx = PLeft + (180 - ss.Width) / 2
            ssy = InjiTop + 5 - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)

            InjiTop = InjiTop + 10
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(pen, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(pen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        End If
        ' Every block from here on, except the section 3 heading, prints when PTypeChk holds one
        ' of these two values. Otherwise it prints only when Siyoban5 is empty and the named
        ' PrintkakuninChk field differs from its paired constant. The field differs between
        ' blocks, and some fields gate several blocks.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or (Siyoban5 = "" And PrintkakuninChk4 <> 88) Then
            InjiTop = InjiTop + 5
            FontSize = 10.5
            Font1.Dispose()
            Font1 = New Drawing.Font(InsatuFont, FontSize, Drawing.FontStyle.Regular)
            W = "１．地盤"
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            FontSize = 9
            Font1.Dispose()
            Font1 = New Drawing.Font(InsatuFont, FontSize, Drawing.FontStyle.Regular)
            W = "＊"
            ' The asterisk is only measured, not drawn. Its 9-point height is what the following
            ' rows use to centre text vertically on InjiTop.
            ss = g.MeasureString(W, Font1, 5000, sf)
            InjiTop = InjiTop + 4
            W = "地形・地盤について、下表のいずれかに該当するものは、「問題有り」とし、報告する。"
            ssx = PLeft + 5
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            InjiTop = InjiTop + 5
            W = "問題の生じやすい地盤の例"
            ssx = PLeft + 5
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
        End If
        ' Opens the ground checklist frame, and InjiWW1 marks its top. The frame's side borders
        ' and column dividers are drawn only by the block that prints the findings row.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or (Siyoban5 = "" And PrintkakuninChk7 <> 57) Then
            pen.Width = 0.3
            InjiTop = InjiTop + 2.5
            InjiWW1 = InjiTop
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)

            ' Each checklist row is 7 units tall: 3.5 down to the row centre, text and mark drawn
            ' centred there, then 3.5 down to the rule. The statement starts at x 20, and the mark
            ' is centred on 7.5, the middle of the 15-unit mark column.
            InjiTop = InjiTop + 3.5
            W = "敷地が傾斜地で、敷地内に盛り土、切り土部分がある。"
            ssx = PLeft + 20
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            ' A checked control prints a filled square and an unchecked one an empty square. The
            ' mark is measured again so that ss.Height fits the current 9-point glyph for the next
            ' row.
            If maincad.Check精密地盤１.Checked = True Then   '精密地盤１
                W = "■"
            Else
                W = "□"
            End If
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 7.5 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)

            pen.Width = 0.1
            InjiTop = InjiTop + 3.5
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
        End If


        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or (Siyoban5 = "" And PrintkakuninChk3 <> 47) Then
            InjiTop = InjiTop + 3.5
            W = "建物周囲に、1.5m以上の擁壁がある。"
            ssx = PLeft + 20
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            If maincad.Check精密地盤２.Checked = True Then   '精密地盤２
                W = "■"
            Else
                W = "□"
            End If
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 7.5 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            InjiTop = InjiTop + 3.5
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)

        End If
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or (Siyoban5 = "" And PrintkakuninChk5 <> 12) Then
            InjiTop = InjiTop + 3.5
            W = "付近は液状化の可能性があると言われている地域である。"
            ssx = PLeft + 20
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            If maincad.Check精密地盤３.Checked = True Then   '精密地盤３
                W = "■"
            Else
                W = "□"
            End If
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 7.5 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            InjiTop = InjiTop + 3.5
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
        End If


        ' This block prints two rows, both gated by the same PrintkakuninChk6 test.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or (Siyoban5 = "" And PrintkakuninChk6 <> 63) Then
            InjiTop = InjiTop + 3.5
            W = "田畑の造成地で、造成後５年以内である。"
            ssx = PLeft + 20
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            If maincad.Check精密地盤４.Checked = True Then   '精密地盤4
                W = "■"
            Else
                W = "□"
            End If
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 7.5 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            InjiTop = InjiTop + 3.5
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "河川・湖沼・池などの埋立地である。"
            ssx = PLeft + 20
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            If maincad.Check精密地盤５.Checked = True Then   '精密地盤５
                W = "■"
            Else
                W = "□"
            End If
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 7.5 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)

            InjiTop = InjiTop + 3.5
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
        End If


        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or (Siyoban5 = "" And PrintkakuninChk8 <> 19) Then
            InjiTop = InjiTop + 3.5
            W = "ｽｳｪｰﾃﾞﾝ式ｻｳﾝﾃﾞｨﾝｸﾞ試験等で、地耐力30kN/m2以下の層が3m以上ある。"
            ssx = PLeft + 20
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            If maincad.Check精密地盤６.Checked = True Then   '精密地盤６
                W = "■"
            Else
                W = "□"
            End If
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 7.5 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)

            InjiTop = InjiTop + 3.5
            ' InjiWW2 marks the top of the findings row, so the divider at x 65 is drawn only
            ' through that row.
            InjiWW2 = InjiTop
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "その他の所見"
            ssx = PLeft + 20
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            ' The free text is printed only when the findings box is checked. Otherwise only the
            ' empty square appears.
            If maincad.Check精密地盤７.Checked = True Then   '精密地盤７
                W = "■"
                ss = g.MeasureString(W, Font1, 5000, sf)
                ssx = PLeft + 7.5 - (ss.Width / 2)
                ssy = InjiTop - ss.Height / 2
                g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
                ' TextHenkan is called with W holding the findings text and text_moji set to 66
                ' (22 * 3). The lines it returns are read from SyokenPrint and their count from
                ' SyokenPrintCount. At most two lines are printed, 4 units apart, starting at x
                ' 67, just right of the divider at 65.
                W = maincad.Text精密地盤所見.Text
                text_moji = 22 * 3
                Call TextHenkan()
                If SyokenPrintCount > 2 Then SyokenPrintCount = 2
                For i = 1 To SyokenPrintCount
                    ssx = PLeft + 22 * 3 + 1
                    ssy = InjiTop + (4 * (i - 1)) - ss.Height / 2
                    g.DrawString(SyokenPrint(i - 1), Font1, Brushes.Black, ssx, ssy)
                Next i
            Else
                W = "□"
                ss = g.MeasureString(W, Font1, 5000, sf)
                ssx = PLeft + 7.5 - (ss.Width / 2)
                ssy = InjiTop - ss.Height / 2
                g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            End If


                pen.Width = 0.3
                ' The findings row is 11 units tall, 3.5 above its centre and 7.5 below, leaving
                ' room for the second text line at centre + 4.
                InjiTop = InjiTop + 7.5
                g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
                ' Closes the ground frame: the outer sides run from InjiWW1, and the mark-column
                ' divider at x 15 spans every row.
                g.DrawLine(pen, PLeft, InjiWW1, PLeft, InjiTop)
                g.DrawLine(pen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
                pen.Width = 0.1
                g.DrawLine(pen, PLeft + 15, InjiWW1, PLeft + 15, InjiTop)
                g.DrawLine(pen, PLeft + 65, InjiWW2, PLeft + 65, InjiTop)
        End If

        ' Section 2 prints its heading, its notes and the two header rows of the foundation table.
        ' The three data rows are separate blocks with their own conditions.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or (Siyoban5 = "" And PrintkakuninChk6 <> 63) Then
            InjiTop = InjiTop + 5
            FontSize = 10.5
            Font1.Dispose()
            Font1 = New Drawing.Font(InsatuFont, FontSize, Drawing.FontStyle.Regular)
            W = "２．基礎"
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            FontSize = 9
            Font1.Dispose()
            Font1 = New Drawing.Font(InsatuFont, FontSize, Drawing.FontStyle.Regular)
            W = "＊"
            ss = g.MeasureString(W, Font1, 5000, sf)
            InjiTop = InjiTop + 4
            W = "基礎の評価は、地盤と基礎の組み合わせに応じて下表で該当するものに●をつけ、該当する評価を報告する。"
            ssx = PLeft + 5
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            InjiTop = InjiTop + 4
            W = "地盤の種類は、表（ｂ）により判定する。"
            ssx = PLeft + 5
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)

            pen.Width = 0.3
            InjiTop = InjiTop + 3.5
            InjiWW1 = InjiTop
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)

            ' The ground-type label and the right-hand column label are placed 3.5 lower so they
            ' centre across both header rows. The middle heading centres on 80 over the columns
            ' between 30 and 130, which the second row splits at 55 and 105.
            InjiTop = InjiTop + 3.5
            W = "地盤の種類"
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 15 - (ss.Width / 2)
            ssy = InjiTop + 3.5 - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "杭基礎、布基礎、ベタ基礎"
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 80 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "玉石、石積みブロック基礎など"
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 155 - (ss.Width / 2)
            ssy = InjiTop + 3.5 - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            pen.Width = 0.1
            InjiTop = InjiTop + 3.5
            ' InjiWW2 marks the second header row, so the divider at x 80 starts there rather than
            ' at the frame top.
            InjiWW2 = InjiTop
            g.DrawLine(pen, PLeft + 30, InjiTop, PLeft + 130, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "鉄筋が入っている"
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 55 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "鉄筋が入っていない"
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 105 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            InjiTop = InjiTop + 3.5
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3.5
            ' This row label is drawn here, but its three choice marks are drawn by the next
            ' block. That block assumes InjiTop still sits on this row's centre.
            W = "良い・普通の地盤"
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 15 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)

        End If

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or (Siyoban5 = "" And PrintkakuninChk9 <> 42) Then
            ' A checked radio button prints a filled circle and an unchecked one an empty circle.
            ' Each mark is centred 3 units right of its column divider, at 33, 83 and 133, and its
            ' text starts at 35, 85 and 135.
            If maincad.Radio基礎良い１.Checked = True Then  '基礎良い１
                W = "●"
            Else
                W = "○"
            End If
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 33 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "安全である。"
            ssx = PLeft + 35
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            If maincad.Radio基礎良い２.Checked = True Then  '基礎良い２
                W = "●"
            Else
                W = "○"
            End If
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 83 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "ひび割れが入る恐れがある。"
            ssx = PLeft + 85
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            If maincad.Radio基礎良い３.Checked = True Then  '基礎良い３
                W = "●"
            Else
                W = "○"
            End If
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 133 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "玉石などが移動したり、傾く"
            ssx = PLeft + 135
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "可能性がある。"
            ssx = PLeft + 135
            ssy = InjiTop + 4 - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)

            ' Two-line rows use 3.5 above and 7.5 below the centre, 11 units in total, which fits
            ' text placed at the centre and at centre + 4.
            InjiTop = InjiTop + 7.5
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)

        End If

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or (Siyoban5 = "" And PrintkakuninChk2 <> 35) Then
            InjiTop = InjiTop + 3.5
            W = "悪い地盤"
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 15 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            If maincad.Radio基礎やや悪１.Checked = True Then  '基礎やや悪１
                W = "●"
            Else
                W = "○"
            End If
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 33 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "ひび割れが入る恐れがある。"
            ssx = PLeft + 35
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            If maincad.Radio基礎やや悪２.Checked = True Then  '基礎やや悪２
                W = "●"
            Else
                W = "○"
            End If
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 83 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "亀裂が入る恐れがある。"
            ssx = PLeft + 85
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            If maincad.Radio基礎やや悪３.Checked = True Then  '基礎やや悪３
                W = "●"
            Else
                W = "○"
            End If
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 133 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "玉石などが移動したり、傾く"
            ssx = PLeft + 135
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "可能性がある。"
            ssx = PLeft + 135
            ssy = InjiTop + 4 - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)

            InjiTop = InjiTop + 7.5
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
        End If

        ' The very-poor-ground row carries up to three text lines, at the centre, +4 and +8, so it
        ' ends 11.5 below the centre instead of 7.5. This block also closes the foundation frame,
        ' using InjiWW1 and InjiWW2 as last set by the section 2 header block.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or (Siyoban5 = "" And PrintkakuninChk0 <> 64) Then
            InjiTop = InjiTop + 3.5
            W = "非常に悪い地盤"
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 15 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            If maincad.Radio基礎非常悪１.Checked = True Then  '基礎非常悪１
                W = "●"
            Else
                W = "○"
            End If
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 33 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "ひび割れが入る恐れがある。"
            ssx = PLeft + 35
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "住宅が傾く可能性がある。"
            ssx = PLeft + 35
            ssy = InjiTop + 4 - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            If maincad.Radio基礎非常悪２.Checked = True Then  '基礎非常悪２
                W = "●"
            Else
                W = "○"
            End If
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 83 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "大きな亀裂が入る恐れがある。"
            ssx = PLeft + 85
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "住宅が傾く可能性が高い。"
            ssx = PLeft + 85
            ssy = InjiTop + 4 - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            If maincad.Radio基礎非常悪３.Checked = True Then  '基礎非常悪３
                W = "●"
            Else
                W = "○"
            End If
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 133 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "玉石などが移動したり、不陸"
            ssx = PLeft + 135
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "が生じる。"
            ssx = PLeft + 135
            ssy = InjiTop + 4 - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "住宅が傾く可能性が高い。"
            ssx = PLeft + 135
            ssy = InjiTop + 8 - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)

            pen.Width = 0.3
            InjiTop = InjiTop + 11.5
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(pen, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(pen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
            pen.Width = 0.1
            ' The dividers at 30 and 130 span the whole table. The one at 80 starts at InjiWW2 so
            ' it does not cut through the merged heading above.
            g.DrawLine(pen, PLeft + 30, InjiWW1, PLeft + 30, InjiTop)
            g.DrawLine(pen, PLeft + 80, InjiWW2, PLeft + 80, InjiTop)
            g.DrawLine(pen, PLeft + 130, InjiWW1, PLeft + 130, InjiTop)
        End If

        ' Table (b) lists the ground types in three columns, split at x 30 and x 150.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or (Siyoban5 = "" And PrintkakuninChk1 <> 98) Then
            InjiTop = InjiTop + 3.5
            W = "表（ｂ）　地盤の種類"
            ssx = PLeft + 5
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            pen.Width = 0.3
            InjiTop = InjiTop + 3.5
            InjiWW1 = InjiTop
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "地盤の種類"
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 15 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "解　　　　説"
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 90 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "告示1793号"
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 165 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            pen.Width = 0.1
            InjiTop = InjiTop + 3.5
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
            ' The first body row's centre is 7 units below the header rule. Its right-hand label
            ' sits 2 higher and gets its own short rule 3 below the centre. The rule across the
            ' two left columns comes 5 units further down.
            InjiTop = InjiTop + 7
            W = "良い・普通の地盤"
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 15 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "洪積台地または同等以上の地盤（下記以外のもの）"
            ssx = PLeft + 32
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "第１種地盤"
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 165 - (ss.Width / 2)
            ssy = InjiTop - 2 - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            InjiTop = InjiTop + 3
            g.DrawLine(pen, PLeft + 150, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 5
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 150, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "悪い地盤"
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 15 - (ss.Width / 2)
            ' In the two-line rows, labels are shifted down 2 so they sit near the middle of the
            ' text lines at the centre and at centre + 4.
            ssy = InjiTop + 2 - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "３０ｍよりも浅い沖積層、埋立地および盛土地で大規模な造成工事（転圧・地"
            ssx = PLeft + 32
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "盤改良）によるもの"
            ssx = PLeft + 32
            ssy = InjiTop + 4 - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "第２種地盤"
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 165 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            InjiTop = InjiTop + 7.5
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "非常に悪い地盤"
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 15 - (ss.Width / 2)
            ssy = InjiTop + 2 - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "３０ｍよりも深い沖積層（軟弱層）、海・川・池・沼・水田等の埋立地および"
            ssx = PLeft + 32
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "丘陵地の盛土地で小規模な造成工事によるもの、液状化の可能性があるところ"
            ssx = PLeft + 32
            ssy = InjiTop + 4 - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            W = "第３種地盤"
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 165 - (ss.Width / 2)
            ssy = InjiTop + 2 - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            pen.Width = 0.3
            InjiTop = InjiTop + 7.5
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(pen, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(pen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
            pen.Width = 0.1
            g.DrawLine(pen, PLeft + 30, InjiWW1, PLeft + 30, InjiTop)
            g.DrawLine(pen, PLeft + 150, InjiWW1, PLeft + 150, InjiTop)
        End If

        ' The section 3 heading and its notes are drawn without any condition. Its table rows use
        ' the same per-block conditions as section 1.
        InjiTop = InjiTop + 5
        FontSize = 10.5
        Font1.Dispose()
        Font1 = New Drawing.Font(InsatuFont, FontSize, Drawing.FontStyle.Regular)
        W = "３．水平構面の損傷"
        ss = g.MeasureString(W, Font1, 5000, sf)
        ssx = PLeft
        ssy = InjiTop - ss.Height / 2
        g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
        FontSize = 9
        Font1.Dispose()
        Font1 = New Drawing.Font(InsatuFont, FontSize, Drawing.FontStyle.Regular)
        W = "＊"
        ss = g.MeasureString(W, Font1, 5000, sf)
        InjiTop = InjiTop + 4
        W = "下表のいずれかに該当するものは、「問題有り」とし、警告を加える。"
        ssx = PLeft + 5
        ssy = InjiTop - ss.Height / 2
        g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
        InjiTop = InjiTop + 5
        W = "損傷を生じやすい形状"
        ssx = PLeft + 5
        ssy = InjiTop - ss.Height / 2
        g.DrawString(W, Font1, Brushes.Black, ssx, ssy)

        ' Uses the same 7-unit checklist row layout as the ground table, with marks taken from the
        ' Check精密構面 controls.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or (Siyoban5 = "" And PrintkakuninChk4 <> 88) Then
            pen.Width = 0.3
            InjiTop = InjiTop + 2.5
            InjiWW1 = InjiTop
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "平面に凸凹が多い。"
            ssx = PLeft + 20
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            If maincad.Check精密構面１.Checked = True Then   '精密構面１
                W = "■"
            Else
                W = "□"
            End If
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 7.5 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            pen.Width = 0.1
            InjiTop = InjiTop + 3.5
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
        End If

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or (Siyoban5 = "" And PrintkakuninChk7 <> 57) Then
            InjiTop = InjiTop + 3.5
            W = "２階又は３階が荒板などの床で、住宅幅の1/2以上の大きさの吹き抜けがある。"
            ssx = PLeft + 20
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            If maincad.Check精密構面２.Checked = True Then   '精密構面２
                W = "■"
            Else
                W = "□"
            End If
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 7.5 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            InjiTop = InjiTop + 3.5
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
        End If

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or (Siyoban5 = "" And PrintkakuninChk3 <> 47) Then
            InjiTop = InjiTop + 3.5
            W = "短辺が4mを超える大きな吹き抜けがある。"
            ssx = PLeft + 20
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            If maincad.Check精密構面３.Checked = True Then   '精密構面３
                W = "■"
            Else
                W = "□"
            End If
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 7.5 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)

            InjiTop = InjiTop + 3.5
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
        End If

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or (Siyoban5 = "" And PrintkakuninChk5 <> 12) Then
            InjiTop = InjiTop + 3.5
            W = "２階の直下に壁がない外周壁が２面以上ある。（ただし、枠組壁工法の場合を除く）"
            ssx = PLeft + 20
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            If maincad.Check精密構面４.Checked = True Then   '精密構面４
                W = "■"
            Else
                W = "□"
            End If
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 7.5 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)

            InjiTop = InjiTop + 3.5
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
        End If

        ' Prints the last statement row and the findings row, then closes the frame. As in section
        ' 1, the side borders and dividers appear only when this block runs.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or (Siyoban5 = "" And PrintkakuninChk6 <> 63) Then
            InjiTop = InjiTop + 3.5
            W = "部分２階建てで、２階の直下部分に壁が少ない。。"
            ssx = PLeft + 20
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            If maincad.Check精密構面５.Checked = True Then   '精密構面５
                W = "■"
            Else
                W = "□"
            End If
            ss = g.MeasureString(W, Font1, 5000, sf)
            ssx = PLeft + 7.5 - (ss.Width / 2)
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)

            InjiTop = InjiTop + 3.5
            InjiWW2 = InjiTop
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)


            InjiTop = InjiTop + 3.5
            W = "その他の所見"
            ssx = PLeft + 20
            ssy = InjiTop - ss.Height / 2
            g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            ' Uses the same findings layout as the ground table: up to two lines from TextHenkan
            ' with 66 in text_moji, printed from x 67.
            If maincad.Check精密構面６.Checked = True Then   '精密構面６
                W = "■"
                ss = g.MeasureString(W, Font1, 5000, sf)
                ssx = PLeft + 7.5 - (ss.Width / 2)
                ssy = InjiTop - ss.Height / 2
                g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
                W = maincad.Text精密構面所見.Text
                text_moji = 22 * 3
                Call TextHenkan()
                If SyokenPrintCount > 2 Then SyokenPrintCount = 2
                For i = 1 To SyokenPrintCount
                    ssx = PLeft + 22 * 3 + 1
                    ssy = InjiTop + (4 * (i - 1)) - ss.Height / 2
                    g.DrawString(SyokenPrint(i - 1), Font1, Brushes.Black, ssx, ssy)
                Next i
            Else
                W = "□"
                ss = g.MeasureString(W, Font1, 5000, sf)
                ssx = PLeft + 7.5 - (ss.Width / 2)
                ssy = InjiTop - ss.Height / 2
                g.DrawString(W, Font1, Brushes.Black, ssx, ssy)
            End If


            pen.Width = 0.3
            InjiTop = InjiTop + 7.5
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(pen, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(pen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
            pen.Width = 0.1
            g.DrawLine(pen, PLeft + 15, InjiWW1, PLeft + 15, InjiTop)
            g.DrawLine(pen, PLeft + 65, InjiWW2, PLeft + 65, InjiTop)
        End If

        ' The normal exit releases the font, pen, brushes and StringFormat. brush is set only when
        ' the grey header was drawn, hence the Nothing test.
        Font1.Dispose()
        pen.Dispose()
        BRUSH3.Dispose()
        If brush IsNot Nothing Then brush.Dispose()
        sf.Dispose()
        Exit Sub
' On the error path, a 72-point bold silver Print Error is centred horizontally on x 105 and
' vertically on PTop + 140, and then the same objects are released.
ErrHand:

        FontSize = 72
        Font1.Dispose()
        Font1 = New Drawing.Font("ＭＳ ゴシック", FontSize, _
            Drawing.FontStyle.Bold)
        W = "Print Error"
        ss = g.MeasureString(W, Font1, 5000, _
            sf)
        ' For example, a text measured 100 wide starts at x 55, so its middle falls on 105. This x
        ' is absolute and not offset by PLeft.
        ssx = 105 - (ss.Width / 2)
        ssy = PTop + 140 - (ss.Height / 2)
        g.DrawString(W, Font1, Brushes.Silver, _
            ssx, ssy)
        Font1.Dispose()
        pen.Dispose()
        BRUSH3.Dispose()
        If brush IsNot Nothing Then brush.Dispose()
        sf.Dispose()


    End Sub

End Class
