Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the summary page onto g, advancing the shared InjiTop cursor from PLeft across a
    ''' 180-wide table. Licence gates can end drawing part-way, leaving later sections and borders
    ''' undrawn.
    ''' </summary>
    Private Sub 概要作成(ByVal g As System.Drawing.Graphics)
        ' PenW1 is the only pen used on this page. Its Width switches between 0.3 for table tops,
        ' bottoms and outer sides and 0.1 for inner rules, and each setting holds for every line
        ' drawn until the next change.
        Dim PenW1 As New System.Drawing.Pen( _
             System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim pb As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FontSize As Single
        FontSize = 9
        Dim PrintFont As New Font(InsatuFont, FontSize, FontStyle.Regular)
        ' Wx and Wy are the top-left point handed to each DrawString. Every row sets both just
        ' before drawing, so nothing carries over between rows except TextSize.
        Dim Wx, Wy As Single
        ' Xf is a default StringFormat and is only used for measuring. With the 5000 width limit
        ' passed alongside it, text is measured on one line unless it is wider than 5000 units.
        Dim Xf As New StringFormat
        Dim TextSize As SizeF
        ' R is used only to size the boxes drawn around the chosen ground-class label near the
        ' end.
        Dim R As RectangleF

        ' Any runtime error from here on jumps to PrintError. The rest of the page is then
        ' replaced by a large "Print Error" mark. This includes a short or malformed Ta5work.DAT,
        ' bad Base64 in the registry, or a Space call with a negative count.
        On Error GoTo PrintError
        ' The licence check runs only while PTypeChk is not already 1. A result of 1 asks the form
        ' to close, but drawing continues below, and the later gates decide how much of the page
        ' is drawn.
        If PTypeChk <> 1 Then
            ' The work-file check is used when either helper executable sits beside the
            ' application. Otherwise the values come from the registry.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then

                ' Dir returns an empty string when no file matches. A missing work file therefore
                ' takes the Else branch, and PTypeChk becomes 1.
                If Dir(TempPath & "Ta5work.DAT") <> "" Then

                    Dim kigou As String
                    Dim kigouDate As Date

                    ' fileNO and USBID are not declared in this method, so they are shared
                    ' members. The USB id read below stays on the form after drawing ends.
                    fileNO = FreeFile()
                    ' Ta5work.DAT must hold at least three lines: kind text, USB id, and a date
                    ' CDate can parse. A shorter file or an unparsable date raises an error and
                    ' goes to PrintError.
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    ' The three LineInput calls must stay in this order. They read kind text, USB
                    ' id and date as consecutive lines, and any reordering would shift every value
                    ' by one line.
                    kigou = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    kigouDate = CDate(LineInput(fileNO))
                    FileClose(fileNO)

                    ' The kind text must match exactly. Any other text sets PTypeChk to 1.
                    If kigou = "一般耐震診断" Then
                        '改造一般耐震診断
                        Dim pr1 As System.Diagnostics.Process
                        ' The first process with the matching name decides the result and jumps
                        ' past the fallback. If no such process is running, the fallback sets
                        ' PTypeChk to 1.
                        For Each pr1 In System.Diagnostics.Process.GetProcesses()
                            ' ProcessName is the executable name without its .exe extension. The
                            ' test therefore matches a running copy of the first helper found
                            ' beside the application.
                            If pr1.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff "d" counts calendar-day boundaries, not 24-hour spans.
                                ' So the check passes only when kigouDate falls on the same
                                ' calendar day as Datechk. For example, 23:59 against 00:01 the
                                ' next day gives 1 and fails.
                                If Math.Abs(DateDiff("d", Datechk, kigouDate)) < 1 Then
                                    ' 859746220 passes the common gates only together with
                                    ' TaiShindan = 1. It does not pass the stricter gates that
                                    ' list just the two other codes.
                                    PTypeChk = 859746220
                                Else
                                    ' The helper is running, but the work-file date is not on the
                                    ' same day as Datechk. This counts as a failed check.
                                    PTypeChk = 1
                                End If
                                ' Leaving the loop by GoTo skips the fallback assignment. The
                                ' first matching process alone settles PTypeChk, even if more
                                ' copies are running.
                                GoTo Proc_syu1
                            End If
                        Next
                        ' Reached only when the loop enumerates every process without finding the
                        ' helper.
                        PTypeChk = 1
Proc_syu1:
                    ElseIf kigou = "精密耐震診断" Then
                        '改造精密耐震診断
                        Dim pr1 As System.Diagnostics.Process
                        ' Same scan as the first kind, but it looks for the second helper and sets
                        ' a different success code.
                        For Each pr1 In System.Diagnostics.Process.GetProcesses()
                            If pr1.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, kigouDate)) < 1 Then
                                    ' 859746225 passes every gate in this method, including the
                                    ' stricter ones that ignore TaiShindan.
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo Proc_syu2
                            End If
                        Next
                        PTypeChk = 1
Proc_syu2:
                    Else
                        ' Kind text that matches neither label fails here without scanning
                        ' processes.
                        PTypeChk = 1
                    End If
                Else
                    ' A missing work file fails the check even though a helper executable is
                    ' present.
                    PTypeChk = 1
                End If
            Else
                'パスワード読み込み
                Dim PASS2 As String, PBAS64REED() As Byte
                ' GetSetting returns the supplied default, an empty string, when the section or
                ' key is absent.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    ' Close does not stop this method. With an empty value the decode below yields
                    ' an empty string, PasswordCHK10 is skipped, and PTypeChk stays 1.
                    Me.Close()
                End If
                ' FromBase64String raises an error on text that is not valid Base64. That sends
                ' drawing to PrintError.
                PBAS64REED = System.Convert.FromBase64String(PASSWORD1)
                ' PASSWORD1 is overwritten with its decoded UTF-8 text. The non-empty test before
                ' PasswordCHK10 applies to this decoded value, not to the stored one.
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(PBAS64REED)

                ' The second value is optional. When it is empty, decoding is skipped.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                    ' Jumping to the label leaves PASSWORD3 empty instead of decoding it.
                    GoTo pass_tyu3
                End If
                PBAS64REED = System.Convert.FromBase64String(PASSWORD3)
                PASSWORD3 = System.Text.Encoding.UTF8.GetString(PBAS64REED)
pass_tyu3:
                ' Each of the four settings adds one Mid$ slice only when its value is exactly 4
                ' characters long. A missing or wrong-length value adds nothing, so the result can
                ' be shorter than four slices.
                Time_PASSWORD(0) = ""
                ' Mid$ takes TegWbb characters starting at position TegWbb. For example, TegWbb =
                ' 2 on the 4-character value "ABCD" gives "BC". A TegWbb below 1 makes Mid$ raise
                ' an error, which goes to PrintError.
                PASS2 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(PASS2) = 4 Then
                    Time_PASSWORD(0) = Mid$(PASS2, TegWbb, TegWbb)
                End If
                ' The second slice is appended to the first, so the order of the four reads fixes
                ' the order of the slices in Time_PASSWORD(0).
                PASS2 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(PASS2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(PASS2, TegWbb, TegWbb)
                End If
                PASS2 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(PASS2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(PASS2, TegWbb, TegWbb)
                End If
                PASS2 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(PASS2) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(PASS2, TegWbb, TegWbb)
                End If

                ' Time_PASSWORD(3) is built the same way as Time_PASSWORD(0), but from values
                ' under a key in the current user's registry hive instead of the GetSetting store.
                Time_PASSWORD(3) = ""
                Dim hzm As Microsoft.Win32.RegistryKey
                ' OpenSubKey opens the key read-only from the current-user root. abkTaPw supplies
                ' the subkey path.
                hzm = Microsoft.Win32.Registry.CurrentUser
                ' OpenSubKey returns Nothing when the key is absent. All four values are then
                ' skipped and Time_PASSWORD(3) stays empty.
                hzm = hzm.OpenSubKey(abkTaPw)
                If hzm Is Nothing Then
                    GoTo pass_tyu31
                End If
                ' A missing value comes back as Nothing, and Len of Nothing is 0, so it is skipped
                ' like a wrong-length one.
                PASS2 = hzm.GetValue("ProNo01")
                ' GetValue returns an Object. Option Strict Off lets it be assigned to the String
                ' PASS2, so a non-string value becomes its text form before the length test.
                If Len(PASS2) = 4 Then
                    Time_PASSWORD(3) = Mid$(PASS2, TegWbb, TegWbb)
                End If
                PASS2 = hzm.GetValue("ProNo02")
                If Len(PASS2) = 4 Then
                    Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(PASS2, TegWbb, TegWbb)
                End If
                PASS2 = hzm.GetValue("ProNo03")
                If Len(PASS2) = 4 Then
                    Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(PASS2, TegWbb, TegWbb)
                End If
                PASS2 = hzm.GetValue("ProNo04")
                If Len(PASS2) = 4 Then
                    Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(PASS2, TegWbb, TegWbb)
                End If
' Both the found-key path and the missing-key path rejoin here, with Time_PASSWORD(3) possibly
' still empty.
pass_tyu31:
                ' PTypeChk is reset to 1 here, so unless PasswordCHK10 sets another value, the
                ' close below is requested.
                PTypeChk = 1
                ' PasswordCHK10 runs only for a non-empty decoded first value. An empty one keeps
                ' the reset value of 1.
                If PASSWORD1 <> "" Then
                    PasswordCHK10()
                End If
            End If
            ' This test covers both the work-file path and the registry path. In either case, a
            ' failed check asks the form to close, while drawing continues into the gated page
            ' below.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        '文字指定
        FontSize = 9
        ' Builds the base 9-point font from InsatuFont. Each later return to the base font repeats
        ' this same call.
        PrintFont = New Font(InsatuFont, FontSize, FontStyle.Regular)

        ' TextSize from this one glyph gives the half-height used to centre every row until it is
        ' next measured.
        W = "＊"
        ' Measured once on a full-width glyph. The Height is reused for vertical centring until a
        ' later MeasureString replaces TextSize.
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)

        ' Report number 2 adds a reference-number row with dividers at 90 and 135 spanning only
        ' that row. InjiWW1 marks the table top either way, so the outer border drawn later starts
        ' there.
        If HokokusyoBango = 2 Then
            ' Thick pen for the table's top edge, which InjiWW1 records for the side borders drawn
            ' later.
            PenW1.Width = 0.3
            ' A gap of 2 is left below wherever the caller left InjiTop before the table starts.
            InjiTop = InjiTop + 2
            InjiWW1 = InjiTop
            g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3
            W = "整理番号"
            Wx = PLeft + 10
            ' Subtracting half the glyph height centres the text on InjiTop. For example, InjiTop
            ' 50 and height 4 draw the text from y = 48.
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            ' EhimeSyosiki entries 454, 459 and 455 fill the three fields after the label, in
            ' columns starting at 50, 95 and 140.
            W = "市町村名： " & EhimeSyosiki(454)
            Wx = PLeft + 50
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            W = "受付年度： " & EhimeSyosiki(459)
            Wx = PLeft + 95
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            W = "受付番号： " & EhimeSyosiki(455)
            Wx = PLeft + 140
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)
            ' Inner rules of this reference row use the thin pen.
            PenW1.Width = 0.1
            InjiTop = InjiTop + 3
            g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)

            ' Unlike the later dividers, these two stop at this row's bottom, so the reference row
            ' alone has cells at 90 and 135.
            g.DrawLine(PenW1, PLeft + 90, InjiWW1, PLeft + 90, InjiTop)    '線

            g.DrawLine(PenW1, PLeft + 135, InjiWW1, PLeft + 135, InjiTop)    '線
        Else
            ' Without a reference row, only the thick top border is drawn, and InjiWW1 marks it.
            PenW1.Width = 0.3
            InjiTop = InjiTop + 2
            InjiWW1 = InjiTop
            g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)

        End If

        ' Every row advances 3 to its centre, draws text half a line above, then advances 3 more
        ' for its rule, making rows 6 units tall.
        InjiTop = InjiTop + 3
        ' Labels sit 10 into the label column, and values start at 55, which is 10 past the
        ' divider at 45 drawn when the table closes.
        W = "建物名称(建築主名)"
        Wx = PLeft + 10
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ' The stored text is printed as it is, with no formatting or length limit. A long value
        ' can run past the right border at 180.
        W = EhimeSyosiki(7)
        Wx = PLeft + 55
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)
        ' This thin-pen setting matters in the path without a reference row, where the pen is
        ' still 0.3 from the top border. In the other path it is already 0.1.
        PenW1.Width = 0.1
        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        W = "建築場所"
        Wx = PLeft + 10
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        W = EhimeSyosiki(8)
        Wx = PLeft + 55
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        W = "申込者名"
        Wx = PLeft + 10
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        W = EhimeSyosiki(3)
        Wx = PLeft + 55
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Gate pattern used throughout: the empty Then branch means "keep drawing". PTypeChk
        ' 859746225 or 759746315 always passes, and 859746220 or 759746300 passes only when
        ' TaiShindan = 1. Anything else needs a non-empty Siyoban5 and this gate's own
        ' PrintkakuninChk value, or the rest of the page is dropped.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        ElseIf Siyoban5 = "" Or PrintkakuninChk1 <> 98 Then
            ' Exiting here leaves the table open. Its sides, bottom border and label divider are
            ' drawn only when the settings table closes further down.
            Exit Sub
        End If

        InjiTop = InjiTop + 3
        W = "住　　所"
        Wx = PLeft + 10
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        W = EhimeSyosiki(4)
        Wx = PLeft + 55
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        W = "竣 工 年"
        Wx = PLeft + 10
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ' Resetting W means that when no era flag is "True" the cell shows just the year. For
        ' example, EhimeSyosiki(11) = "5" gives "5 年".
        W = ""
        ' Later era flags override earlier ones when more than one is "True".
        If EhimeSyosiki(285) = "True" Then
            W = "明治 "
        End If
        If EhimeSyosiki(286) = "True" Then
            W = "大正 "
        End If
        If EhimeSyosiki(287) = "True" Then
            W = "昭和 "
        End If
        If EhimeSyosiki(288) = "True" Then
            W = "平成 "
        End If
        If EhimeSyosiki(310) = "True" Then
            W = "令和 "
        End If

        ' The era prefix and the year are joined. For example, era flag 287 set and year "50"
        ' print "昭和 50 年".
        W = W & EhimeSyosiki(11) & " 年"

        Wx = PLeft + 55
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ' Western year at 100 and building age at 140 share the row with the era year at 55.
        W = "西暦 " & EhimeSyosiki(71)
        Wx = PLeft + 100
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        W = "築 " & EhimeSyosiki(12) & " 年"
        Wx = PLeft + 140
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        ElseIf Siyoban5 = "" Or PrintkakuninChk3 <> 47 Then
            ' Same gate pattern as above, here requiring PrintkakuninChk3 to be 47.
            Exit Sub
        End If

        InjiTop = InjiTop + 3
        W = "構造階数"
        Wx = PLeft + 10
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ' Kaidate 0, 1 and 2 mean one, two and three storeys. Every storey-dependent row and
        ' column below follows this.
        If Kaidate = 0 Then
            ' Only Kaidate 0, 1 and 2 assign W. Any other value leaves W holding the building-age
            ' text from the row above, and that text is drawn here.
            W = "木造　平家建"
        End If
        If Kaidate = 1 Then
            W = "木造　２階建"
        End If
        If Kaidate = 2 Then
            W = "木造　３階建"
        End If
        Wx = PLeft + 55
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ' TaiShindanKOHO 1 to 3 choose the construction method. Any other value redraws the storey
        ' text a second time at column 100.
        If TaiShindanKOHO = 1 Then
            W = "在来軸組構法"
        ElseIf TaiShindanKOHO = 2 Then
            W = "伝統的構法"
        ElseIf TaiShindanKOHO = 3 Then
            W = "枠組壁工法"
        End If

        Wx = PLeft + 100
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        ElseIf Siyoban5 = "" Or PrintkakuninChk5 <> 12 Then
            ' Same gate pattern, requiring PrintkakuninChk5 to be 12.
            Exit Sub
        End If

        '改造上優先
        'type=859746225 …精密耐震・整理
        'type=759746315 …精密耐震・概要
        '改造上優先

        InjiTop = InjiTop + 3
        W = "建物仕様"
        Wx = PLeft + 10
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ' Only 0 and 1 are tested. Every other value, including negatives, prints the heaviest
        ' class.
        If YaneSyurui = 0 Then
            W = "軽い建物"
        ElseIf YaneSyurui = 1 Then
            W = "重い建物"
        Else
            W = "非常に重い建物"
        End If
        Wx = PLeft + 55
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ' Komoku(14) and Komoku(15) are printed unformatted after fixed prefixes, roof at this
        ' row's centre and wall 4 units lower.
        W = "屋根：" & Komoku(14)
        Wx = PLeft + 100
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ' Advancing 4 without a rule puts the wall line in the same table row as the roof line.
        ' This makes the row taller than the usual 6.
        InjiTop = InjiTop + 4
        W = "外壁：" & Komoku(15)
        Wx = PLeft + 100
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ' TaiShindan values other than 1 and 2 skip both method blocks and go straight to the rule
        ' that closes the building-spec row.
        If TaiShindan = 1 Then

            ' Inside this branch TaiShindan is 1, so this gate passes for all four recognised
            ' PTypeChk codes. Only other codes reach the PrintkakuninChk6 test.
            If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
            ElseIf Siyoban5 = "" Or PrintkakuninChk6 <> 63 Then
                Exit Sub
            End If
            'type=859746225 …一般・精密耐震・整理
            'type=759746315 …一般・精密耐震・概要

            If Kaidate > 0 Then
                ' The precise method is reported for TairyokuKeisan 2, or 3 with
                ' RyakuHituyoTairyoku False. Otherwise the full-storey assumption text for the
                ' storey count is used.
                If (TairyokuKeisan = 3 And RyakuHituyoTairyoku = False) Or TairyokuKeisan = 2 Then
                    ' Each branch first draws the rule closing the building-spec row, then starts
                    ' its own row. The rule therefore stays inside the branches.
                    InjiTop = InjiTop + 3
                    g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)

                    InjiTop = InjiTop + 3
                    W = "必要耐力の算定法"
                    Wx = PLeft + 10
                    Wy = InjiTop - TextSize.Height / 2
                    g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

                    W = "各階床面積を考慮した精算法で算定"
                    Wx = PLeft + 55
                    Wy = InjiTop - TextSize.Height / 2
                    g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)
                Else
                    InjiTop = InjiTop + 3
                    g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)

                    InjiTop = InjiTop + 3
                    W = "必要耐力の算定法"
                    Wx = PLeft + 10
                    Wy = InjiTop - TextSize.Height / 2
                    g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

                    ' Here Kaidate is above 0. A value above 2 matches neither test, so W keeps
                    ' the row heading and it is drawn again in the value column.
                    If Kaidate = 1 Then
                        W = "総２階と想定して床面積より算定"
                    End If
                    If Kaidate = 2 Then
                        W = "総３階と想定して床面積より算定"
                    End If
                    Wx = PLeft + 55
                    Wy = InjiTop - TextSize.Height / 2
                    g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)
                End If
            Else
                InjiTop = InjiTop + 3
                g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)

                InjiTop = InjiTop + 3
                W = "必要耐力の算定法"
                Wx = PLeft + 10
                Wy = InjiTop - TextSize.Height / 2
                g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

                ' Single-storey buildings always use the plain floor-area method text, whatever
                ' TairyokuKeisan holds.
                W = "床面積より算定"
                Wx = PLeft + 55
                Wy = InjiTop - TextSize.Height / 2
                g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)
            End If

            InjiTop = InjiTop + 3
            g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3
            W = "その他耐力の算定法"
            Wx = PLeft + 10
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            ' The traditional construction method takes precedence over SonotaTrykChk. The
            ' open-wall option is only consulted for other methods.
            If TaiShindanKOHO = 2 Then
                W = "垂れ壁付独立柱または垂れ壁・腰壁付独立柱として耐力を算定する"
            ElseIf SonotaTrykChk Then
                W = "有開口壁長より耐力として算定する"
            Else
                W = "無開口壁率より耐力として算定する"
            End If
            Wx = PLeft + 55
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            InjiTop = InjiTop + 3
            g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3
            W = "耐力要素配置の検討"
            Wx = PLeft + 10
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            ' Only 2 and 3 set W. With TairyokuKeisan 1 the row heading is drawn again as its own
            ' value.
            If TairyokuKeisan = 2 Then
                W = "壁耐力から剛心を求めた偏心率による"
            End If
            If TairyokuKeisan = 3 Then
                W = "４分割法における充足率による"
            End If
            Wx = PLeft + 55
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)
        ElseIf TaiShindan = 2 Then

            ' This gate is stricter than the others. Only 859746225 and 759746315 bypass the
            ' PrintkakuninChk4 test; 859746220 and 759746300 do not.
            If (Not PTypeChk = 859746225) And (Not PTypeChk = 759746315) Then
                ' Siyoban5 and PrintkakuninChk4 are tested only when PTypeChk is neither of the
                ' two codes that pass everywhere.
                If Siyoban5 = "" Or PrintkakuninChk4 <> 88 Then
                    Exit Sub
                End If
            End If

            InjiTop = InjiTop + 3
            g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3
            W = "必要耐力の算定法"
            Wx = PLeft + 10
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)
            ' Only values 1 and 2 have text in this branch. Other values reprint the row heading.
            If TairyokuKeisan = 1 Then
                W = "建築基準法に準じて求める方法"
            ElseIf TairyokuKeisan = 2 Then
                W = "略算による必要耐力表を用いる方法"
            End If
            Wx = PLeft + 55
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)
        End If


        ' This rule closes whichever row was drawn last: the method row, or the building-spec row
        ' when TaiShindan is neither 1 nor 2.
        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The row appears only for factors above 1. Only 1.5 and 1.25 have text, and the
        ' comparison is exact.
        If Kouzoutai <= 1 Then
        Else

            InjiTop = InjiTop + 3
            W = "官庁施設耐震安全性"
            Wx = PLeft + 10
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            ' A factor above 1 that is neither 1.5 nor 1.25 leaves W holding the row heading, so
            ' the heading is printed twice.
            If Kouzoutai = 1.5 Then
                W = "Ⅰ類　　係数 : 1.5"
            End If
            If Kouzoutai = 1.25 Then
                W = "Ⅱ類　　係数 : 1.25"
            End If
            Wx = PLeft + 55
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            InjiTop = InjiTop + 3
            g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)

        End If

        InjiTop = InjiTop + 3
        W = "地域係数 Ｚ"
        Wx = PLeft + 10
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ' Exact comparisons select fixed text, so 1 prints "1.0" instead of going through Format.
        ' Any other value reprints the heading.
        If JisinTiikiKeisu = 1.2 Then
            W = "1.2"
        End If
        If JisinTiikiKeisu = 1 Then
            W = "1.0"
        End If
        If JisinTiikiKeisu = 0.9 Then
            W = "0.9"
        End If
        If JisinTiikiKeisu = 0.8 Then
            W = "0.8"
        End If
        If JisinTiikiKeisu = 0.7 Then
            W = "0.7"
        End If
        Wx = PLeft + 55
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        ElseIf Siyoban5 = "" Or PrintkakuninChk0 <> 64 Then
            ' Same gate pattern, requiring PrintkakuninChk0 to be 64.
            Exit Sub
        End If

        '改造上優先
        'type=859746225 …精密耐震・整理
        'type=759746315 …精密耐震・概要
        '改造上優先

        InjiTop = InjiTop + 3
        W = "軟弱地盤割増"
        Wx = PLeft + 10
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ' Reads the live checkbox on maincad, so the printout reflects the form's current state,
        ' not a stored value.
        If maincad.Check軟弱地盤.Checked = True Then
            ' Two decimals are always shown. For example, a multiplier of 1.5 prints "1.50".
            W = Format(JibanBairitu, "0.00")
        Else
            W = "1.00"
        End If
        Wx = PLeft + 55
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        W = "形状割増係数"
        Wx = PLeft + 10
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ' With the shape check off, the larger of the computed and default factor is printed. For
        ' example, 1.15 against 1.00 prints "1.15". With the check on, the default is always
        ' printed.
        If maincad.Check形状割増.Checked = False Then
            ' Index n of TanpenWarimasi and DfTanpenWarimasi is storey n. The same larger-of rule
            ' repeats for storeys 2 and 3 below.
            If TanpenWarimasi(1) > DfTanpenWarimasi(1) Then
                W = "１階： " & Format(TanpenWarimasi(1), "0.00")
            Else
                W = "１階： " & Format(DfTanpenWarimasi(1), "0.00")
            End If
        Else
            W = "１階： " & Format(DfTanpenWarimasi(1), "0.00")
        End If

        ' A single-storey building prints only the first-floor factor.
        If Kaidate = 0 Then
        Else

            If maincad.Check形状割増.Checked = False Then
                If TanpenWarimasi(2) > DfTanpenWarimasi(2) Then
                    W = W & "　　　　２階： " & Format(TanpenWarimasi(2), "0.00")
                Else
                    W = W & "　　　　２階： " & Format(DfTanpenWarimasi(2), "0.00")
                End If
            Else
                W = W & "　　　　２階： " & Format(DfTanpenWarimasi(2), "0.00")
            End If
            ' Two storeys stop after the 2nd-floor factor. The label below is shared by all storey
            ' counts.
            If Kaidate = 1 Then
                ' Two-storey buildings jump past the third-floor text to the shared draw step.
                GoTo Seki_syu
            End If

            If maincad.Check形状割増.Checked = False Then
                If TanpenWarimasi(3) > DfTanpenWarimasi(3) Then
                    W = W & "　　　　３階： " & Format(TanpenWarimasi(3), "0.00")
                Else
                    W = W & "　　　　３階： " & Format(DfTanpenWarimasi(3), "0.00")
                End If

            Else
                W = W & "　　　　３階： " & Format(DfTanpenWarimasi(3), "0.00")
            End If

        End If
' Every storey count reaches this point with W holding one, two or three factors joined by wide
' spaces.
Seki_syu:
        Wx = PLeft + 55
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        ElseIf Siyoban5 = "" Or PrintkakuninChk9 <> 42 Then
            ' Same gate pattern, requiring PrintkakuninChk9 to be 42.
            Exit Sub
        End If

        InjiTop = InjiTop + 3
        W = "積　　雪"
        Wx = PLeft + 10
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ' Only 1 and 2 set W. Any other TasetuTiku reprints the row heading, and no snow depth is
        ' shown.
        If TasetuTiku = 1 Then
            W = "一般地域"
        End If
        If TasetuTiku = 2 Then
            W = "多雪地域"
        End If
        Wx = PLeft + 55
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        If TasetuTiku = 2 Then
            ' With the extra snow columns the depth moves left to 90 so the unit weight fits at
            ' 125.
            If TaiShindan = 2 And TairyokuKeisan = 1 Then
                ' Depth is shown with two decimals and a metre unit. For example, 1.5 prints
                ' "最深積雪量 = 1.50 m".
                W = "最深積雪量 = " & Format(SekisetuHukasa, "0.00") & " m"
                Wx = PLeft + 90
                Wy = InjiTop - TextSize.Height / 2
                g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

                W = "単位積雪重量 = " & Format(SekisetuTaniJ, "0.00") & " kN/m･㎡"
                Wx = PLeft + 125
                Wy = InjiTop - TextSize.Height / 2
                g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)
            Else
                W = "最深積雪量 = " & Format(SekisetuHukasa, "0.00") & " m"
                Wx = PLeft + 100
                Wy = InjiTop - TextSize.Height / 2
                g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)
            End If
        End If

        ' These sub-rows depend only on TaiShindan and TairyokuKeisan, not on TasetuTiku. They are
        ' drawn for ordinary-snow areas too.
        If TaiShindan = 2 And TairyokuKeisan = 1 Then

            ' Same stricter gate as the TaiShindan = 2 branch above, here reusing PrintkakuninChk3
            ' and its expected 47.
            If (Not PTypeChk = 859746225) And (Not PTypeChk = 759746315) Then
                If Siyoban5 = "" Or PrintkakuninChk3 <> 47 Then
                    Exit Sub
                End If
            End If

            InjiTop = InjiTop + 3
            ' The short rule starting at 45 keeps these sub-rows inside the value column.
            g.DrawLine(PenW1, PLeft + 45, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3

            ' Slope is stored as a ratio and shown in 寸 by multiplying by 10. For example, 0.4
            ' prints "4.00 寸".
            W = "屋根勾配 = " & Format(SekisetuYane * 10, "0.00") & " 寸"
            Wx = PLeft + 55
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            ' The eave projection alone uses three decimals. For example, 0.6 prints "0.600 m".
            W = "軒の出 = " & Format(SekisetuNoki, "0.000") & " m"
            Wx = PLeft + 90
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            W = "積雪割増荷重 = " & Format(SekisetuTuika, "0.00") & " kN/㎡"
            Wx = PLeft + 125
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            InjiTop = InjiTop + 3
            g.DrawLine(PenW1, PLeft + 45, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3
            ' The reduction factor takes the whole sub-row from column 55, and a 3.5-style extra
            ' line is not used here.
            W = "地震力と同時に作用する場合の低減係数 : " & Format(SekisetuJisin, "0.00")
            Wx = PLeft + 55
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)
        End If

        ' Closes the snow row, or its last sub-row when the extra snow rows were drawn.
        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        ElseIf Siyoban5 = "" Or PrintkakuninChk8 <> 19 Then
            ' Same gate pattern, requiring PrintkakuninChk8 to be 19.
            Exit Sub
        End If

        InjiTop = InjiTop + 3
        W = "基礎形式"
        Wx = PLeft + 10
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ' Switches to the proportional variant of the print font only for the numeral glyph. The
        ' base font must be restored afterwards, as the next rows assume it.
        If InsatuFont = "ＭＳ ゴシック" Then
            ' This replaces PrintFont with the proportional face of the same family and size
            ' before the one-character numeral is drawn.
            PrintFont = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Regular)
        Else
            PrintFont = New Font("ＭＳ Ｐ明朝", FontSize, FontStyle.Regular)
        End If
        ' Only the last character of the label is printed.
        W = Strings.Right(maincad.Label基礎仕様.Text, 1)
        ' Only this character uses the proportional font. The text keeps the centring from the
        ' earlier glyph measure.
        Wx = PLeft + 55
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ' Without this reset, the foundation-type text at 100 and the rows below would print in
        ' the proportional face.
        PrintFont = New Font(InsatuFont, FontSize, FontStyle.Regular)

        ' The radio groups are tested in order; the last checked one sets W.
        If maincad.Radio基礎鉄筋１.Checked = True Or maincad.Radio基礎鉄筋２.Checked = True Then
            ' Later matches overwrite earlier ones. For example, rebar and cobblestone both
            ' checked print "玉石基礎". With no radio checked, W still holds the numeral and it prints
            ' again at 100.
            W = "鉄筋コンクリート基礎"
        End If

        If maincad.Radio基礎無筋１.Checked = True Or maincad.Radio基礎無筋２.Checked = True Then
            W = "無筋コンクリート基礎"
        End If

        If maincad.Radio基礎玉石１.Checked = True Or maincad.Radio基礎玉石２.Checked = True Then
            W = "玉石基礎"
        End If
        If maincad.Radio基礎その他.Checked = True Then
            W = "その他の基礎"
        End If
        Wx = PLeft + 100
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The floor-spec row exists only for TaiShindan = 1, so the gate inside always passes for
        ' the four recognised codes.
        If TaiShindan = 1 Then

            If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
            ElseIf Siyoban5 = "" Or PrintkakuninChk7 <> 57 Then
                Exit Sub
            End If
            'type=859746225 …一般・精密耐震・整理
            'type=759746315 …一般・精密耐震・概要

            InjiTop = InjiTop + 3
            W = "床 仕 様"
            Wx = PLeft + 10
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            ' Proportional font for the numeral only, restored after the numeral is drawn.
            If InsatuFont = "ＭＳ ゴシック" Then
                PrintFont = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Regular)
            Else
                PrintFont = New Font("ＭＳ Ｐ明朝", FontSize, FontStyle.Regular)
            End If

            ' WYukaSiyo 1 to 3 map to Roman numerals in the proportional font. The matching
            ' descriptive text follows in the base font.
            If WYukaSiyo = 1 Then
                W = "Ⅰ"
            End If
            If WYukaSiyo = 2 Then
                W = "Ⅱ"
            End If
            If WYukaSiyo = 3 Then
                W = "Ⅲ"
            End If
            Wx = PLeft + 55
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            PrintFont = New Font(InsatuFont, FontSize, FontStyle.Regular)

            If WYukaSiyo = 1 Then
                W = "合板"
            End If
            If WYukaSiyo = 2 Then
                W = "火打ち＋荒板"
            End If
            If WYukaSiyo = 3 Then
                W = "火打ちなし"
            End If
            ' The void note is appended to whichever text W holds. For example, 1 with the flag
            ' set prints "合板（4m以上の吹抜有り）".
            If WYukaSiyoHukinuke = True Then
                W = W & "（4m以上の吹抜有り）"
            End If
            Wx = PLeft + 100
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            InjiTop = InjiTop + 3
            g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)
        End If

        ' Val of empty or non-numeric text is 0, so a blank column size hides this row even for
        ' the traditional method.
        If TaiShindanKOHO = 2 And Val(EhimeSyosiki(53)) > 0 Then
            InjiTop = InjiTop + 3
            W = "柱 仕 様"
            Wx = PLeft + 10
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            W = "主要な柱径 = " & EhimeSyosiki(53) & " cm 以上"
            Wx = PLeft + 55
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            InjiTop = InjiTop + 3
            g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)
        End If

        InjiTop = InjiTop + 3
        W = "接合部仕様"
        Wx = PLeft + 10
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ' The joint text is drawn in the proportional font. The base font is restored only after
        ' the whole TaiShindan block.
        If InsatuFont = "ＭＳ ゴシック" Then
            PrintFont = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Regular)
        Else
            PrintFont = New Font("ＭＳ Ｐ明朝", FontSize, FontStyle.Regular)
        End If

        ' TaiShindan = 1 prints a single joint line from WWSetugoNo(1), with no storey prefix.
        If TaiShindan = 1 Then
            If WWSetugoNo(1) = 1 Then
                W = "Ⅰ：平12建告1460号に適合する仕様"
            End If
            If WWSetugoNo(1) = 2 Then
                W = "Ⅱ：羽子板ﾎﾞﾙﾄ、山形ﾌﾟﾚｰﾄVP、かど金物CP-T、CP-L、込み栓"
            End If
            If WWSetugoNo(1) = 3 Then
                W = "Ⅲ：ほぞ差し、釘打ち、かすがい等（構面の両端が、通し柱の場合）"
            End If
            If WWSetugoNo(1) = 4 Then
                W = "Ⅳ：ほぞ差し、釘打ち、かすがい等"
            End If
            Wx = PLeft + 55
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)
        Else
            ' Same stricter gate, reusing PrintkakuninChk7 and its expected 57 from the floor-spec
            ' gate.
            If (Not PTypeChk = 859746225) And (Not PTypeChk = 759746315) Then
                If Siyoban5 = "" Or PrintkakuninChk7 <> 57 Then
                    Exit Sub
                End If
            End If

            ' For three storeys the lines are drawn top storey first: third, then second, then
            ' first, each 4 apart. Two storeys skip the third-floor line.
            If Kaidate = 1 Then
            Else
                If Kaidate = 0 Then
                    W = ""
                    ' A single storey jumps past the second-floor line as well and reaches the
                    ' first-floor text with an empty prefix.
                    GoTo kari_syu1
                End If
                If WWSetugoNo(3) = 1 Then
                    W = "３階　Ⅰ：平12建告1460号に適合する仕様"
                End If
                If WWSetugoNo(3) = 2 Then
                    W = "３階　Ⅱ：羽子板ﾎﾞﾙﾄ、山形ﾌﾟﾚｰﾄVP、かど金物CP-T、CP-L、込み栓"
                End If
                If WWSetugoNo(3) = 3 Then
                    W = "３階　Ⅲ：ほぞ差し、釘打ち、かすがい等（構面の両端が、通し柱の場合）"
                End If
                If WWSetugoNo(3) = 4 Then
                    W = "３階　Ⅳ：ほぞ差し、釘打ち、かすがい等"
                End If
                Wx = PLeft + 55
                Wy = InjiTop - TextSize.Height / 2
                g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

                ' Moves down 4 inside the same row, so several storey lines share one table row
                ' with no rule between them.
                InjiTop = InjiTop + 4
            End If
            If WWSetugoNo(2) = 1 Then
                W = "２階　Ⅰ：平12建告1460号に適合する仕様"
            End If
            If WWSetugoNo(2) = 2 Then
                W = "２階　Ⅱ：羽子板ﾎﾞﾙﾄ、山形ﾌﾟﾚｰﾄVP、かど金物CP-T、CP-L、込み栓"
            End If
            If WWSetugoNo(2) = 3 Then
                W = "２階　Ⅲ：ほぞ差し、釘打ち、かすがい等（構面の両端が、通し柱の場合）"
            End If
            If WWSetugoNo(2) = 4 Then
                W = "２階　Ⅳ：ほぞ差し、釘打ち、かすがい等"
            End If
            Wx = PLeft + 55
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            InjiTop = InjiTop + 4
            ' The storey prefix is set only on the fall-through path. The GoTo path enters the
            ' label with W empty.
            W = "１階　"
kari_syu1:
            If WWSetugoNo(1) = 1 Then
                W = W & "Ⅰ：平12建告1460号に適合する仕様"
            End If
            If WWSetugoNo(1) = 2 Then
                W = W & "Ⅱ：羽子板ﾎﾞﾙﾄ、山形ﾌﾟﾚｰﾄVP、かど金物CP-T、CP-L、込み栓"
            End If
            If WWSetugoNo(1) = 3 Then
                W = W & "Ⅲ：ほぞ差し、釘打ち、かすがい等（構面の両端が、通し柱の場合）"
            End If
            If WWSetugoNo(1) = 4 Then
                W = W & "Ⅳ：ほぞ差し、釘打ち、かすがい等"
            End If
            Wx = PLeft + 55
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)
        End If

        ' The base font is restored for both TaiShindan branches, after the joint text was drawn
        ' in the proportional face.
        PrintFont = New Font(InsatuFont, FontSize, FontStyle.Regular)

        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        W = "１階非木造割増"
        Wx = PLeft + 10
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ' Exact comparisons against 1 and 1.2. Any other multiplier reprints the row heading.
        If KonKozoWarimasi = 1 Then
            W = "１階が鉄骨造または鉄筋コンクリート造ではない　割増係数 = 1.0"
        End If
        If KonKozoWarimasi = 1.2 Then
            W = "１階が鉄骨造または鉄筋コンクリート造である　割増係数 = 1.2"
        End If
        Wx = PLeft + 55
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        ElseIf Siyoban5 = "" Or PrintkakuninChk2 <> 35 Then
            ' Same gate pattern, requiring PrintkakuninChk2 to be 35.
            Exit Sub
        End If

        InjiTop = InjiTop + 3
        W = "壁耐力低減係数"
        Wx = PLeft + 10
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)


        ' The two Boolean tests are complementary, so one of the two texts is always chosen.
        If JokaiChk1 = True Then
            W = "存在する壁位置の階数で、耐力低減係数を採用する。"
        End If
        If JokaiChk1 = False Then
            W = "どの位置の壁でも、階数に応じた耐力低減係数とする。"
        End If
        Wx = PLeft + 55
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        W = "壁長900mm未満の対応"
        Wx = PLeft + 10
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ' Miman900Chk takes precedence. DFRenkabe is consulted only when short walls are not all
        ' counted.
        If Miman900Chk = True Then
            W = "全ての長さで、耐力を計算する。"
        Else
            If DFRenkabe = True Then
                W = "900mm未満でも壁が連続している場合、耐力を計算する。"
            Else
                W = "900mm未満の場合、耐力として計算しない。"
            End If
        End If
        Wx = PLeft + 55
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ' Closes the settings table: thick bottom and outer sides from InjiWW1 down, and a thin
        ' divider at 45 between labels and values.
        PenW1.Width = 0.3
        ' Thick bottom edge of the settings table, which becomes the line the area table starts
        ' below.
        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(PenW1, PLeft, InjiWW1, PLeft, InjiTop)                  '線
        g.DrawLine(PenW1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)      '線
        PenW1.Width = 0.1
        ' The label divider spans the full settings table, including any multi-line rows.
        g.DrawLine(PenW1, PLeft + 45, InjiWW1, PLeft + 45, InjiTop)        '線

        ' Starts the floor-area table. Storey columns are centred at 67.5, 112.5 and 157.5,
        ' between dividers at 45, 90, 135 and 180.
        PenW1.Width = 0.3
        ' The area table starts 2 below the settings table, and InjiWW1 now marks its top.
        InjiTop = InjiTop + 2
        InjiWW1 = InjiTop
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)

        FontSize = 9
        ' FontSize is still 9 here, so this rebuild gives the same base font as before.
        PrintFont = New Font(InsatuFont, FontSize, FontStyle.Regular)

        InjiTop = InjiTop + 3
        W = "１階"
        ' The storey header is centred in its column. For example, a text width of 8 gives Wx =
        ' PLeft + 67.5 - 4 = PLeft + 63.5.
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        Wx = PLeft + 67.5 - TextSize.Width / 2
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ' Headers stop at the highest existing storey, and the columns to its right stay empty.
        If Kaidate = 0 Then
            GoTo Kara_ha_Syuu
        End If
        W = "２階"
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        Wx = PLeft + 112.5 - TextSize.Width / 2
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        If Kaidate = 1 Then
            GoTo Kara_ha_Syuu
        End If
        W = "３階"
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        Wx = PLeft + 157.5 - TextSize.Width / 2
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

Kara_ha_Syuu:
        InjiTop = InjiTop + 3
        ' The pen is still 0.3 from the table top. Until the area table's closing border, its
        ' inner rules and this diagonal are drawn at the thick width.
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)    '線結合部
        ' Diagonal from the top-left corner to 45 across the header cell.
        g.DrawLine(PenW1, PLeft, InjiWW1, PLeft + 45, InjiTop)                 '線 結合部
        InjiTop = InjiTop + 3
        ' Area labels start at 5, not 10, leaving room between the diagonal header cell and the
        ' unit text right-aligned at 42.
        W = "必要耐力用床面積"
        Wx = PLeft + 5
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)
        W = "(㎡)"
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        ' Subtracting the full width right-aligns "(㎡)" at PLeft + 42, 3 units left of the divider
        ' at 45.
        Wx = PLeft + 42 - TextSize.Width
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        W = Format(TyokuYukaMenseki(1), "0.00") & " "
        ' Right-aligns the value. The text is padded to 10 characters and its right edge placed at
        ' the column edge. For example, "12.50 " (6 chars) gets 4 leading spaces. Text longer than
        ' 10 characters makes Space raise an error and ends in PrintError.
        W = Space(10 - Len(W)) & W
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        ' Storey values end at 75, 120 and 165, which is 7.5 right of each column's centre, so the
        ' padded figures line up by their right edges.
        Wx = PLeft + 75 - TextSize.Width
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        If Kaidate = 0 Then
            GoTo Kara_ha_Syuu2
        End If
        W = Format(TyokuYukaMenseki(2), "0.00") & " "
        W = Space(10 - Len(W)) & W
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        Wx = PLeft + 120 - TextSize.Width
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        If Kaidate = 1 Then
            GoTo Kara_ha_Syuu2
        End If
        W = Format(TyokuYukaMenseki(3), "0.00") & " "
        W = Space(10 - Len(W)) & W
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        Wx = PLeft + 165 - TextSize.Width
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

Kara_ha_Syuu2:
        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)    '線結合部
        ' A second rule 0.5 below makes a double line under the required-area row.
        InjiTop = InjiTop + 0.5
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)    '線結合部

        InjiTop = InjiTop + 3
        W = "小屋裏物置面積"
        ' The row label is measured here, so its height sets TextSize until the unit text is
        ' measured just after.
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        Wx = PLeft + 5
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        W = "(㎡)"
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        Wx = PLeft + 42 - TextSize.Width
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        W = Format(TyokuKoyaMenseki(1), "0.00") & " "
        W = Space(10 - Len(W)) & W
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        Wx = PLeft + 75 - TextSize.Width
        Wy = InjiTop - TextSize.Height / 2
        ' The bracketed figure is appended after Wx was measured from the number alone. The number
        ' stays right-aligned and the bracket runs past the column edge.
        If TairyokuKeisan = 1 And TyokuKoyaMenseki(1) > 0 Then
            ' The bracket shows HituyoQD(n, 18) for storey n. It appears only with TairyokuKeisan
            ' = 1 and a positive attic area, matching the footnote test after the table.
            W = W & "(" & Format(HituyoQD(1, 18), "0.00") & ")"
        End If
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        If Kaidate = 0 Then
            GoTo Kara_ha_Syuu3
        End If
        W = Format(TyokuKoyaMenseki(2), "0.00") & " "
        W = Space(10 - Len(W)) & W
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        Wx = PLeft + 120 - TextSize.Width
        Wy = InjiTop - TextSize.Height / 2
        If TairyokuKeisan = 1 And TyokuKoyaMenseki(2) > 0 Then
            W = W & "(" & Format(HituyoQD(2, 18), "0.00") & ")"
        End If
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        If Kaidate = 1 Then
            GoTo Kara_ha_Syuu3
        End If
        W = Format(TyokuKoyaMenseki(3), "0.00") & " "
        W = Space(10 - Len(W)) & W
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        Wx = PLeft + 165 - TextSize.Width
        Wy = InjiTop - TextSize.Height / 2
        If TairyokuKeisan = 1 And TyokuKoyaMenseki(3) > 0 Then
            W = W & "(" & Format(HituyoQD(3, 18), "0.00") & ")"
        End If
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

Kara_ha_Syuu3:
        ' Single-storey buildings skip both the balcony row and the overhang row.
        If Kaidate = 0 Then
            GoTo Kara_ha_Syuu4
        End If
        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)    '線結合部
        InjiTop = InjiTop + 3
        W = "バルコニー面積"
        Wx = PLeft + 5
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        W = "(㎡)"
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        Wx = PLeft + 42 - TextSize.Width
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        If Kaidate = 0 Then
            W = "---- "
            TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
            Wx = PLeft + 75 - TextSize.Width
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ElseIf Kaidate = 1 Then
            ' For two storeys, storey 1 shows its balcony area and storey 2 shows dashes. For
            ' three storeys, storeys 1 and 2 show values and storey 3 shows dashes.
            W = Format(TyokuBalMenseki(1), "0.00") & " "
            W = Space(10 - Len(W)) & W
            TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
            Wx = PLeft + 75 - TextSize.Width
            Wy = InjiTop - TextSize.Height / 2
            If TairyokuKeisan = 1 And TyokuBalMenseki(1) > 0 Then
                ' HituyoQD(n, 17) is bracketed after the balcony figure under the same condition
                ' used for the attic figure.
                W = W & "(" & Format(HituyoQD(1, 17), "0.00") & ")"
            End If
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            W = "---- "
            TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
            Wx = PLeft + 120 - TextSize.Width
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ElseIf Kaidate = 2 Then
            W = Format(TyokuBalMenseki(1), "0.00") & " "
            W = Space(10 - Len(W)) & W
            TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
            Wx = PLeft + 75 - TextSize.Width
            Wy = InjiTop - TextSize.Height / 2
            If TairyokuKeisan = 1 And TyokuBalMenseki(1) > 0 Then
                W = W & "(" & Format(HituyoQD(1, 17), "0.00") & ")"
            End If
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            W = Format(TyokuBalMenseki(2), "0.00") & " "
            W = Space(10 - Len(W)) & W
            TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
            Wx = PLeft + 120 - TextSize.Width
            Wy = InjiTop - TextSize.Height / 2
            If TairyokuKeisan = 1 And TyokuBalMenseki(2) > 0 Then
                W = W & "(" & Format(HituyoQD(2, 17), "0.00") & ")"
            End If
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            W = "---- "
            TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
            Wx = PLeft + 165 - TextSize.Width
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        End If

        If Kaidate = 0 Then
            GoTo Kara_ha_Syuu4
        End If
        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)    '    線結合部
        InjiTop = InjiTop + 3
        W = "オーバーハング面積"
        Wx = PLeft + 5
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        W = "(㎡)"
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        Wx = PLeft + 42 - TextSize.Width
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ' Overhang uses the same layout as the balcony row: values for the lower storeys and
        ' dashes for the top one, with no bracketed figure.
        If Kaidate = 1 Then
            W = Format(TyokuOHMenseki(1), "0.00") & " "
            W = Space(10 - Len(W)) & W
            TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
            Wx = PLeft + 75 - TextSize.Width
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            W = "---- "
            TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
            Wx = PLeft + 120 - TextSize.Width
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ElseIf Kaidate = 2 Then
            W = Format(TyokuOHMenseki(1), "0.00") & " "
            W = Space(10 - Len(W)) & W
            TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
            Wx = PLeft + 75 - TextSize.Width
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            W = Format(TyokuOHMenseki(2), "0.00") & " "
            W = Space(10 - Len(W)) & W
            TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
            Wx = PLeft + 120 - TextSize.Width
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            W = "---- "
            TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
            Wx = PLeft + 165 - TextSize.Width
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        End If

Kara_ha_Syuu4:
        ' The porch row appears for every storey count. Storey 1 has a value and the higher storey
        ' columns show dashes.
        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)    '線結合部
        InjiTop = InjiTop + 3
        W = "ポーチ面積"
        Wx = PLeft + 5
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        W = "(㎡)"
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        Wx = PLeft + 42 - TextSize.Width
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        W = Format(TyokuPochMenseki(1), "0.00") & " "
        W = Space(10 - Len(W)) & W
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        Wx = PLeft + 75 - TextSize.Width
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        If Kaidate = 0 Then
            GoTo Kara_ha_Syuu6
        End If
        W = "---- "
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        Wx = PLeft + 120 - TextSize.Width
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        If Kaidate = 1 Then
            GoTo Kara_ha_Syuu6
        End If

        W = "---- "
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        Wx = PLeft + 165 - TextSize.Width
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

Kara_ha_Syuu6:
        ' Void areas need an upper storey, so single-storey buildings skip this row.
        If Kaidate = 0 Then
            GoTo Kara_ha_Syuu7
        End If
        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)    '    線結合部
        InjiTop = InjiTop + 3
        W = "吹抜面積"
        Wx = PLeft + 5
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        W = "(㎡)"
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        Wx = PLeft + 42 - TextSize.Width
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ' In the void row storey 1 always shows dashes, and only storeys 2 and 3 carry figures.
        If Kaidate = 1 Then
            W = "---- "
            TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
            Wx = PLeft + 75 - TextSize.Width
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            W = Format(TyokuHukiMenseki(2), "0.00") & " "
            W = Space(10 - Len(W)) & W
            TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
            Wx = PLeft + 120 - TextSize.Width
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ElseIf Kaidate = 2 Then
            W = "---- "
            TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
            Wx = PLeft + 75 - TextSize.Width
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            W = Format(TyokuHukiMenseki(2), "0.00") & " "
            W = Space(10 - Len(W)) & W
            TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
            Wx = PLeft + 120 - TextSize.Width
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            W = Format(TyokuHukiMenseki(3), "0.00") & " "
            W = Space(10 - Len(W)) & W
            TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
            Wx = PLeft + 165 - TextSize.Width
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        End If

Kara_ha_Syuu7:
        ' The "考慮無面積" rows appear only when storey 2 or 3 has a non-zero value.
        If TyokuKoryoMenseki(2) = 0 And TyokuKoryoMenseki(3) = 0 Then
            ' Skipping here also skips the substitution row, whose condition is tested only after
            ' this one.
            GoTo Kara_ha_Syuu8    '線結合部
        End If
        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)        '線結合部
        InjiTop = InjiTop + 3
        W = "考慮無面積"
        Wx = PLeft + 5
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        W = "(㎡)"
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        Wx = PLeft + 42 - TextSize.Width
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        If Kaidate = 1 Then
            W = "---- "
            TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
            Wx = PLeft + 75 - TextSize.Width
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            ' The figure is bracketed unless area consideration is on and TairyokuKeisan is above
            ' 1. The substitution row below uses the same two conditions.
            If YukamensekiKoryoChk = True And TairyokuKeisan > 1 Then
                ' Both forms have the same length. For example, 2.5 gives "2.50 " or "(2.50)",
                ' both 6 characters, so the padding keeps them right-aligned alike.
                W = Format(TyokuKoryoMenseki(2), "0.00") & " "
            Else
                W = "(" & Format(TyokuKoryoMenseki(2), "0.00") & ")"
            End If
            W = Space(10 - Len(W)) & W
            TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
            Wx = PLeft + 120 - TextSize.Width
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ElseIf Kaidate = 2 Then
            W = "---- "
            TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
            Wx = PLeft + 75 - TextSize.Width
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            If YukamensekiKoryoChk = True And TairyokuKeisan > 1 Then
                W = Format(TyokuKoryoMenseki(2), "0.00") & " "
            Else
                W = "(" & Format(TyokuKoryoMenseki(2), "0.00") & ")"
            End If
            W = Space(10 - Len(W)) & W
            TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
            Wx = PLeft + 120 - TextSize.Width
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            If YukamensekiKoryoChk = True And TairyokuKeisan > 1 Then
                W = Format(TyokuKoryoMenseki(3), "0.00") & " "
            Else
                W = "(" & Format(TyokuKoryoMenseki(3), "0.00") & ")"
            End If
            W = Space(10 - Len(W)) & W
            TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
            Wx = PLeft + 165 - TextSize.Width
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        End If
        ' The substitution row is drawn only when YukamensekiKoryoChk is True and TairyokuKeisan
        ' is not 1.
        If YukamensekiKoryoChk = False Then
            ' Both tests jump to the same label, so either condition alone hides the substitution
            ' row.
            GoTo Kara_ha_Syuu8
        End If
        If TairyokuKeisan = 1 Then
            GoTo Kara_ha_Syuu8
        End If

        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)        '線結合部
        InjiTop = InjiTop + 3
        W = "考慮無置換面積"
        Wx = PLeft + 5
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        W = "(㎡)"
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        Wx = PLeft + 42 - TextSize.Width
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        If Kaidate = 1 Then
            ' Substitution figures go in the lower storey columns and dashes in the top storey
            ' column, the reverse of the void row.
            W = Format(TyokuKoryoHoseiMenseki(1), "0.00") & " "
            ' A positive replacement area is printed with a leading minus. For example, 3.20
            ' prints as "-3.20 ".
            If TyokuKoryoHoseiMenseki(1) > 0 Then
                ' Zero or negative areas get no sign. For example, 0 prints "0.00 " and 3.2 prints
                ' "-3.20 ".
                W = "-" & W
            End If
            W = Space(10 - Len(W)) & W
            TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
            Wx = PLeft + 75 - TextSize.Width
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            W = "---- "
            TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
            Wx = PLeft + 120 - TextSize.Width
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ElseIf Kaidate = 2 Then
            W = Format(TyokuKoryoHoseiMenseki(1), "0.00") & " "
            If TyokuKoryoHoseiMenseki(1) > 0 Then
                W = "-" & W
            End If
            W = Space(10 - Len(W)) & W
            TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
            Wx = PLeft + 75 - TextSize.Width
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            W = Format(TyokuKoryoHoseiMenseki(2), "0.00") & " "
            If TyokuKoryoHoseiMenseki(2) > 0 Then
                W = "-" & W
            End If
            W = Space(10 - Len(W)) & W
            TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
            Wx = PLeft + 120 - TextSize.Width
            Wy = InjiTop - TextSize.Height / 2

            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            W = "---- "
            TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
            Wx = PLeft + 165 - TextSize.Width
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        End If

Kara_ha_Syuu8:
        ' Closes the last area row drawn, whichever of the optional rows were included.
        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)    '線結合部

        ' Gate before the diagnosis floor area. Failing it leaves the area table without its
        ' bottom border.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        ElseIf Siyoban5 = "" Or PrintkakuninChk4 <> 88 Then
            ' Same gate pattern, reusing PrintkakuninChk4 and its expected 88.
            Exit Sub
        End If

        InjiTop = InjiTop + 3
        W = "診断床面積"
        Wx = PLeft + 5
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        W = "(㎡)"
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        Wx = PLeft + 42 - TextSize.Width
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ' The diagnosis floor area uses the same right-aligned layout as the required-area row,
        ' with one value for each existing storey.
        W = Format(TyokuSinseiMenseki(1), "0.00") & " "
        W = Space(10 - Len(W)) & W
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        Wx = PLeft + 75 - TextSize.Width
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        If Kaidate = 0 Then
            GoTo Kara_ha_Syuu9
        End If
        W = Format(TyokuSinseiMenseki(2), "0.00") & " "
        W = Space(10 - Len(W)) & W
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        Wx = PLeft + 120 - TextSize.Width
        Wy = InjiTop - TextSize.Height / 2

        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        If Kaidate = 1 Then
            GoTo Kara_ha_Syuu9
        End If
        W = Format(TyokuSinseiMenseki(3), "0.00") & " "
        W = Space(10 - Len(W)) & W
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        Wx = PLeft + 165 - TextSize.Width
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

Kara_ha_Syuu9:
        ' Thick bottom and outer sides close the area table from InjiWW1, the top recorded before
        ' the storey headers.
        PenW1.Width = 0.3
        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(PenW1, PLeft, InjiWW1, PLeft, InjiTop)                  '線
        g.DrawLine(PenW1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)      '線
        PenW1.Width = 0.1

        g.DrawLine(PenW1, PLeft + 45, InjiWW1, PLeft + 45, InjiTop)        '線

        ' The dividers at 90 and 135 are drawn for every storey count, so a single-storey table
        ' keeps its empty columns.
        g.DrawLine(PenW1, PLeft + 90, InjiWW1, PLeft + 90, InjiTop)    '線

        g.DrawLine(PenW1, PLeft + 135, InjiWW1, PLeft + 135, InjiTop)    '線

        ' The footnote is tied to HituyoQD(1,17), (2,17), (1,18), (2,18) and (3,18), the figures
        ' that may be printed in brackets above.
        If TairyokuKeisan = 1 And (HituyoQD(1, 17) > 0 Or HituyoQD(1, 18) > 0 Or HituyoQD(2, 18) > 0 Or HituyoQD(2, 17) > 0 Or HituyoQD(3, 18) > 0) Then
            ' The footnote hangs below the table border, indented to 45, and 2 more units are
            ' added after it.
            InjiTop = InjiTop + 3
            W = "※()内面積は、補正していない実面積で、支持重量の計算時に使用します。"
            Wx = PLeft + 45
            Wy = InjiTop - TextSize.Height / 2
            g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)
            InjiTop = InjiTop + 2
        End If

        ' The substitution note is printed only under the same conditions as the substitution row:
        ' a non-zero void area above, area consideration on, and TairyokuKeisan above 1.
        If TyokuKoryoMenseki(2) = 0 And TyokuKoryoMenseki(3) = 0 Then
        ElseIf YukamensekiKoryoChk = True And TairyokuKeisan > 1 Then
            If Kaidate = 1 Then
                InjiTop = InjiTop + 3
                W = "※考慮無置換面積とは、上階の考慮無面積から各階必要耐力係数の比率により算定します。"
                Wx = PLeft + 5
                Wy = InjiTop - TextSize.Height / 2
                g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)
                ' Lines inside the note are spaced 3.5 apart, closer than the 6-unit table rows.
                InjiTop = InjiTop + 3.5
                ' Worked example: SumKoryoMenseki(2) = 10, HituyoTAK(2) = 0.3, HituyoTAK(1) = 0.5
                ' gives 10 * (1 - 0.3/0.5) = 4.0000. HituyoTAK values are concatenated
                ' unformatted, so they print with whatever digits they hold.
                W = "　考慮無置換面積(吹抜等の開口部) ： " & Format((SumKoryoMenseki(2)), "0.0000") & " * (1-" & HituyoTAK(2) & "/" & HituyoTAK(1) & ") = " & Format((SumKoryoMenseki(2) * (1 - (HituyoTAK(2) / HituyoTAK(1)))), "0.0000")
                Wx = PLeft + 5
                Wy = InjiTop - TextSize.Height / 2
                g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            ElseIf Kaidate = 2 Then
                InjiTop = InjiTop + 3
                W = "※考慮無置換面積とは、上階の考慮無面積から各階必要耐力係数の比率により算定します。"
                Wx = PLeft + 5
                Wy = InjiTop - TextSize.Height / 2
                g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)
                InjiTop = InjiTop + 3.5
                ' For three storeys the first-floor line repeats the two-storey formula, now
                ' labelled as the first floor.
                W = "　１階考慮無置換面積(吹抜等の開口部) ： " & Format((SumKoryoMenseki(2)), "0.0000") & " * (1-" & HituyoTAK(2) & "/" & HituyoTAK(1) & ") = " & Format((SumKoryoMenseki(2) * (1 - (HituyoTAK(2) / HituyoTAK(1)))), "0.0000")
                Wx = PLeft + 5
                Wy = InjiTop - TextSize.Height / 2
                g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)
                InjiTop = InjiTop + 3.5
                ' Same formula one storey up. It uses storey 3 over storey 2 coefficients and the
                ' storey-3 total.
                W = "　２階考慮無置換面積(吹抜等の開口部) ： " & Format((SumKoryoMenseki(3)), "0.0000") & " * (1-" & HituyoTAK(3) & "/" & HituyoTAK(2) & ") = " & Format((SumKoryoMenseki(3) * (1 - (HituyoTAK(3) / HituyoTAK(2)))), "0.0000")
                Wx = PLeft + 5
                Wy = InjiTop - TextSize.Height / 2
                g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

            End If
            ' Adds extra space after the note. Together with the gap below, this separates the
            ' notes from the ground-class table.
            InjiTop = InjiTop + 2
        End If

        InjiTop = InjiTop + 2

        ' The ground-class table starts here. InjiWW1 is reset so its border starts at this rule.
        PenW1.Width = 0.3
        ' The pen is 0.3 again, so the top edge and the heading rule of this table are thick.
        InjiWW1 = InjiTop
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3
        W = "地　盤　の　説　明"
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        ' The heading is centred over the 180-wide table. For example, a width of 40 gives Wx =
        ' PLeft + 70.
        Wx = PLeft + ((180 - TextSize.Width) / 2)
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        PenW1.Width = 0.1
        InjiTop = InjiTop + 3
        ' InjiWW2 records the line under the heading. It is a shared member, so the value stays
        ' after this method returns.
        InjiWW2 = InjiTop
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)    '線結合部

        InjiTop = InjiTop + 3
        W = "第 １ 種 地 盤"
        ' The class label is measured again, so the selection box below fits this label's width.
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        Wx = PLeft + 10
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ' JibanSyurui 0, 1 and 2 box the class 1, 2 and 3 label. Other values box none.
        If JibanSyurui = 0 Then
            ' RectangleF keeps these Single values, so the 0.5 and 0.3 offsets are drawn as
            ' given.
            R.X = PLeft + 9.5
            ' The box starts 0.5 left of the label and is 1 wider, giving a 0.5 margin on each
            ' side. It extends 0.3 above and 0.3 below. For example, a label 20 × 4 gets a 21 ×
            ' 4.6 box.
            R.Y = InjiTop - 0.3 - TextSize.Height / 2
            R.Width = 1 + TextSize.Width
            R.Height = 0.6 + TextSize.Height
            g.DrawRectangle(PenW1, R.X, R.Y, R.Width, R.Height)
        End If
        W = "岩盤、硬質砂れき層その他主として第三紀以前の地層によって構成されているもの又は"
        Wx = PLeft + 49
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)
        InjiTop = InjiTop + 3.5
        W = "地盤周期等についての調査若しくは研究の結果に基づき、これと同程度の地盤周期を有"
        Wx = PLeft + 49
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)
        InjiTop = InjiTop + 3.5
        W = "すると認められるもの "
        Wx = PLeft + 49
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ' A thin rule separates the class rows. Its distance from the previous rule depends on how
        ' many description lines were drawn.
        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)    '線結合部

        InjiTop = InjiTop + 3
        W = "第 ２ 種 地 盤"
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        Wx = PLeft + 10
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        If JibanSyurui = 1 Then
            R.X = PLeft + 9.5
            R.Y = InjiTop - 0.3 - TextSize.Height / 2
            R.Width = 1 + TextSize.Width
            R.Height = 0.6 + TextSize.Height
            g.DrawRectangle(PenW1, R.X, R.Y, R.Width, R.Height)
        End If
        W = "第１種地盤及び第３種地盤以外のもの"
        Wx = PLeft + 49
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)    '線結合部

        InjiTop = InjiTop + 3
        W = "第 ３ 種 地 盤"
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        Wx = PLeft + 10
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        If JibanSyurui = 2 Then
            R.X = PLeft + 9.5
            R.Y = InjiTop - 0.3 - TextSize.Height / 2
            R.Width = 1 + TextSize.Width
            R.Height = 0.6 + TextSize.Height
            g.DrawRectangle(PenW1, R.X, R.Y, R.Width, R.Height)
        End If
        W = "腐植土、泥土その他これらに類するもので大部分が構成されている沖積層（盛土がある"
        Wx = PLeft + 49
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)
        InjiTop = InjiTop + 3.5
        W = "場合においてはこれを含む。）で、その深さがおおむね３０ｍ以上のもの、沼沢、泥海"
        Wx = PLeft + 49
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)
        InjiTop = InjiTop + 3.5
        W = "等を埋め立てた地盤の深さがおおむね３ｍ以上であり、かつ、これらで埋め立てられて"
        Wx = PLeft + 49
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)
        InjiTop = InjiTop + 3.5
        W = "からおおむね３０年経過していないもの又は地盤周期等についての調査若しくは研究の"
        Wx = PLeft + 49
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)
        InjiTop = InjiTop + 3.5
        W = "結果に基づき、これらと同程度の地盤周期を有すると認められるもの "
        Wx = PLeft + 49
        Wy = InjiTop - TextSize.Height / 2
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Black, Wx, Wy)

        ' Thick bottom and outer sides close the ground table from InjiWW1, the top reset for this
        ' table.
        PenW1.Width = 0.3
        InjiTop = InjiTop + 3
        g.DrawLine(PenW1, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(PenW1, PLeft, InjiWW1, PLeft, InjiTop)                  '線
        g.DrawLine(PenW1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)      '線
        PenW1.Width = 0.1
        ' Only the label divider is drawn in this table, because the description spans the rest of
        ' the width.
        g.DrawLine(PenW1, PLeft + 45, InjiWW1, PLeft + 45, InjiTop)        '線

        ' Keeps the normal path from falling into the error mark below.
        Exit Sub

PrintError:
        ' The error mark uses a fixed 72-point bold gothic face, whatever InsatuFont holds.
        FontSize = 72
        PrintFont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
        W = "Print Error"
        TextSize = g.MeasureString(W, PrintFont, 5000, Xf)
        ' The error mark uses a fixed x of 105 rather than PLeft, and a y relative to PTop.
        Wx = 105 - (TextSize.Width / 2)
        Wy = PTop + 140 - (TextSize.Height / 2)
        ' The silver mark is drawn over whatever part of the page was already drawn. InjiTop is
        ' not advanced, so a caller sees the cursor where the error happened.
        g.DrawString(W, PrintFont, System.Drawing.Brushes.Silver, Wx, Wy)
    End Sub
End Class
