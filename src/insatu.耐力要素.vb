Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '耐力要素
    Private Sub 耐力要素(ByVal g As Graphics)

        ' The font in f is disposed and rebuilt each time the size or face changes below (9, 8 or
        ' 7 points, or a proportional face for the spec row), so f always holds the one font that
        ' the next DrawString uses.
        Dim f As Font

        ' StartDanC and EndDanC bound the wall rows printed on this page; DanC is the loop
        ' counter, and its value after the loop is also used to find the height of the table.
        Dim StartDanC, EndDanC As Integer
        Dim DanC As Integer

        Dim FontSize As Single
        FontSize = 9
        ' The pen is shared by every rule in the table. Its width switches between 0.3 for the
        ' outer frame and the title rules and 0.1 for the inner rules.
        Dim pn As New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim brB = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        f = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)

        ' A default StringFormat is passed to every MeasureString call, so measured widths and
        ' heights are on the same basis for every column.
        Dim sf As New StringFormat
        Dim x1, y1 As Single
        Dim th(4) As Single


        ' Any runtime error from here on jumps to PError, which prints a large "Print Error" mark
        ' on the page in place of the rest of the table.
        On Error GoTo PError

        'PASSWORD CHK
        If PTypeChk <> 1 Then
            ' The helper-executable branch runs only when one of the two checker files sits in the
            ' application's startup folder. Without either file, the settings-based branch further
            ' down decides PTypeChk.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                ' Ta5work.DAT must exist in TempPath. If it is absent, PTypeChk falls to 1 and the
                ' form closes at the check after this block.
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then

                    Dim WWork1 As String
                    ' The work file is read as three lines in a fixed order: a mode string, the
                    ' USB identifier, and a date. The file is closed before the date is compared.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    WWork1 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Dim hhiyk As Date
                    hhiyk = LineInput(fileNO)
                    FileClose(fileNO)

                    ' The mode string selects which checker process must be running: the first
                    ' checker for one mode and the second for the other. Any other string sets
                    ' PTypeChk to 1.
                    If WWork1 = "一般耐震診断" Then
                        Dim p1 As System.Diagnostics.Process
                        ' The loop scans every running process by name. On the first match it sets
                        ' PTypeChk and jumps past the fallback assignment; if no match is found,
                        ' the loop ends and PTypeChk becomes 1.
                        For Each p1 In System.Diagnostics.Process.GetProcesses()
                            If p1.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff with "d" counts whole day boundaries between Datechk
                                ' and the file's date. Only a difference of 0 passes: 0 gives the
                                ' mode value, while 1 or -1 gives Abs = 1, which is not below 1,
                                ' so PTypeChk is 1.
                                If Math.Abs(DateDiff("d", Datechk, hhiyk)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo ProcChkEnd1
                            End If
                        Next
                        PTypeChk = 1
ProcChkEnd1:
                    ElseIf WWork1 = "精密耐震診断" Then
                        ' Mirror of the branch above, but for the second checker process and a
                        ' different accepted PTypeChk value. The same same-day rule on the stored
                        ' date applies.
                        Dim p1 As System.Diagnostics.Process
                        For Each p1 In System.Diagnostics.Process.GetProcesses()
                            If p1.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, hhiyk)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo ProcChkEnd2
                            End If
                        Next
                        PTypeChk = 1
ProcChkEnd2:

                    Else
                        PTypeChk = 1

                    End If


                Else
                    PTypeChk = 1
                End If


                '' パスワード無し　2013.02 175-
            Else

                ' Settings branch: the stored password is read from the registry-backed settings
                ' store. An empty value closes the form; otherwise the value is Base64-decoded and
                ' read as UTF-8 text.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim sBase64() As Byte = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(sBase64)

                ' The second stored value is decoded the same way only when present. An empty
                ' setting leaves PASSWORD3 empty.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                    'パスワードが無い場合
                Else
                    Dim sBase64Hash() As Byte = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(sBase64Hash)
                End If

                '桁数チェックパスワード読込
                Time_PASSWORD(0) = ""
                Dim hPass1 As String
                hPass1 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(hPass1) = 4 Then
                    Time_PASSWORD(0) = Mid(hPass1, TegWbb, TegWbb)
                End If
                hPass1 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(hPass1) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(hPass1, TegWbb, TegWbb)
                End If
                hPass1 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(hPass1) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(hPass1, TegWbb, TegWbb)
                End If
                hPass1 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(hPass1) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(hPass1, TegWbb, TegWbb)
                End If

                '保存期間付パスワード読込
                Time_PASSWORD(3) = ""
                ' Time_PASSWORD(3) is assembled from the ProNo01 to ProNo04 values under the
                ' current user's abkTaPw key, using the same 4-character rule and Mid slice as
                ' above. A missing key leaves it empty.
                Dim reg As Microsoft.Win32.RegistryKey
                reg = Microsoft.Win32.Registry.CurrentUser
                reg = reg.OpenSubKey(abkTaPw)
                If reg Is Nothing Then
                Else
                    ' GetValue returns Nothing for a missing value. Len(Nothing) is 0, so a
                    ' missing entry is skipped like a wrong-length one.
                    hPass1 = reg.GetValue("ProNo01")
                    If Len(hPass1) = 4 Then
                        Time_PASSWORD(3) = Mid(hPass1, TegWbb, TegWbb)
                    End If
                    hPass1 = reg.GetValue("ProNo02")
                    If Len(hPass1) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(hPass1, TegWbb, TegWbb)
                    End If
                    hPass1 = reg.GetValue("ProNo03")
                    If Len(hPass1) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(hPass1, TegWbb, TegWbb)
                    End If
                    hPass1 = reg.GetValue("ProNo04")
                    If Len(hPass1) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(hPass1, TegWbb, TegWbb)
                    End If
                End If

                ' PTypeChk is reset to 1 before PasswordCHK10 runs. Unless that routine changes
                ' it, the check on the next lines closes the form.
                PTypeChk = 1
                If PASSWORD1 <> "" Then PasswordCHK10()
            End If
            ' Both branches end here. Any path that left PTypeChk at 1 closes the form.
            If PTypeChk = 1 Then Me.Close()

        End If

        '**************************************************************************

        InjiTop = InjiTop + 5
        pn.Width = 0.3
        InjiWW1 = InjiTop
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 181, InjiTop)

        FontSize = 9
        f.Dispose() : f = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)

        ' Title row: the floor (MMkai 1 to 3) and the direction (HokoChk True gives X, False gives
        ' Y) choose one of six fixed titles. Any other MMkai value leaves W as it was.
        InjiTop = InjiTop + 3
        ' 階数
        If HokoChk = True Then
            If MMkai = 1 Then W = "１階　Ｘ方向　耐力要素計算"
            If MMkai = 2 Then W = "２階　Ｘ方向　耐力要素計算"
            If MMkai = 3 Then W = "３階　Ｘ方向　耐力要素計算"
        Else
            If MMkai = 1 Then W = "１階　Ｙ方向　耐力要素計算"
            If MMkai = 2 Then W = "２階　Ｙ方向　耐力要素計算"
            If MMkai = 3 Then W = "３階　Ｙ方向　耐力要素計算"
        End If

        Dim mSize As SizeF
        mSize = g.MeasureString(W, f, 5000, sf)
        ' The title is centred in a 180-unit band. For example, a measured width of 60 gives x1 =
        ' PLeft + (180 - 60) / 2 = PLeft + 60. The y value is shifted up by half the text height
        ' so the row is centred on InjiTop.
        x1 = PLeft + (180 - mSize.Width) / 2
        y1 = InjiTop - mSize.Height / 2
        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

        InjiTop = InjiTop + 3
        InjiWW3 = InjiTop
        InjiTop = InjiTop + 3

        '　座標
        If HokoChk = True Then W = "Ｙ座標" Else W = "Ｘ座標"
        mSize = g.MeasureString(W, f, 5000, sf)
        x1 = PLeft + 13 - mSize.Width
        y1 = InjiTop - mSize.Height / 2
        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

        If HokoChk = True Then W = "Ｘ座標" Else W = "Ｙ座標"
        mSize = g.MeasureString(W, f, 5000, sf)
        x1 = PLeft + 26 - mSize.Width
        y1 = InjiTop - mSize.Height / 2
        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)


        ' 壁仕様
        W = "仕　様"
        ' The remaining headings use right edges at 44, 62, 80, 98 and 118 from PLeft. The data
        ' rows below reuse these same edges, so moving a header means moving the matching data
        ' column too.
        mSize = g.MeasureString(W, f, 5000, sf)
        x1 = PLeft + 44 - mSize.Width
        y1 = InjiTop - mSize.Height / 2
        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

        ' 壁基準耐力
        W = "基準耐力"
        mSize = g.MeasureString(W, f, 5000, sf)
        x1 = PLeft + 62 - mSize.Width
        y1 = InjiTop - mSize.Height / 2
        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

        ' 壁長
        W = "壁　長"
        mSize = g.MeasureString(W, f, 5000, sf)
        x1 = PLeft + 80 - mSize.Width
        y1 = InjiTop - mSize.Height / 2
        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

        ' 接合部
        W = "接合部"
        mSize = g.MeasureString(W, f, 5000, sf)
        x1 = PLeft + 98 - mSize.Width
        y1 = InjiTop - mSize.Height / 2
        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

        '修正耐力
        W = "修正耐力"
        mSize = g.MeasureString(W, f, 5000, sf)
        x1 = PLeft + 118 - mSize.Width
        y1 = InjiTop - mSize.Height / 2
        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

        '耐力X
        If TairyokuKeisan <> 3 Then
            If HokoChk = True Then
                If TaiShindan = 1 Then
                    W = "耐力･Ｙ"
                Else
                    W = "耐力･Ｙ"
                End If
            Else
                If TaiShindan = 1 Then
                    W = "耐力･Ｘ"
                Else
                    W = "耐力･Ｘ"
                End If
            End If
            mSize = g.MeasureString(W, f, 5000, sf)
            x1 = PLeft + 138 - mSize.Width
            y1 = InjiTop - mSize.Height / 2
            g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)


            ' The same text is drawn again with its right edge at 178, so the 138 and 178 columns
            ' share the product label. The single axis letter is then placed at 154 between them.
            mSize = g.MeasureString(W, f, 5000, sf)
            x1 = PLeft + 178 - mSize.Width
            y1 = InjiTop - mSize.Height / 2
            g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

            If HokoChk = True Then
                W = "Ｙ"
            Else
                W = "Ｘ"
            End If
            mSize = g.MeasureString(W, f, 5000, sf)
            x1 = PLeft + 154 - mSize.Width
            y1 = InjiTop - mSize.Height / 2
            g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

            '＿
            W = "＿"
            x1 = PLeft + 154 - mSize.Width
            y1 = InjiTop - mSize.Height - 1.5
            g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
            x1 = PLeft + 178 - mSize.Width
            y1 = InjiTop - mSize.Height - 1.5
            g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)


            ' A 7-point "2" is drawn at a fixed x of PLeft + 177.5, with its top raised one text
            ' height, so it reads as an exponent on the last heading.
            FontSize = 7
            f.Dispose() : f = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)
            '２
            W = "2"
            mSize = g.MeasureString(W, f, 5000, sf)
            x1 = PLeft + 177.5
            y1 = InjiTop - mSize.Height
            g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

        End If
        ' Units row, 4 units below the heading row, back at 9 points. "m" is drawn at right edges
        ' 10 and 23, then again at 77 without re-measuring, because W is still "m".
        FontSize = 9
        f.Dispose() : f = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)
        InjiTop = InjiTop + 4
        ' 壁長[m]
        W = "m"
        mSize = g.MeasureString(W, f, 5000, sf)
        x1 = PLeft + 10 - mSize.Width
        y1 = InjiTop - mSize.Height / 2
        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
        x1 = PLeft + 23 - mSize.Width
        y1 = InjiTop - mSize.Height / 2
        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

        ' 基準耐力[kN/m]
        x1 = PLeft + 77 - mSize.Width
        y1 = InjiTop - mSize.Height / 2
        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
        ' "kN/m" ends at the base-strength edge (62) and "kN" at 115, just inside the
        ' corrected-strength column.
        W = "kN/m"
        mSize = g.MeasureString(W, f, 5000, sf)
        x1 = PLeft + 62 - mSize.Width
        y1 = InjiTop - mSize.Height / 2
        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

        ' 補正[kN]
        W = "kN"
        mSize = g.MeasureString(W, f, 5000, sf)
        x1 = PLeft + 115 - mSize.Width
        y1 = InjiTop - mSize.Height / 2
        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

        '接合部数
        W = "係　数"
        mSize = g.MeasureString(W, f, 5000, sf)
        x1 = PLeft + 98 - mSize.Width
        y1 = InjiTop - mSize.Height / 2
        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

        ' The formula label for the middle of the three extra columns is right-aligned at PLeft +
        ' 158. That edge is the one the per-wall centroid values use later.
        If TairyokuKeisan <> 3 Then
            If HokoChk = True Then
                W = "=Ｙ-Ｙs"
            Else
                W = "=Ｘ-Ｘs"
            End If
            mSize = g.MeasureString(W, f, 5000, sf)
            x1 = PLeft + 158 - mSize.Width
            y1 = InjiTop - mSize.Height / 2
            g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
        End If

        ' The title/heading rule at InjiWW3 is drawn now at width 0.3. The pen is then thinned to
        ' 0.1 for the rule under the units row and all inner rules that follow.
        g.DrawLine(pn, PLeft, InjiWW3, PLeft + 181, InjiWW3)   ' 3行目横罫線
        pn.Width = 0.1
        InjiTop = InjiTop + 3
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 181, InjiTop)   ' 4行目横罫線



        ' Row printing goes ahead when PTypeChk holds one of the listed values, and two of those
        ' values require TaiShindan = 1 as well. Otherwise Siyoban5 must be non-empty and
        ' PrintkakuninChk6 must equal 63, or the routine stops with only the headings drawn.
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
           ((PTypeChk = 859746220 Or PTypeChk = 759746300 _
                         ) And TaiShindan = 1) Then


        Else
            If Siyoban5 = "" Or PrintkakuninChk6 <> 63 Then Exit Sub
        End If


        ' 壁
        FontSize = 8
        f.Dispose() : f = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)
        ' Data rows use an 8-point font. InjiTop is pulled up 1.5 so that the first row, drawn
        ' from the top at InjiTop + 3, sits just under the units rule.
        InjiTop = InjiTop - 1.5
        If HokoChk = True Then
            ' Row range per page. PageKento 1 (and 2 when values are not forced) prints every wall
            ' of the floor. PageKento 3 prints rows 1 to 67. PageKento 4 prints from row 68 to the
            ' last wall and resets PageKento to 1, which is why the 67-row split and the 68 start
            ' must agree.
            If TairyokuKeisan = 3 Then '強制入力
                If PageKento = 1 Then
                    StartDanC = 1
                    EndDanC = KabeMaisuDataX(MMkai)
                ElseIf PageKento = 3 Then
                    StartDanC = 1
                    EndDanC = 67
                ElseIf PageKento = 4 Then
                    PageKento = 1
                    StartDanC = 68
                    EndDanC = KabeMaisuDataX(MMkai)
                End If
            Else
                If PageKento = 1 Or PageKento = 2 Then
                    StartDanC = 1
                    EndDanC = KabeMaisuDataX(MMkai)
                ElseIf PageKento = 3 Then
                    StartDanC = 1
                    EndDanC = 67
                ElseIf PageKento = 4 Then
                    PageKento = 1
                    StartDanC = 68
                    EndDanC = KabeMaisuDataX(MMkai)
                End If

            End If
            ' The per-floor arrays are indexed by wall number and field. MMkai picks the array:
            ' KabeSyuturyokuData1X, 2X or 3X for floors 1 to 3. Every column in the loop repeats
            ' that three-way choice.
            For DanC = StartDanC To EndDanC
                ' Field 0 is stored in thousandths and printed with three decimals. For example,
                ' 12750 becomes "12.750". Padding to 10 characters adds only leading spaces, and
                ' because the measured width is subtracted, the right edge still lands at PLeft +
                ' 13.
                If MMkai = 1 Then W = Format(KabeSyuturyokuData1X(DanC, 0) / 1000, "0.000")
                If MMkai = 2 Then W = Format(KabeSyuturyokuData2X(DanC, 0) / 1000, "0.000")
                If MMkai = 3 Then W = Format(KabeSyuturyokuData3X(DanC, 0) / 1000, "0.000")
                If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                mSize = g.MeasureString(W, f, 5000, sf)
                x1 = PLeft + 13 - mSize.Width
                ' Each row sits 3 units below the previous one, counted from the first row on this
                ' page. With StartDanC = 68, wall 70 is drawn at InjiTop + (70 - 68 + 1) * 3 =
                ' InjiTop + 9.
                y1 = InjiTop + (DanC - StartDanC + 1) * 3
                g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

                ' In X direction the second coordinate is printed as 400 - (field 8 / 1000 + 200).
                ' For example, field 8 = 50000 gives 400 - (50 + 200) = 150.000. The Y branch uses
                ' a different formula, field 8 / 1000 - 200.
                If MMkai = 1 Then W = Format(400 - (KabeSyuturyokuData1X(DanC, 8) / 1000 + 200), "0.000")
                If MMkai = 2 Then W = Format(400 - (KabeSyuturyokuData2X(DanC, 8) / 1000 + 200), "0.000")
                If MMkai = 3 Then W = Format(400 - (KabeSyuturyokuData3X(DanC, 8) / 1000 + 200), "0.000")
                If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                mSize = g.MeasureString(W, f, 5000, sf)
                x1 = PLeft + 26 - mSize.Width
                y1 = InjiTop + (DanC - StartDanC + 1) * 3
                g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

                ' Spec text: when TaiShindan is 1 and field 12 is positive, field 13 gives the
                ' opening label (1 or 2). Otherwise code field 1 is mapped, 1 to 20 to circled
                ' digits and 21 to 40 to full-width letters A to T.
                If MMkai = 1 Then
                    If TaiShindan = 1 And Val(KabeSyuturyokuData1X(DanC, 12)) > 0 Then
                        If KabeSyuturyokuData1X(DanC, 13) = 1 Then W = "窓"
                        If KabeSyuturyokuData1X(DanC, 13) = 2 Then W = "掃出"
                    Else
                        If KabeSyuturyokuData1X(DanC, 1) = 1 Then W = "①"
                        If KabeSyuturyokuData1X(DanC, 1) = 2 Then W = "②"
                        If KabeSyuturyokuData1X(DanC, 1) = 3 Then W = "③"
                        If KabeSyuturyokuData1X(DanC, 1) = 4 Then W = "④"
                        If KabeSyuturyokuData1X(DanC, 1) = 5 Then W = "⑤"
                        If KabeSyuturyokuData1X(DanC, 1) = 6 Then W = "⑥"
                        If KabeSyuturyokuData1X(DanC, 1) = 7 Then W = "⑦"
                        If KabeSyuturyokuData1X(DanC, 1) = 8 Then W = "⑧"
                        If KabeSyuturyokuData1X(DanC, 1) = 9 Then W = "⑨"
                        If KabeSyuturyokuData1X(DanC, 1) = 10 Then W = "⑩"
                        If KabeSyuturyokuData1X(DanC, 1) = 11 Then W = "⑪"
                        If KabeSyuturyokuData1X(DanC, 1) = 12 Then W = "⑫"
                        If KabeSyuturyokuData1X(DanC, 1) = 13 Then W = "⑬"
                        If KabeSyuturyokuData1X(DanC, 1) = 14 Then W = "⑭"
                        If KabeSyuturyokuData1X(DanC, 1) = 15 Then W = "⑮"
                        If KabeSyuturyokuData1X(DanC, 1) = 16 Then W = "⑯"
                        If KabeSyuturyokuData1X(DanC, 1) = 17 Then W = "⑰"
                        If KabeSyuturyokuData1X(DanC, 1) = 18 Then W = "⑱"
                        If KabeSyuturyokuData1X(DanC, 1) = 19 Then W = "⑲"
                        If KabeSyuturyokuData1X(DanC, 1) = 20 Then W = "⑳"
                        If KabeSyuturyokuData1X(DanC, 1) = 21 Then W = "Ａ"
                        If KabeSyuturyokuData1X(DanC, 1) = 22 Then W = "Ｂ"
                        If KabeSyuturyokuData1X(DanC, 1) = 23 Then W = "Ｃ"
                        If KabeSyuturyokuData1X(DanC, 1) = 24 Then W = "Ｄ"
                        If KabeSyuturyokuData1X(DanC, 1) = 25 Then W = "Ｅ"
                        If KabeSyuturyokuData1X(DanC, 1) = 26 Then W = "Ｆ"
                        If KabeSyuturyokuData1X(DanC, 1) = 27 Then W = "Ｇ"
                        If KabeSyuturyokuData1X(DanC, 1) = 28 Then W = "Ｈ"
                        If KabeSyuturyokuData1X(DanC, 1) = 29 Then W = "Ｉ"
                        If KabeSyuturyokuData1X(DanC, 1) = 30 Then W = "Ｊ"
                        If KabeSyuturyokuData1X(DanC, 1) = 31 Then W = "Ｋ"
                        If KabeSyuturyokuData1X(DanC, 1) = 32 Then W = "Ｌ"
                        If KabeSyuturyokuData1X(DanC, 1) = 33 Then W = "Ｍ"
                        If KabeSyuturyokuData1X(DanC, 1) = 34 Then W = "Ｎ"
                        If KabeSyuturyokuData1X(DanC, 1) = 35 Then W = "Ｏ"
                        If KabeSyuturyokuData1X(DanC, 1) = 36 Then W = "Ｐ"
                        If KabeSyuturyokuData1X(DanC, 1) = 37 Then W = "Ｑ"
                        If KabeSyuturyokuData1X(DanC, 1) = 38 Then W = "Ｒ"
                        If KabeSyuturyokuData1X(DanC, 1) = 39 Then W = "Ｓ"
                        If KabeSyuturyokuData1X(DanC, 1) = 40 Then W = "Ｔ"
                        ' Field 16 is appended to the spec mark. Str puts a leading space before a
                        ' non-negative number and Trim removes it, so code 3 with field 16 = 2
                        ' gives "③2".
                        W = W & Trim(Str(KabeSyuturyokuData1X(DanC, 16)))
                        ' On floor 1 only, a Roman numeral from field 22 is added when it differs
                        ' from KisoBunRui. Floors 2 and 3 never get this suffix.
                        If KabeSyuturyokuData1X(DanC, 22) <> KisoBunRui Then
                            If KabeSyuturyokuData1X(DanC, 22) = 1 Then W = W & "Ⅰ"
                            If KabeSyuturyokuData1X(DanC, 22) = 2 Then W = W & "Ⅱ"
                            If KabeSyuturyokuData1X(DanC, 22) = 3 Then W = W & "Ⅲ"
                        End If
                        ' With TaiShindanKOHO = 2 and code 100, the whole spec text is replaced by
                        ' a column-size band from field 3 (1 to 6). Field 7 then adds one of two
                        ' suffixes: the longer one when field 7 is 30, the shorter one otherwise.
                        If TaiShindanKOHO = 2 And KabeSyuturyokuData1X(DanC, 1) = 100 Then
                            If KabeSyuturyokuData1X(DanC, 3) = 1 Then
                                W = "柱<120"
                            ElseIf KabeSyuturyokuData1X(DanC, 3) = 2 Then
                                W = "柱120-135"
                            ElseIf KabeSyuturyokuData1X(DanC, 3) = 3 Then
                                W = "柱135-150"
                            ElseIf KabeSyuturyokuData1X(DanC, 3) = 4 Then
                                W = "柱150-180"
                            ElseIf KabeSyuturyokuData1X(DanC, 3) = 5 Then
                                W = "柱180-240"
                            ElseIf KabeSyuturyokuData1X(DanC, 3) = 6 Then
                                W = "柱>240"
                            End If
                            If KabeSyuturyokuData1X(DanC, 7) = 30 Then
                                W = W & "垂腰"
                            Else
                                W = W & "垂"
                            End If
                        End If
                        '制震金具
                        If KabeSyuturyokuData1X(DanC, 1) = 200 Then W = "制震金具仕口"
                        If KabeSyuturyokuData1X(DanC, 1) = 201 Then W = "制震金具(壁)"

                    End If

                ElseIf MMkai = 2 Then
                    ' Floor 2 spec text follows the same rules as floor 1, except that no
                    ' Roman-numeral suffix from field 22 is added.
                    If TaiShindan = 1 And Val(KabeSyuturyokuData2X(DanC, 12)) > 0 Then
                        If KabeSyuturyokuData2X(DanC, 13) = 1 Then W = "窓"
                        If KabeSyuturyokuData2X(DanC, 13) = 2 Then W = "掃出"
                    Else
                        If KabeSyuturyokuData2X(DanC, 1) = 1 Then W = "①"
                        If KabeSyuturyokuData2X(DanC, 1) = 2 Then W = "②"
                        If KabeSyuturyokuData2X(DanC, 1) = 3 Then W = "③"
                        If KabeSyuturyokuData2X(DanC, 1) = 4 Then W = "④"
                        If KabeSyuturyokuData2X(DanC, 1) = 5 Then W = "⑤"
                        If KabeSyuturyokuData2X(DanC, 1) = 6 Then W = "⑥"
                        If KabeSyuturyokuData2X(DanC, 1) = 7 Then W = "⑦"
                        If KabeSyuturyokuData2X(DanC, 1) = 8 Then W = "⑧"
                        If KabeSyuturyokuData2X(DanC, 1) = 9 Then W = "⑨"
                        If KabeSyuturyokuData2X(DanC, 1) = 10 Then W = "⑩"
                        If KabeSyuturyokuData2X(DanC, 1) = 11 Then W = "⑪"
                        If KabeSyuturyokuData2X(DanC, 1) = 12 Then W = "⑫"
                        If KabeSyuturyokuData2X(DanC, 1) = 13 Then W = "⑬"
                        If KabeSyuturyokuData2X(DanC, 1) = 14 Then W = "⑭"
                        If KabeSyuturyokuData2X(DanC, 1) = 15 Then W = "⑮"
                        If KabeSyuturyokuData2X(DanC, 1) = 16 Then W = "⑯"
                        If KabeSyuturyokuData2X(DanC, 1) = 17 Then W = "⑰"
                        If KabeSyuturyokuData2X(DanC, 1) = 18 Then W = "⑱"
                        If KabeSyuturyokuData2X(DanC, 1) = 19 Then W = "⑲"
                        If KabeSyuturyokuData2X(DanC, 1) = 20 Then W = "⑳"
                        If KabeSyuturyokuData2X(DanC, 1) = 21 Then W = "Ａ"
                        If KabeSyuturyokuData2X(DanC, 1) = 22 Then W = "Ｂ"
                        If KabeSyuturyokuData2X(DanC, 1) = 23 Then W = "Ｃ"
                        If KabeSyuturyokuData2X(DanC, 1) = 24 Then W = "Ｄ"
                        If KabeSyuturyokuData2X(DanC, 1) = 25 Then W = "Ｅ"
                        If KabeSyuturyokuData2X(DanC, 1) = 26 Then W = "Ｆ"
                        If KabeSyuturyokuData2X(DanC, 1) = 27 Then W = "Ｇ"
                        If KabeSyuturyokuData2X(DanC, 1) = 28 Then W = "Ｈ"
                        If KabeSyuturyokuData2X(DanC, 1) = 29 Then W = "Ｉ"
                        If KabeSyuturyokuData2X(DanC, 1) = 30 Then W = "Ｊ"
                        If KabeSyuturyokuData2X(DanC, 1) = 31 Then W = "Ｋ"
                        If KabeSyuturyokuData2X(DanC, 1) = 32 Then W = "Ｌ"
                        If KabeSyuturyokuData2X(DanC, 1) = 33 Then W = "Ｍ"
                        If KabeSyuturyokuData2X(DanC, 1) = 34 Then W = "Ｎ"
                        If KabeSyuturyokuData2X(DanC, 1) = 35 Then W = "Ｏ"
                        If KabeSyuturyokuData2X(DanC, 1) = 36 Then W = "Ｐ"
                        If KabeSyuturyokuData2X(DanC, 1) = 37 Then W = "Ｑ"
                        If KabeSyuturyokuData2X(DanC, 1) = 38 Then W = "Ｒ"
                        If KabeSyuturyokuData2X(DanC, 1) = 39 Then W = "Ｓ"
                        If KabeSyuturyokuData2X(DanC, 1) = 40 Then W = "Ｔ"
                        W = W & Trim(Str(KabeSyuturyokuData2X(DanC, 16)))
                        If TaiShindanKOHO = 2 And KabeSyuturyokuData2X(DanC, 1) = 100 Then
                            If KabeSyuturyokuData2X(DanC, 3) = 1 Then
                                W = "柱<120"
                            ElseIf KabeSyuturyokuData2X(DanC, 3) = 2 Then
                                W = "柱120-135"
                            ElseIf KabeSyuturyokuData2X(DanC, 3) = 3 Then
                                W = "柱135-150"
                            ElseIf KabeSyuturyokuData2X(DanC, 3) = 4 Then
                                W = "柱150-180"
                            ElseIf KabeSyuturyokuData2X(DanC, 3) = 5 Then
                                W = "柱180-240"
                            ElseIf KabeSyuturyokuData2X(DanC, 3) = 6 Then
                                W = "柱>240"
                            End If
                            If KabeSyuturyokuData2X(DanC, 7) = 30 Then
                                W = W & "垂腰"
                            Else
                                W = W & "垂"
                            End If
                        End If
                        '制震金具
                        If KabeSyuturyokuData2X(DanC, 1) = 200 Then W = "制震金具仕口"
                        If KabeSyuturyokuData2X(DanC, 1) = 201 Then W = "制震金具(壁)"

                    End If


                ElseIf MMkai = 3 Then
                    ' Floor 3 spec text, the same as floor 2.
                    If TaiShindan = 1 And Val(KabeSyuturyokuData3X(DanC, 12)) > 0 Then
                        If KabeSyuturyokuData3X(DanC, 13) = 1 Then W = "窓"
                        If KabeSyuturyokuData3X(DanC, 13) = 2 Then W = "掃出"
                    Else
                        If KabeSyuturyokuData3X(DanC, 1) = 1 Then W = "①"
                        If KabeSyuturyokuData3X(DanC, 1) = 2 Then W = "②"
                        If KabeSyuturyokuData3X(DanC, 1) = 3 Then W = "③"
                        If KabeSyuturyokuData3X(DanC, 1) = 4 Then W = "④"
                        If KabeSyuturyokuData3X(DanC, 1) = 5 Then W = "⑤"
                        If KabeSyuturyokuData3X(DanC, 1) = 6 Then W = "⑥"
                        If KabeSyuturyokuData3X(DanC, 1) = 7 Then W = "⑦"
                        If KabeSyuturyokuData3X(DanC, 1) = 8 Then W = "⑧"
                        If KabeSyuturyokuData3X(DanC, 1) = 9 Then W = "⑨"
                        If KabeSyuturyokuData3X(DanC, 1) = 10 Then W = "⑩"
                        If KabeSyuturyokuData3X(DanC, 1) = 11 Then W = "⑪"
                        If KabeSyuturyokuData3X(DanC, 1) = 12 Then W = "⑫"
                        If KabeSyuturyokuData3X(DanC, 1) = 13 Then W = "⑬"
                        If KabeSyuturyokuData3X(DanC, 1) = 14 Then W = "⑭"
                        If KabeSyuturyokuData3X(DanC, 1) = 15 Then W = "⑮"
                        If KabeSyuturyokuData3X(DanC, 1) = 16 Then W = "⑯"
                        If KabeSyuturyokuData3X(DanC, 1) = 17 Then W = "⑰"
                        If KabeSyuturyokuData3X(DanC, 1) = 18 Then W = "⑱"
                        If KabeSyuturyokuData3X(DanC, 1) = 19 Then W = "⑲"
                        If KabeSyuturyokuData3X(DanC, 1) = 20 Then W = "⑳"
                        If KabeSyuturyokuData3X(DanC, 1) = 21 Then W = "Ａ"
                        If KabeSyuturyokuData3X(DanC, 1) = 22 Then W = "Ｂ"
                        If KabeSyuturyokuData3X(DanC, 1) = 23 Then W = "Ｃ"
                        If KabeSyuturyokuData3X(DanC, 1) = 24 Then W = "Ｄ"
                        If KabeSyuturyokuData3X(DanC, 1) = 25 Then W = "Ｅ"
                        If KabeSyuturyokuData3X(DanC, 1) = 26 Then W = "Ｆ"
                        If KabeSyuturyokuData3X(DanC, 1) = 27 Then W = "Ｇ"
                        If KabeSyuturyokuData3X(DanC, 1) = 28 Then W = "Ｈ"
                        If KabeSyuturyokuData3X(DanC, 1) = 29 Then W = "Ｉ"
                        If KabeSyuturyokuData3X(DanC, 1) = 30 Then W = "Ｊ"
                        If KabeSyuturyokuData3X(DanC, 1) = 31 Then W = "Ｋ"
                        If KabeSyuturyokuData3X(DanC, 1) = 32 Then W = "Ｌ"
                        If KabeSyuturyokuData3X(DanC, 1) = 33 Then W = "Ｍ"
                        If KabeSyuturyokuData3X(DanC, 1) = 34 Then W = "Ｎ"
                        If KabeSyuturyokuData3X(DanC, 1) = 35 Then W = "Ｏ"
                        If KabeSyuturyokuData3X(DanC, 1) = 36 Then W = "Ｐ"
                        If KabeSyuturyokuData3X(DanC, 1) = 37 Then W = "Ｑ"
                        If KabeSyuturyokuData3X(DanC, 1) = 38 Then W = "Ｒ"
                        If KabeSyuturyokuData3X(DanC, 1) = 39 Then W = "Ｓ"
                        If KabeSyuturyokuData3X(DanC, 1) = 40 Then W = "Ｔ"
                        W = W & Trim(Str(KabeSyuturyokuData3X(DanC, 16)))
                        If TaiShindanKOHO = 2 And KabeSyuturyokuData3X(DanC, 1) = 100 Then
                            If KabeSyuturyokuData3X(DanC, 3) = 1 Then
                                W = "柱<120"
                            ElseIf KabeSyuturyokuData3X(DanC, 3) = 2 Then
                                W = "柱120-135"
                            ElseIf KabeSyuturyokuData3X(DanC, 3) = 3 Then
                                W = "柱135-150"
                            ElseIf KabeSyuturyokuData3X(DanC, 3) = 4 Then
                                W = "柱150-180"
                            ElseIf KabeSyuturyokuData3X(DanC, 3) = 5 Then
                                W = "柱180-240"
                            ElseIf KabeSyuturyokuData3X(DanC, 3) = 6 Then
                                W = "柱>240"
                            End If
                            If KabeSyuturyokuData3X(DanC, 7) = 30 Then
                                W = W & "垂腰"
                            Else
                                W = W & "垂"
                            End If
                        End If
                        '制震金具
                        If KabeSyuturyokuData3X(DanC, 1) = 200 Then W = "制震金具仕口"
                        If KabeSyuturyokuData3X(DanC, 1) = 201 Then W = "制震金具(壁)"
                    End If

                End If

                ' The spec column is left-aligned at PLeft + 35 rather than right-aligned, because
                ' its texts vary widely in length.
                x1 = PLeft + 35
                y1 = InjiTop + (DanC - StartDanC + 1) * 3
                g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

                '壁基準耐力[kN/m]　Ｑw
                If MMkai = 1 Then W = Format(KabeSyuturyokuData1X(DanC, 10), "0.00")
                If MMkai = 2 Then W = Format(KabeSyuturyokuData2X(DanC, 10), "0.00")
                If MMkai = 3 Then W = Format(KabeSyuturyokuData3X(DanC, 10), "0.00")
                If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                mSize = g.MeasureString(W, f, 5000, sf)
                x1 = PLeft + 62 - mSize.Width
                y1 = InjiTop + (DanC - StartDanC + 1) * 3
                g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

                '区分
                If MMkai = 1 Then
                    ' For code 100 under TaiShindanKOHO = 2, this column shows band text instead
                    ' of a number. Field 5 (1 to 6) picks the strength range and field 6 adds a
                    ' length condition. The text is left-aligned at PLeft + 70 so it can run
                    ' across the column.
                    If TaiShindanKOHO = 2 And KabeSyuturyokuData1X(DanC, 1) = 100 Then
                        If KabeSyuturyokuData1X(DanC, 5) = 1 Then
                            W = "1≦Qw<2 "
                        ElseIf KabeSyuturyokuData1X(DanC, 5) = 2 Then
                            W = "2≦Qw<3 "
                        ElseIf KabeSyuturyokuData1X(DanC, 5) = 3 Then
                            W = "3≦Qw<4 "
                        ElseIf KabeSyuturyokuData1X(DanC, 5) = 4 Then
                            W = "4≦Qw<5 "
                        ElseIf KabeSyuturyokuData1X(DanC, 5) = 5 Then
                            W = "5≦Qw<6 "
                        ElseIf KabeSyuturyokuData1X(DanC, 5) = 6 Then
                            W = "6≦Q   "
                        End If
                        If KabeSyuturyokuData1X(DanC, 6) = 1 Then
                            W = W & "L<1.2"
                        ElseIf KabeSyuturyokuData1X(DanC, 6) = 2 Then
                            W = W & "L>1.2"
                        End If

                        mSize = g.MeasureString(W, f, 5000, sf)
                        x1 = PLeft + 70
                        y1 = InjiTop + (DanC - StartDanC + 1) * 3
                        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
                    ElseIf KabeSyuturyokuData1X(DanC, 1) = 200 Then
                        W = ""
                    Else
                        '壁もとの耐力[kN]　Ｑf
                        If KetaHyojiChk = True Then
                            W = Format(KabeSyuturyokuData1X(DanC, 2) / 1000, "0.0000")
                        Else
                            W = Format(KabeSyuturyokuData1X(DanC, 2) / 1000, "0.000")
                        End If
                        If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                        mSize = g.MeasureString(W, f, 5000, sf)
                        x1 = PLeft + 80 - mSize.Width
                        y1 = InjiTop + (DanC - StartDanC + 1) * 3

                        'Qf位置を見る。計算後の場合件数が１件である事。
                        If Val(KabeSyuturyokuData1X(DanC, 12)) > 0 And KabeSyuturyokuData1X(DanC, 2) / 1000 > 3 Then
                            W = W & "(3.0)"
                        End If

                        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
                    End If

                ElseIf MMkai = 2 Then
                    ' Floor 2 version of the same three cases: band text for code 100, nothing for
                    ' code 200, and field 2 with the optional "(3.0)" for everything else.
                    If TaiShindanKOHO = 2 And KabeSyuturyokuData2X(DanC, 1) = 100 Then
                        If KabeSyuturyokuData2X(DanC, 5) = 1 Then
                            W = "1≦Qw<2 "
                        ElseIf KabeSyuturyokuData2X(DanC, 5) = 2 Then
                            W = "2≦Qw<3 "
                        ElseIf KabeSyuturyokuData2X(DanC, 5) = 3 Then
                            W = "3≦Qw<4 "
                        ElseIf KabeSyuturyokuData2X(DanC, 5) = 4 Then
                            W = "4≦Qw<5 "
                        ElseIf KabeSyuturyokuData2X(DanC, 5) = 5 Then
                            W = "5≦Qw<6 "
                        ElseIf KabeSyuturyokuData2X(DanC, 5) = 6 Then
                            W = "6≦Q   "
                        End If
                        If KabeSyuturyokuData2X(DanC, 6) = 1 Then
                            W = W & "L<1.2"
                        ElseIf KabeSyuturyokuData2X(DanC, 6) = 2 Then
                            W = W & "L>1.2"
                        End If

                        mSize = g.MeasureString(W, f, 5000, sf)
                        x1 = PLeft + 70
                        y1 = InjiTop + (DanC - StartDanC + 1) * 3
                        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
                    ElseIf KabeSyuturyokuData2X(DanC, 1) = 200 Then
                        W = ""
                    Else
                        '壁もとの耐力[kN]　Ｑf
                        If KetaHyojiChk = True Then
                            W = Format(KabeSyuturyokuData2X(DanC, 2) / 1000, "0.0000")
                        Else
                            W = Format(KabeSyuturyokuData2X(DanC, 2) / 1000, "0.000")
                        End If
                        If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                        mSize = g.MeasureString(W, f, 5000, sf)
                        x1 = PLeft + 80 - mSize.Width
                        y1 = InjiTop + (DanC - StartDanC + 1) * 3

                        'Qf位置を見る。計算後の場合件数が１件である事。
                        If Val(KabeSyuturyokuData2X(DanC, 12)) > 0 And KabeSyuturyokuData2X(DanC, 2) / 1000 > 3 Then
                            W = W & "(3.0)"
                        End If

                        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)


                    End If

                ElseIf MMkai = 3 Then
                    ' Floor 3 version of the same three cases.
                    If TaiShindanKOHO = 2 And KabeSyuturyokuData3X(DanC, 1) = 100 Then
                        If KabeSyuturyokuData3X(DanC, 5) = 1 Then
                            W = "1≦Qw<2 "
                        ElseIf KabeSyuturyokuData3X(DanC, 5) = 2 Then
                            W = "2≦Qw<3 "
                        ElseIf KabeSyuturyokuData3X(DanC, 5) = 3 Then
                            W = "3≦Qw<4 "
                        ElseIf KabeSyuturyokuData3X(DanC, 5) = 4 Then
                            W = "4≦Qw<5 "
                        ElseIf KabeSyuturyokuData3X(DanC, 5) = 5 Then
                            W = "5≦Qw<6 "
                        ElseIf KabeSyuturyokuData3X(DanC, 5) = 6 Then
                            W = "6≦Q   "
                        End If
                        If KabeSyuturyokuData3X(DanC, 6) = 1 Then
                            W = W & "L<1.2"
                        ElseIf KabeSyuturyokuData3X(DanC, 6) = 2 Then
                            W = W & "L>1.2"
                        End If

                        mSize = g.MeasureString(W, f, 5000, sf)
                        x1 = PLeft + 70
                        y1 = InjiTop + (DanC - StartDanC + 1) * 3
                        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
                    ElseIf KabeSyuturyokuData3X(DanC, 1) = 200 Then
                        W = ""
                    Else
                        '壁もとの耐力[kN]　Ｑf
                        If KetaHyojiChk = True Then
                            W = Format(KabeSyuturyokuData3X(DanC, 2) / 1000, "0.0000")
                        Else
                            W = Format(KabeSyuturyokuData3X(DanC, 2) / 1000, "0.000")
                        End If
                        If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                        mSize = g.MeasureString(W, f, 5000, sf)
                        x1 = PLeft + 80 - mSize.Width
                        y1 = InjiTop + (DanC - StartDanC + 1) * 3

                        'Qf位置を見る。計算後の場合件数が１件である事。
                        If Val(KabeSyuturyokuData3X(DanC, 12)) > 0 And KabeSyuturyokuData3X(DanC, 2) / 1000 > 3 Then
                            W = W & "(3.0)"
                        End If

                        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

                    End If

                End If

                ' 接合部
                '計算までは1.00とする
                If MMkai = 1 Then
                    If TaiShindan = 1 And Val(KabeSyuturyokuData1X(DanC, 12)) > 0 Then
                        W = "1.00"
                    Else
                        If (TaiShindanKOHO = 2 And KabeSyuturyokuData1X(DanC, 1) = 100) Or KabeSyuturyokuData1X(DanC, 1) = 200 Then GoTo SkipPrintSetugoB
                        W = Format(KabeSyuturyokuData1X(DanC, 17), "0.00")
                    End If
                ElseIf MMkai = 2 Then
                    If TaiShindan = 1 And Val(KabeSyuturyokuData2X(DanC, 12)) > 0 Then
                        W = "1.00"
                    Else
                        If (TaiShindanKOHO = 2 And KabeSyuturyokuData2X(DanC, 1) = 100) Or KabeSyuturyokuData2X(DanC, 1) = 200 Then GoTo SkipPrintSetugoB
                        W = Format(KabeSyuturyokuData2X(DanC, 17), "0.00")
                    End If
                ElseIf MMkai = 3 Then
                    If TaiShindan = 1 And Val(KabeSyuturyokuData3X(DanC, 12)) > 0 Then
                        W = "1.00"
                    Else
                        If (TaiShindanKOHO = 2 And KabeSyuturyokuData3X(DanC, 1) = 100) Or KabeSyuturyokuData3X(DanC, 1) = 200 Then GoTo SkipPrintSetugoB
                        W = Format(KabeSyuturyokuData3X(DanC, 17), "0.00")
                    End If
                End If

                ' Right-aligned at PLeft + 98. The padding only adds leading spaces, so it does
                ' not shift the right edge.
                If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                mSize = g.MeasureString(W, f, 5000, sf)
                x1 = PLeft + 98 - mSize.Width
                y1 = InjiTop + (DanC - StartDanC + 1) * 3
                g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
' The GoTo lands here, so every row still gets its reduced-strength value and the optional last
' three columns.
SkipPrintSetugoB:
                '壁の雑壁による低減後耐力
                If MMkai = 1 Then W = Format(KabeSyuturyokuData1X(DanC, 20), "0.00")
                If MMkai = 2 Then W = Format(KabeSyuturyokuData2X(DanC, 20), "0.00")
                If MMkai = 3 Then W = Format(KabeSyuturyokuData3X(DanC, 20), "0.00")
                If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                mSize = g.MeasureString(W, f, 5000, sf)
                x1 = PLeft + 118 - mSize.Width
                y1 = InjiTop + (DanC - StartDanC + 1) * 3
                g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

                '壁の長さ[m]　ｒ
                If TairyokuKeisan <> 3 Then '強制入力以外

                    ' When the checkbox is unchecked, opening rows on TaiShindan 1 skip the last
                    ' three columns. When it is checked, those rows print them like any other
                    ' wall.
                    If maincad.Check偏心充足計算.Checked = False Then
                        If MMkai = 1 And TaiShindan = 1 And Val(KabeSyuturyokuData1X(DanC, 12)) > 0 Then
                            GoTo Skip1X
                        ElseIf MMkai = 2 And TaiShindan = 1 And Val(KabeSyuturyokuData2X(DanC, 12)) > 0 Then
                            GoTo Skip1X
                        ElseIf MMkai = 3 And TaiShindan = 1 And Val(KabeSyuturyokuData3X(DanC, 12)) > 0 Then
                            GoTo Skip1X
                        End If
                    End If
                    ' Fields 23, 24 and 25 are printed with three decimals and right-aligned at
                    ' 138, 158 and 178, matching the three extra heading positions.
                    If MMkai = 1 Then W = Format(KabeSyuturyokuData1X(DanC, 23), "0.000")
                    If MMkai = 2 Then W = Format(KabeSyuturyokuData2X(DanC, 23), "0.000")
                    If MMkai = 3 Then W = Format(KabeSyuturyokuData3X(DanC, 23), "0.000")
                    If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                    mSize = g.MeasureString(W, f, 5000, sf)
                    x1 = PLeft + 138 - mSize.Width
                    y1 = InjiTop + (DanC - StartDanC + 1) * 3
                    g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

                    '壁の重心[m]　Ｘ
                    If MMkai = 1 Then W = Format(KabeSyuturyokuData1X(DanC, 24), "0.000")
                    If MMkai = 2 Then W = Format(KabeSyuturyokuData2X(DanC, 24), "0.000")
                    If MMkai = 3 Then W = Format(KabeSyuturyokuData3X(DanC, 24), "0.000")
                    If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                    mSize = g.MeasureString(W, f, 5000, sf)
                    x1 = PLeft + 158 - mSize.Width
                    y1 = InjiTop + (DanC - StartDanC + 1) * 3
                    g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
                    '壁の剛心[m]　Ｙ
                    If MMkai = 1 Then W = Format(KabeSyuturyokuData1X(DanC, 25), "0.000")
                    If MMkai = 2 Then W = Format(KabeSyuturyokuData2X(DanC, 25), "0.000")
                    If MMkai = 3 Then W = Format(KabeSyuturyokuData3X(DanC, 25), "0.000")
                    If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                    mSize = g.MeasureString(W, f, 5000, sf)
                    x1 = PLeft + 178 - mSize.Width
                    y1 = InjiTop + (DanC - StartDanC + 1) * 3
                    g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
                End If

Skip1X:

            Next
        Else
            ' Y-direction rows use the same page split as X (rows 1 to 67 on PageKento 3, from 68
            ' on PageKento 4) but are bounded by the Y wall counts.
            If TairyokuKeisan = 3 Then '強制入力
                If PageKento = 1 Then
                    StartDanC = 1
                    EndDanC = KabeMaisuDataY(MMkai)
                ElseIf PageKento = 3 Then
                    StartDanC = 1
                    EndDanC = 67

                ElseIf PageKento = 4 Then
                    PageKento = 1
                    StartDanC = 68
                    EndDanC = KabeMaisuDataY(MMkai)
                End If
            Else
                If PageKento = 1 Or PageKento = 2 Then
                    StartDanC = 1
                    EndDanC = KabeMaisuDataY(MMkai)
                ElseIf PageKento = 3 Then
                    StartDanC = 1
                    EndDanC = 67
                ElseIf PageKento = 4 Then

                    PageKento = 1
                    StartDanC = 68
                    EndDanC = KabeMaisuDataY(MMkai)
                End If
            End If

            ' The Y loop mirrors the X loop column for column, reading the KabeSyuturyokuData1Y,
            ' 2Y and 3Y arrays.
            For DanC = StartDanC To EndDanC

                ' The first coordinate is field 0 in thousandths, printed with three decimals and
                ' right-aligned at PLeft + 13, as in X.
                If MMkai = 1 Then W = Format(KabeSyuturyokuData1Y(DanC, 0) / 1000, "0.000")
                If MMkai = 2 Then W = Format(KabeSyuturyokuData2Y(DanC, 0) / 1000, "0.000")
                If MMkai = 3 Then W = Format(KabeSyuturyokuData3Y(DanC, 0) / 1000, "0.000")
                If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                mSize = g.MeasureString(W, f, 5000, sf)
                x1 = PLeft + 13 - mSize.Width
                y1 = InjiTop + (DanC - StartDanC + 1) * 3
                g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

                '座標　壁中心⇒内法

                If MMkai = 1 Then W = Format(KabeSyuturyokuData1Y(DanC, 8) / 1000 - 200, "0.000")
                If MMkai = 2 Then W = Format(KabeSyuturyokuData2Y(DanC, 8) / 1000 - 200, "0.000")
                If MMkai = 3 Then W = Format(KabeSyuturyokuData3Y(DanC, 8) / 1000 - 200, "0.000")
                If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                mSize = g.MeasureString(W, f, 5000, sf)
                x1 = PLeft + 26 - mSize.Width
                y1 = InjiTop + (DanC - StartDanC + 1) * 3
                g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

                ' 仕　様

                If MMkai = 1 Then
                    If TaiShindan = 1 And Val(KabeSyuturyokuData1Y(DanC, 12)) > 0 Then
                        If KabeSyuturyokuData1Y(DanC, 13) = 1 Then W = "窓"
                        If KabeSyuturyokuData1Y(DanC, 13) = 2 Then W = "掃出"

                    Else
                        If KabeSyuturyokuData1Y(DanC, 1) = 1 Then W = "①"
                        If KabeSyuturyokuData1Y(DanC, 1) = 2 Then W = "②"
                        If KabeSyuturyokuData1Y(DanC, 1) = 3 Then W = "③"
                        If KabeSyuturyokuData1Y(DanC, 1) = 4 Then W = "④"
                        If KabeSyuturyokuData1Y(DanC, 1) = 5 Then W = "⑤"
                        If KabeSyuturyokuData1Y(DanC, 1) = 6 Then W = "⑥"
                        If KabeSyuturyokuData1Y(DanC, 1) = 7 Then W = "⑦"
                        If KabeSyuturyokuData1Y(DanC, 1) = 8 Then W = "⑧"
                        If KabeSyuturyokuData1Y(DanC, 1) = 9 Then W = "⑨"
                        If KabeSyuturyokuData1Y(DanC, 1) = 10 Then W = "⑩"
                        If KabeSyuturyokuData1Y(DanC, 1) = 11 Then W = "⑪"
                        If KabeSyuturyokuData1Y(DanC, 1) = 12 Then W = "⑫"
                        If KabeSyuturyokuData1Y(DanC, 1) = 13 Then W = "⑬"
                        If KabeSyuturyokuData1Y(DanC, 1) = 14 Then W = "⑭"
                        If KabeSyuturyokuData1Y(DanC, 1) = 15 Then W = "⑮"
                        If KabeSyuturyokuData1Y(DanC, 1) = 16 Then W = "⑯"
                        If KabeSyuturyokuData1Y(DanC, 1) = 17 Then W = "⑰"
                        If KabeSyuturyokuData1Y(DanC, 1) = 18 Then W = "⑱"
                        If KabeSyuturyokuData1Y(DanC, 1) = 19 Then W = "⑲"
                        If KabeSyuturyokuData1Y(DanC, 1) = 20 Then W = "⑳"
                        If KabeSyuturyokuData1Y(DanC, 1) = 21 Then W = "Ａ"
                        If KabeSyuturyokuData1Y(DanC, 1) = 22 Then W = "Ｂ"
                        If KabeSyuturyokuData1Y(DanC, 1) = 23 Then W = "Ｃ"
                        If KabeSyuturyokuData1Y(DanC, 1) = 24 Then W = "Ｄ"
                        If KabeSyuturyokuData1Y(DanC, 1) = 25 Then W = "Ｅ"
                        If KabeSyuturyokuData1Y(DanC, 1) = 26 Then W = "Ｆ"
                        If KabeSyuturyokuData1Y(DanC, 1) = 27 Then W = "Ｇ"
                        If KabeSyuturyokuData1Y(DanC, 1) = 28 Then W = "Ｈ"
                        If KabeSyuturyokuData1Y(DanC, 1) = 29 Then W = "Ｉ"
                        If KabeSyuturyokuData1Y(DanC, 1) = 30 Then W = "Ｊ"
                        If KabeSyuturyokuData1Y(DanC, 1) = 31 Then W = "Ｋ"
                        If KabeSyuturyokuData1Y(DanC, 1) = 32 Then W = "Ｌ"
                        If KabeSyuturyokuData1Y(DanC, 1) = 33 Then W = "Ｍ"
                        If KabeSyuturyokuData1Y(DanC, 1) = 34 Then W = "Ｎ"
                        If KabeSyuturyokuData1Y(DanC, 1) = 35 Then W = "Ｏ"
                        If KabeSyuturyokuData1Y(DanC, 1) = 36 Then W = "Ｐ"
                        If KabeSyuturyokuData1Y(DanC, 1) = 37 Then W = "Ｑ"
                        If KabeSyuturyokuData1Y(DanC, 1) = 38 Then W = "Ｒ"
                        If KabeSyuturyokuData1Y(DanC, 1) = 39 Then W = "Ｓ"
                        If KabeSyuturyokuData1Y(DanC, 1) = 40 Then W = "Ｔ"
                        W = W & Trim(Str(KabeSyuturyokuData1Y(DanC, 16)))
                        If KabeSyuturyokuData1Y(DanC, 22) <> KisoBunRui Then
                            If KabeSyuturyokuData1Y(DanC, 22) = 1 Then W = W & "Ⅰ"
                            If KabeSyuturyokuData1Y(DanC, 22) = 2 Then W = W & "Ⅱ"
                            If KabeSyuturyokuData1Y(DanC, 22) = 3 Then W = W & "Ⅲ"
                        End If
                        If TaiShindanKOHO = 2 And KabeSyuturyokuData1Y(DanC, 1) = 100 Then
                            If KabeSyuturyokuData1Y(DanC, 3) = 1 Then
                                W = "柱<120"
                            ElseIf KabeSyuturyokuData1Y(DanC, 3) = 2 Then
                                W = "柱120-135"
                            ElseIf KabeSyuturyokuData1Y(DanC, 3) = 3 Then
                                W = "柱135-150"
                            ElseIf KabeSyuturyokuData1Y(DanC, 3) = 4 Then
                                W = "柱150-180"
                            ElseIf KabeSyuturyokuData1Y(DanC, 3) = 5 Then
                                W = "柱180-240"
                            ElseIf KabeSyuturyokuData1Y(DanC, 3) = 6 Then
                                W = "柱>240"
                            End If
                            If KabeSyuturyokuData1Y(DanC, 7) = 30 Then
                                W = W & "垂腰"
                            Else
                                W = W & "垂"
                            End If
                        End If
                        '制震金具
                        If KabeSyuturyokuData1Y(DanC, 1) = 200 Then W = "制震金具仕口"
                        If KabeSyuturyokuData1Y(DanC, 1) = 201 Then W = "制震金具(壁)"

                    End If

                ElseIf MMkai = 2 Then
                    ' Floor 2 spec text in Y, without the field-22 suffix.
                    If TaiShindan = 1 And Val(KabeSyuturyokuData2Y(DanC, 12)) > 0 Then
                        If KabeSyuturyokuData2Y(DanC, 13) = 1 Then W = "窓"
                        If KabeSyuturyokuData2Y(DanC, 13) = 2 Then W = "掃出"

                    Else
                        If KabeSyuturyokuData2Y(DanC, 1) = 1 Then W = "①"
                        If KabeSyuturyokuData2Y(DanC, 1) = 2 Then W = "②"
                        If KabeSyuturyokuData2Y(DanC, 1) = 3 Then W = "③"
                        If KabeSyuturyokuData2Y(DanC, 1) = 4 Then W = "④"
                        If KabeSyuturyokuData2Y(DanC, 1) = 5 Then W = "⑤"
                        If KabeSyuturyokuData2Y(DanC, 1) = 6 Then W = "⑥"
                        If KabeSyuturyokuData2Y(DanC, 1) = 7 Then W = "⑦"
                        If KabeSyuturyokuData2Y(DanC, 1) = 8 Then W = "⑧"
                        If KabeSyuturyokuData2Y(DanC, 1) = 9 Then W = "⑨"
                        If KabeSyuturyokuData2Y(DanC, 1) = 10 Then W = "⑩"
                        If KabeSyuturyokuData2Y(DanC, 1) = 11 Then W = "⑪"
                        If KabeSyuturyokuData2Y(DanC, 1) = 12 Then W = "⑫"
                        If KabeSyuturyokuData2Y(DanC, 1) = 13 Then W = "⑬"
                        If KabeSyuturyokuData2Y(DanC, 1) = 14 Then W = "⑭"
                        If KabeSyuturyokuData2Y(DanC, 1) = 15 Then W = "⑮"
                        If KabeSyuturyokuData2Y(DanC, 1) = 16 Then W = "⑯"
                        If KabeSyuturyokuData2Y(DanC, 1) = 17 Then W = "⑰"
                        If KabeSyuturyokuData2Y(DanC, 1) = 18 Then W = "⑱"
                        If KabeSyuturyokuData2Y(DanC, 1) = 19 Then W = "⑲"
                        If KabeSyuturyokuData2Y(DanC, 1) = 20 Then W = "⑳"
                        If KabeSyuturyokuData2Y(DanC, 1) = 21 Then W = "Ａ"
                        If KabeSyuturyokuData2Y(DanC, 1) = 22 Then W = "Ｂ"
                        If KabeSyuturyokuData2Y(DanC, 1) = 23 Then W = "Ｃ"
                        If KabeSyuturyokuData2Y(DanC, 1) = 24 Then W = "Ｄ"
                        If KabeSyuturyokuData2Y(DanC, 1) = 25 Then W = "Ｅ"
                        If KabeSyuturyokuData2Y(DanC, 1) = 26 Then W = "Ｆ"
                        If KabeSyuturyokuData2Y(DanC, 1) = 27 Then W = "Ｇ"
                        If KabeSyuturyokuData2Y(DanC, 1) = 28 Then W = "Ｈ"
                        If KabeSyuturyokuData2Y(DanC, 1) = 29 Then W = "Ｉ"
                        If KabeSyuturyokuData2Y(DanC, 1) = 30 Then W = "Ｊ"
                        If KabeSyuturyokuData2Y(DanC, 1) = 31 Then W = "Ｋ"
                        If KabeSyuturyokuData2Y(DanC, 1) = 32 Then W = "Ｌ"
                        If KabeSyuturyokuData2Y(DanC, 1) = 33 Then W = "Ｍ"
                        If KabeSyuturyokuData2Y(DanC, 1) = 34 Then W = "Ｎ"
                        If KabeSyuturyokuData2Y(DanC, 1) = 35 Then W = "Ｏ"
                        If KabeSyuturyokuData2Y(DanC, 1) = 36 Then W = "Ｐ"
                        If KabeSyuturyokuData2Y(DanC, 1) = 37 Then W = "Ｑ"
                        If KabeSyuturyokuData2Y(DanC, 1) = 38 Then W = "Ｒ"
                        If KabeSyuturyokuData2Y(DanC, 1) = 39 Then W = "Ｓ"
                        If KabeSyuturyokuData2Y(DanC, 1) = 40 Then W = "Ｔ"
                        W = W & Trim(Str(KabeSyuturyokuData2Y(DanC, 16)))
                        If TaiShindanKOHO = 2 And KabeSyuturyokuData2Y(DanC, 1) = 100 Then
                            If KabeSyuturyokuData2Y(DanC, 3) = 1 Then
                                W = "柱<120"
                            ElseIf KabeSyuturyokuData2Y(DanC, 3) = 2 Then
                                W = "柱120-135"
                            ElseIf KabeSyuturyokuData2Y(DanC, 3) = 3 Then
                                W = "柱135-150"
                            ElseIf KabeSyuturyokuData2Y(DanC, 3) = 4 Then
                                W = "柱150-180"
                            ElseIf KabeSyuturyokuData2Y(DanC, 3) = 5 Then
                                W = "柱180-240"
                            ElseIf KabeSyuturyokuData2Y(DanC, 3) = 6 Then
                                W = "柱>240"
                            End If
                            If KabeSyuturyokuData2Y(DanC, 7) = 30 Then
                                W = W & "垂腰"
                            Else
                                W = W & "垂"
                            End If
                        End If
                        '制震金具
                        If KabeSyuturyokuData2Y(DanC, 1) = 200 Then W = "制震金具仕口"
                        If KabeSyuturyokuData2Y(DanC, 1) = 201 Then W = "制震金具(壁)"
                    End If

                ElseIf MMkai = 3 Then
                    ' Floor 3 spec text in Y, the same as floor 2.
                    If TaiShindan = 1 And Val(KabeSyuturyokuData3Y(DanC, 12)) > 0 Then
                        If KabeSyuturyokuData3Y(DanC, 13) = 1 Then W = "窓"
                        If KabeSyuturyokuData3Y(DanC, 13) = 2 Then W = "掃出"

                    Else
                        If KabeSyuturyokuData3Y(DanC, 1) = 1 Then W = "①"
                        If KabeSyuturyokuData3Y(DanC, 1) = 2 Then W = "②"
                        If KabeSyuturyokuData3Y(DanC, 1) = 3 Then W = "③"
                        If KabeSyuturyokuData3Y(DanC, 1) = 4 Then W = "④"
                        If KabeSyuturyokuData3Y(DanC, 1) = 5 Then W = "⑤"
                        If KabeSyuturyokuData3Y(DanC, 1) = 6 Then W = "⑥"
                        If KabeSyuturyokuData3Y(DanC, 1) = 7 Then W = "⑦"
                        If KabeSyuturyokuData3Y(DanC, 1) = 8 Then W = "⑧"
                        If KabeSyuturyokuData3Y(DanC, 1) = 9 Then W = "⑨"
                        If KabeSyuturyokuData3Y(DanC, 1) = 10 Then W = "⑩"

                        If KabeSyuturyokuData3Y(DanC, 1) = 11 Then W = "⑪"
                        If KabeSyuturyokuData3Y(DanC, 1) = 12 Then W = "⑫"
                        If KabeSyuturyokuData3Y(DanC, 1) = 13 Then W = "⑬"
                        If KabeSyuturyokuData3Y(DanC, 1) = 14 Then W = "⑭"
                        If KabeSyuturyokuData3Y(DanC, 1) = 15 Then W = "⑮"
                        If KabeSyuturyokuData3Y(DanC, 1) = 16 Then W = "⑯"
                        If KabeSyuturyokuData3Y(DanC, 1) = 17 Then W = "⑰"
                        If KabeSyuturyokuData3Y(DanC, 1) = 18 Then W = "⑱"
                        If KabeSyuturyokuData3Y(DanC, 1) = 19 Then W = "⑲"
                        If KabeSyuturyokuData3Y(DanC, 1) = 20 Then W = "⑳"
                        If KabeSyuturyokuData3Y(DanC, 1) = 21 Then W = "Ａ"
                        If KabeSyuturyokuData3Y(DanC, 1) = 22 Then W = "Ｂ"
                        If KabeSyuturyokuData3Y(DanC, 1) = 23 Then W = "Ｃ"
                        If KabeSyuturyokuData3Y(DanC, 1) = 24 Then W = "Ｄ"
                        If KabeSyuturyokuData3Y(DanC, 1) = 25 Then W = "Ｅ"
                        If KabeSyuturyokuData3Y(DanC, 1) = 26 Then W = "Ｆ"
                        If KabeSyuturyokuData3Y(DanC, 1) = 27 Then W = "Ｇ"
                        If KabeSyuturyokuData3Y(DanC, 1) = 28 Then W = "Ｈ"
                        If KabeSyuturyokuData3Y(DanC, 1) = 29 Then W = "Ｉ"
                        If KabeSyuturyokuData3Y(DanC, 1) = 30 Then W = "Ｊ"
                        If KabeSyuturyokuData3Y(DanC, 1) = 31 Then W = "Ｋ"
                        If KabeSyuturyokuData3Y(DanC, 1) = 32 Then W = "Ｌ"
                        If KabeSyuturyokuData3Y(DanC, 1) = 33 Then W = "Ｍ"
                        If KabeSyuturyokuData3Y(DanC, 1) = 34 Then W = "Ｎ"
                        If KabeSyuturyokuData3Y(DanC, 1) = 35 Then W = "Ｏ"
                        If KabeSyuturyokuData3Y(DanC, 1) = 36 Then W = "Ｐ"
                        If KabeSyuturyokuData3Y(DanC, 1) = 37 Then W = "Ｑ"
                        If KabeSyuturyokuData3Y(DanC, 1) = 38 Then W = "Ｒ"
                        If KabeSyuturyokuData3Y(DanC, 1) = 39 Then W = "Ｓ"
                        If KabeSyuturyokuData3Y(DanC, 1) = 40 Then W = "Ｔ"
                        W = W & Trim(Str(KabeSyuturyokuData3Y(DanC, 16)))
                        If TaiShindanKOHO = 2 And KabeSyuturyokuData3Y(DanC, 1) = 100 Then
                            If KabeSyuturyokuData3Y(DanC, 3) = 1 Then
                                W = "柱<120"
                            ElseIf KabeSyuturyokuData3Y(DanC, 3) = 2 Then
                                W = "柱120-135"
                            ElseIf KabeSyuturyokuData3Y(DanC, 3) = 3 Then
                                W = "柱135-150"
                            ElseIf KabeSyuturyokuData3Y(DanC, 3) = 4 Then
                                W = "柱150-180"
                            ElseIf KabeSyuturyokuData3Y(DanC, 3) = 5 Then
                                W = "柱180-240"
                            ElseIf KabeSyuturyokuData3Y(DanC, 3) = 6 Then
                                W = "柱>240"
                            End If
                            If KabeSyuturyokuData3Y(DanC, 7) = 30 Then
                                W = W & "垂腰"
                            Else
                                W = W & "垂"
                            End If
                        End If
                        '制震金具
                        If KabeSyuturyokuData3Y(DanC, 1) = 200 Then W = "制震金具仕口"
                        If KabeSyuturyokuData3Y(DanC, 1) = 201 Then W = "制震金具(壁)"
                    End If

                End If

                ' Left-aligned at PLeft + 35, the same as the X spec column.
                mSize = g.MeasureString(W, f, 5000, sf)
                x1 = PLeft + 35
                y1 = InjiTop + (DanC - StartDanC + 1) * 3
                g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

                '壁基準耐力[kN/m]　Ｑw
                If MMkai = 1 Then W = Format(KabeSyuturyokuData1Y(DanC, 10), "0.00")
                If MMkai = 2 Then W = Format(KabeSyuturyokuData2Y(DanC, 10), "0.00")
                If MMkai = 3 Then W = Format(KabeSyuturyokuData3Y(DanC, 10), "0.00")
                If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                mSize = g.MeasureString(W, f, 5000, sf)
                x1 = PLeft + 62 - mSize.Width
                y1 = InjiTop + (DanC - StartDanC + 1) * 3
                g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

                '区分
                If MMkai = 1 Then
                    ' Qf column in Y: band text at PLeft + 70 for code 100 under TaiShindanKOHO 2,
                    ' blank for code 200, and otherwise field 2 with three or four decimals plus
                    ' "(3.0)" for opening rows above 3.
                    If TaiShindanKOHO = 2 And KabeSyuturyokuData1Y(DanC, 1) = 100 Then
                        If KabeSyuturyokuData1Y(DanC, 5) = 1 Then
                            W = "1≦Qw<2 "
                        ElseIf KabeSyuturyokuData1Y(DanC, 5) = 2 Then
                            W = "2≦Qw<3 "
                        ElseIf KabeSyuturyokuData1Y(DanC, 5) = 3 Then
                            W = "3≦Qw<4 "
                        ElseIf KabeSyuturyokuData1Y(DanC, 5) = 4 Then
                            W = "4≦Qw<5 "
                        ElseIf KabeSyuturyokuData1Y(DanC, 5) = 5 Then
                            W = "5≦Qw<6 "
                        ElseIf KabeSyuturyokuData1Y(DanC, 5) = 6 Then
                            W = "6≦Q   "
                        End If
                        If KabeSyuturyokuData1Y(DanC, 6) = 1 Then
                            W = W & "L<1.2"
                        ElseIf KabeSyuturyokuData1Y(DanC, 6) = 2 Then
                            W = W & "L>1.2"
                        End If

                        mSize = g.MeasureString(W, f, 5000, sf)
                        x1 = PLeft + 70
                        y1 = InjiTop + (DanC - StartDanC + 1) * 3
                        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
                    ElseIf KabeSyuturyokuData1Y(DanC, 1) = 200 Then
                        W = ""
                    Else
                        '壁もとの耐力[kN]　Ｑf
                        If KetaHyojiChk = True Then
                            W = Format(KabeSyuturyokuData1Y(DanC, 2) / 1000, "0.0000")
                        Else
                            W = Format(KabeSyuturyokuData1Y(DanC, 2) / 1000, "0.000")
                        End If
                        If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                        mSize = g.MeasureString(W, f, 5000, sf)
                        x1 = PLeft + 80 - mSize.Width
                        y1 = InjiTop + (DanC - StartDanC + 1) * 3

                        'Qf位置を見る。計算後の場合件数が１件である事。
                        If Val(KabeSyuturyokuData1Y(DanC, 12)) > 0 And KabeSyuturyokuData1Y(DanC, 2) / 1000 > 3 Then
                            W = W & "(3.0)"
                        End If

                        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
                    End If

                ElseIf MMkai = 2 Then
                    If TaiShindanKOHO = 2 And KabeSyuturyokuData2Y(DanC, 1) = 100 Then
                        If KabeSyuturyokuData2Y(DanC, 5) = 1 Then
                            W = "1≦Qw<2 "
                        ElseIf KabeSyuturyokuData2Y(DanC, 5) = 2 Then
                            W = "2≦Qw<3 "
                        ElseIf KabeSyuturyokuData2Y(DanC, 5) = 3 Then
                            W = "3≦Qw<4 "
                        ElseIf KabeSyuturyokuData2Y(DanC, 5) = 4 Then
                            W = "4≦Qw<5 "
                        ElseIf KabeSyuturyokuData2Y(DanC, 5) = 5 Then
                            W = "5≦Qw<6 "
                        ElseIf KabeSyuturyokuData2Y(DanC, 5) = 6 Then
                            W = "6≦Q   "
                        End If
                        If KabeSyuturyokuData2Y(DanC, 6) = 1 Then
                            W = W & "L<1.2"
                        ElseIf KabeSyuturyokuData2Y(DanC, 6) = 2 Then
                            W = W & "L>1.2"
                        End If

                        mSize = g.MeasureString(W, f, 5000, sf)
                        x1 = PLeft + 70
                        y1 = InjiTop + (DanC - StartDanC + 1) * 3
                        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
                    ElseIf KabeSyuturyokuData2Y(DanC, 1) = 200 Then
                        W = ""
                    Else
                        '壁もとの耐力[kN]　Ｑf
                        If KetaHyojiChk = True Then
                            W = Format(KabeSyuturyokuData2Y(DanC, 2) / 1000, "0.0000")
                        Else
                            W = Format(KabeSyuturyokuData2Y(DanC, 2) / 1000, "0.000")
                        End If
                        If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                        mSize = g.MeasureString(W, f, 5000, sf)
                        x1 = PLeft + 80 - mSize.Width
                        y1 = InjiTop + (DanC - StartDanC + 1) * 3

                        'Qf位置を見る。計算後の場合件数が１件である事。
                        If Val(KabeSyuturyokuData2Y(DanC, 12)) > 0 And KabeSyuturyokuData2Y(DanC, 2) / 1000 > 3 Then
                            W = W & "(3.0)"
                        End If

                        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
                    End If


                ElseIf MMkai = 3 Then
                    If TaiShindanKOHO = 2 And KabeSyuturyokuData3Y(DanC, 1) = 100 Then
                        If KabeSyuturyokuData3Y(DanC, 5) = 1 Then
                            W = "1≦Qw<2 "
                        ElseIf KabeSyuturyokuData3Y(DanC, 5) = 2 Then
                            W = "2≦Qw<3 "
                        ElseIf KabeSyuturyokuData3Y(DanC, 5) = 3 Then
                            W = "3≦Qw<4 "
                        ElseIf KabeSyuturyokuData3Y(DanC, 5) = 4 Then
                            W = "4≦Qw<5 "
                        ElseIf KabeSyuturyokuData3Y(DanC, 5) = 5 Then
                            W = "5≦Qw<6 "
                        ElseIf KabeSyuturyokuData3Y(DanC, 5) = 6 Then
                            W = "6≦Q   "
                        End If
                        If KabeSyuturyokuData3Y(DanC, 6) = 1 Then
                            W = W & "L<1.2"
                        ElseIf KabeSyuturyokuData3Y(DanC, 6) = 2 Then
                            W = W & "L>1.2"
                        End If

                        mSize = g.MeasureString(W, f, 5000, sf)
                        x1 = PLeft + 70
                        y1 = InjiTop + (DanC - StartDanC + 1) * 3
                        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
                    ElseIf KabeSyuturyokuData3Y(DanC, 1) = 200 Then
                        W = ""
                    Else
                        '壁もとの耐力[kN]　Ｑf
                        If KetaHyojiChk = True Then
                            W = Format(KabeSyuturyokuData3Y(DanC, 2) / 1000, "0.0000")
                        Else
                            W = Format(KabeSyuturyokuData3Y(DanC, 2) / 1000, "0.000")
                        End If
                        If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                        mSize = g.MeasureString(W, f, 5000, sf)
                        x1 = PLeft + 80 - mSize.Width
                        y1 = InjiTop + (DanC - StartDanC + 1) * 3

                        'Qf位置を見る。計算後の場合件数が１件である事。
                        If Val(KabeSyuturyokuData3Y(DanC, 12)) > 0 And KabeSyuturyokuData3Y(DanC, 2) / 1000 > 3 Then
                            W = W & "(3.0)"
                        End If

                        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
                    End If

                End If

                ' 接合部
                '計算までは1.00とする 

                If MMkai = 1 Then
                    ' Joint factor in Y: "1.00" for opening rows, skipped for code 100
                    ' (TaiShindanKOHO 2) and code 200, otherwise field 17.
                    If TaiShindan = 1 And Val(KabeSyuturyokuData1Y(DanC, 12)) > 0 Then
                        W = "1.00"
                    Else

                        If (TaiShindanKOHO = 2 And KabeSyuturyokuData1Y(DanC, 1) = 100) Or KabeSyuturyokuData1Y(DanC, 1) = 200 Then GoTo SkipPrintSetugoY
                        W = Format(KabeSyuturyokuData1Y(DanC, 17), "0.00")

                    End If

                ElseIf MMkai = 2 Then
                    If TaiShindan = 1 And Val(KabeSyuturyokuData2Y(DanC, 12)) > 0 Then
                        W = "1.00"
                    Else
                        If (TaiShindanKOHO = 2 And KabeSyuturyokuData2Y(DanC, 1) = 100) Or KabeSyuturyokuData2Y(DanC, 1) = 200 Then GoTo SkipPrintSetugoY
                        W = Format(KabeSyuturyokuData2Y(DanC, 17), "0.00")

                    End If

                ElseIf MMkai = 3 Then
                    If TaiShindan = 1 And Val(KabeSyuturyokuData3Y(DanC, 12)) > 0 Then
                        W = "1.00"
                    Else
                        If (TaiShindanKOHO = 2 And KabeSyuturyokuData3Y(DanC, 1) = 100) Or KabeSyuturyokuData3Y(DanC, 1) = 200 Then GoTo SkipPrintSetugoY
                        W = Format(KabeSyuturyokuData3Y(DanC, 17), "0.00")

                    End If

                End If

                If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                mSize = g.MeasureString(W, f, 5000, sf)
                x1 = PLeft + 98 - mSize.Width
                y1 = InjiTop + (DanC - StartDanC + 1) * 3
                g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

' Every Y row still reaches the corrected-strength column after the joint-factor GoTo.
SkipPrintSetugoY:
                '壁の雑壁による低減後耐力
                If MMkai = 1 Then W = Format(KabeSyuturyokuData1Y(DanC, 20), "0.00")
                If MMkai = 2 Then W = Format(KabeSyuturyokuData2Y(DanC, 20), "0.00")
                If MMkai = 3 Then W = Format(KabeSyuturyokuData3Y(DanC, 20), "0.00")
                If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                mSize = g.MeasureString(W, f, 5000, sf)
                x1 = PLeft + 118 - mSize.Width
                y1 = InjiTop + (DanC - StartDanC + 1) * 3
                g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

                '壁の長さ[m]　ｒ

                If TairyokuKeisan <> 3 Then '強制入力以外

                    ' As in X, opening rows drop the last three columns unless the checkbox is
                    ' checked.
                    If maincad.Check偏心充足計算.Checked = False Then
                        If MMkai = 1 And TaiShindan = 1 And Val(KabeSyuturyokuData1Y(DanC, 12)) > 0 Then
                            GoTo Skip1Y
                        ElseIf MMkai = 2 And TaiShindan = 1 And Val(KabeSyuturyokuData2Y(DanC, 12)) > 0 Then
                            GoTo Skip1Y
                        ElseIf MMkai = 3 And TaiShindan = 1 And Val(KabeSyuturyokuData3Y(DanC, 12)) > 0 Then
                            GoTo Skip1Y
                        End If
                    End If

                    If MMkai = 1 Then W = Format(KabeSyuturyokuData1Y(DanC, 23), "0.000")
                    If MMkai = 2 Then W = Format(KabeSyuturyokuData2Y(DanC, 23), "0.000")
                    If MMkai = 3 Then W = Format(KabeSyuturyokuData3Y(DanC, 23), "0.000")
                    If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                    mSize = g.MeasureString(W, f, 5000, sf)
                    x1 = PLeft + 138 - mSize.Width
                    y1 = InjiTop + (DanC - StartDanC + 1) * 3
                    g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

                    '壁の重心[m]　Ｘ
                    If MMkai = 1 Then W = Format(KabeSyuturyokuData1Y(DanC, 24), "0.000")
                    If MMkai = 2 Then W = Format(KabeSyuturyokuData2Y(DanC, 24), "0.000")
                    If MMkai = 3 Then W = Format(KabeSyuturyokuData3Y(DanC, 24), "0.000")
                    If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                    mSize = g.MeasureString(W, f, 5000, sf)
                    x1 = PLeft + 158 - mSize.Width
                    y1 = InjiTop + (DanC - StartDanC + 1) * 3
                    g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
                    '壁の剛心[m]　Ｙ
                    If MMkai = 1 Then W = Format(KabeSyuturyokuData1Y(DanC, 25), "0.000")
                    If MMkai = 2 Then W = Format(KabeSyuturyokuData2Y(DanC, 25), "0.000")
                    If MMkai = 3 Then W = Format(KabeSyuturyokuData3Y(DanC, 25), "0.000")
                    If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                    mSize = g.MeasureString(W, f, 5000, sf)
                    x1 = PLeft + 178 - mSize.Width
                    y1 = InjiTop + (DanC - StartDanC + 1) * 3
                    g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
                End If

Skip1Y:

            Next
        End If


        '合計
        '壁行数？
        InjiTop = InjiTop + 3 + (DanC - StartDanC + 1) * 3
        ' InjiWW3 now marks the rule between the wall rows and the totals. It is ruled in the
        ' closing block unless PageKento is 3.
        InjiWW3 = InjiTop

        ' On the first page of a split table (PageKento 3), the totals and the spec row are left
        ' off, and only the outer frame is closed here.
        If PageKento = 3 Then GoTo SkipPrintSiyoBunrui


        ' The totals labels need the same PTypeChk values as the rows. Otherwise Siyoban5 must be
        ' non-empty and PrintkakuninChk8 must equal 19, or drawing stops here.
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
           ((PTypeChk = 859746220 Or PTypeChk = 759746300 _
                         ) And TaiShindan = 1) Then


        Else
            If Siyoban5 = "" Or PrintkakuninChk8 <> 19 Then Exit Sub
        End If

        FontSize = 9
        f.Dispose() : f = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)
        InjiTop = InjiTop + 3

        ' The totals row is drawn at 9 points, 3 units below the table body, with labels centred
        ' vertically on InjiTop.
        W = "合計"
        mSize = g.MeasureString(W, f, 5000, sf)
        x1 = PLeft + 5
        y1 = InjiTop - mSize.Height / 2
        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

        '∑耐力
        If TaiShindan = 1 Then
            W = "∑耐力"
        Else
            W = "∑耐力"
        End If
        mSize = g.MeasureString(W, f, 5000, sf)
        x1 = PLeft + 118 - mSize.Width
        y1 = InjiTop - mSize.Height / 2
        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
        ' With values not forced, the two right-hand sum labels mirror the headings: one ends at
        ' 138 and one at 178. The second label's overline and exponent are placed near 174.
        If TairyokuKeisan <> 3 Then
            If HokoChk = True Then
                If TaiShindan = 1 Then
                    W = "∑(耐力･Ｙ)"
                Else
                    W = "∑(耐力･Ｙ)"
                End If
            Else
                If TaiShindan = 1 Then
                    W = "∑(耐力･Ｘ)"
                Else
                    W = "∑(耐力･Ｘ)"
                End If
            End If
            mSize = g.MeasureString(W, f, 5000, sf)
            x1 = PLeft + 138 - mSize.Width
            y1 = InjiTop - mSize.Height / 2
            g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)


            If HokoChk = True Then
                If TaiShindan = 1 Then
                    W = "∑(耐力･Ｙ )"
                Else
                    W = "∑(耐力･Ｙ )"
                End If
            Else
                If TaiShindan = 1 Then
                    W = "∑(耐力･Ｘ )"
                Else
                    W = "∑(耐力･Ｘ )"
                End If
            End If
            mSize = g.MeasureString(W, f, 5000, sf)
            x1 = PLeft + 178 - mSize.Width
            y1 = InjiTop - mSize.Height / 2
            g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

            ' This time the underscore is measured itself and set at PLeft + 174.5 minus its
            ' width, raised above the label. The 7-point "2" goes at PLeft + 174.
            W = "＿"
            mSize = g.MeasureString(W, f, 5000, sf)
            x1 = PLeft + 174.5 - mSize.Width
            y1 = InjiTop - mSize.Height - 1.5
            g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

            FontSize = 7
            f.Dispose() : f = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)
            '２
            W = "2"
            mSize = g.MeasureString(W, f, 5000, sf)
            x1 = PLeft + 174
            y1 = InjiTop - mSize.Height
            g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

        End If

        ' The numeric totals need the same PTypeChk values. Otherwise Siyoban5 must be non-empty
        ' and PrintkakuninChk9 must equal 42.
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
           ((PTypeChk = 859746220 Or PTypeChk = 759746300 _
                         ) And TaiShindan = 1) Then


        Else
            If Siyoban5 = "" Or PrintkakuninChk9 <> 42 Then Exit Sub
        End If

        FontSize = 9
        f.Dispose() : f = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)
        InjiTop = InjiTop + 4

        ' Ｑ　耐力
        If HokoChk = True Then
            ' For TaiShindan 1 with TairyokuKeisan 2 or 3, and the checkbox unchecked, the total
            ' shows the wall sum plus the extra-wall sum, with the plain wall sum in brackets. For
            ' example, 12.34 and 1.50 give "13.84(12.34)". With the checkbox checked, only the
            ' wall sum is shown.
            If TaiShindan = 1 And (TairyokuKeisan = 2 Or TairyokuKeisan = 3) Then
                If maincad.Check偏心充足計算.Checked = False Then
                    W = Format(SumKabeRyoXK(MMkai) + SumZatuKabeRyoXK(MMkai), "0.00") & "(" & Format(SumKabeRyoXK(MMkai), "0.00") & ")"
                Else
                    W = Format(SumKabeRyoXK(MMkai), "0.00")
                    If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                End If
            Else
                ' In every other case the printed total is the wall sum plus the extra-wall sum
                ' for this floor, padded and right-aligned at PLeft + 118.
                W = Format(SumKabeRyoXK(MMkai) + SumZatuKabeRyoXK(MMkai), "0.00")
                If Len(W) < 10 Then W = Space(10 - Len(W)) & W
            End If
            mSize = g.MeasureString(W, f, 5000, sf)
            x1 = PLeft + 118 - mSize.Width
            y1 = InjiTop - mSize.Height / 2
            g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

            'Qｒ
            If TairyokuKeisan <> 3 Then '強制入力状況以外
                W = Format(SumKabeKryoriXK(MMkai), "0.000")
                If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                mSize = g.MeasureString(W, f, 5000, sf)
                x1 = PLeft + 138 - mSize.Width
                y1 = InjiTop - mSize.Height / 2
                g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
                'X

                W = Format(SumKabeNejiriXK(MMkai), "0.000")

                If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                mSize = g.MeasureString(W, f, 5000, sf)
                x1 = PLeft + 178 - mSize.Width
                y1 = InjiTop - mSize.Height / 2
                g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
            End If

        Else
            ' Y-direction totals follow the X rules but read the YK sum arrays.
            If TaiShindan = 1 And (TairyokuKeisan = 2 Or TairyokuKeisan = 3) Then
                If maincad.Check偏心充足計算.Checked = False Then
                    W = Format(SumKabeRyoYK(MMkai) + SumZatuKabeRyoYK(MMkai), "0.00") & "(" & Format(SumKabeRyoYK(MMkai), "0.00") & ")"
                Else
                    W = Format(SumKabeRyoYK(MMkai), "0.00")
                    If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                End If
            Else
                W = Format(SumKabeRyoYK(MMkai) + SumZatuKabeRyoYK(MMkai), "0.00")
                If Len(W) < 10 Then W = Space(10 - Len(W)) & W
            End If

            mSize = g.MeasureString(W, f, 5000, sf)
            x1 = PLeft + 118 - mSize.Width
            y1 = InjiTop - mSize.Height / 2
            g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

            'Qｒ
            If TairyokuKeisan <> 3 Then '強制入力状況以外
                W = Format(SumKabeKryoriYK(MMkai), "0.000")
                If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                mSize = g.MeasureString(W, f, 5000, sf)
                x1 = PLeft + 138 - mSize.Width
                y1 = InjiTop - mSize.Height / 2
                g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

                'Y

                W = Format(SumKabeNejiriYK(MMkai), "0.000")

                If Len(W) < 10 Then W = Space(10 - Len(W)) & W
                mSize = g.MeasureString(W, f, 5000, sf)
                x1 = PLeft + 178 - mSize.Width
                y1 = InjiTop - mSize.Height / 2
                g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
            End If

        End If

        ' The rule under the totals needs the same PTypeChk values. Otherwise Siyoban5 must be
        ' non-empty and PrintkakuninChk4 must equal 88.
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
           ((PTypeChk = 859746220 Or PTypeChk = 759746300 _
                 ) And TaiShindan = 1) Then

        Else
            If Siyoban5 = "" Or PrintkakuninChk4 <> 88 Then Exit Sub
        End If

        '合計 BreakLINE  (次頁)
SkipPrintKenTotal:
        InjiTop = InjiTop + 3
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 181, InjiTop) ' 横罫線

        ' The foundation and joint spec row needs the same PTypeChk values. Otherwise Siyoban5
        ' must be non-empty and PrintkakuninChk5 must equal 12.
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
   ((PTypeChk = 859746220 Or PTypeChk = 759746300 _
         ) And TaiShindan = 1) Then


        Else
            If Siyoban5 = "" Or PrintkakuninChk5 <> 12 Then Exit Sub
        End If

        InjiTop = InjiTop + 3

        '基礎仕様
        If MMkai = 1 Then W = "基礎仕様" Else W = ""

        mSize = g.MeasureString(W, f, 5000, sf)
        x1 = PLeft + 15 - mSize.Width / 2
        y1 = InjiTop - mSize.Height / 2
        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
        ' The spec values use the proportional variant of the print face: the proportional Gothic
        ' when InsatuFont is the fixed Gothic, and the proportional Mincho otherwise. f is
        ' restored to InsatuFont right after.
        If InsatuFont = "ＭＳ ゴシック" Then
            f.Dispose() : f = New System.Drawing.Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Regular)

        Else
            f.Dispose() : f = New System.Drawing.Font("ＭＳ Ｐ明朝", FontSize, FontStyle.Regular)
        End If
        ' Only the last character of the main form's foundation label is printed. The y value
        ' reuses the label's mSize, so both sit on the same line.
        If MMkai = 1 Then W = Strings.Right(maincad.Label基礎仕様.Text, 1) Else W = ""
        x1 = PLeft + 40
        y1 = InjiTop - mSize.Height / 2
        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
        f.Dispose() : f = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)

        '接合部仕様
        W = "接合部仕様"
        mSize = g.MeasureString(W, f, 5000, sf)
        x1 = PLeft + 105 - mSize.Width / 2
        y1 = InjiTop - mSize.Height / 2
        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
        If InsatuFont = "ＭＳ ゴシック" Then
            f.Dispose() : f = New System.Drawing.Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Regular)
        Else
            f.Dispose() : f = New System.Drawing.Font("ＭＳ Ｐ明朝", FontSize, FontStyle.Regular)
        End If
        ' WWSetugoNo for this floor maps 1 to 4 onto Roman numerals at PLeft + 130. Any other
        ' value leaves W as the "接合部仕様" heading text, which is then drawn again at that spot.
        If WWSetugoNo(MMkai) = 1 Then W = "Ⅰ"
        If WWSetugoNo(MMkai) = 2 Then W = "Ⅱ"
        If WWSetugoNo(MMkai) = 3 Then W = "Ⅲ"
        If WWSetugoNo(MMkai) = 4 Then W = "Ⅳ"
        x1 = PLeft + 130
        y1 = InjiTop - mSize.Height / 2
        g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)
        f.Dispose() : f = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)


        ' InjiTop now sits at the bottom of the spec row, which is 6 units below the rule under
        ' the totals, and the short separators below span that height.
        InjiTop = InjiTop + 3

SkipPrintSiyoBunrui:
        ' Closing frame at width 0.3: a bottom rule plus left and right edges running from InjiWW1
        ' down to InjiTop. This block runs on every page that gets this far, including the split
        ' first page that jumps here.
        pn.Width = 0.3
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 181, InjiTop)   ' 横罫線
        g.DrawLine(pn, PLeft, InjiWW1, PLeft, InjiTop)   ' 縦罫線
        g.DrawLine(pn, PLeft + 181, InjiWW1, PLeft + 181, InjiTop)   ' 縦罫線
        pn.Width = 0.1

        ' On the split first page, InjiWW3 is the row-bottom position with no totals drawn, so the
        ' inner rule and the spec-row separators are skipped.
        If PageKento = 3 Then GoTo SkipPrintLine
        g.DrawLine(pn, PLeft, InjiWW3, PLeft + 181, InjiWW3)  ' 上辺横罫線
        ' The separator at PLeft + 30 bounds the foundation cell. It is drawn on floor 1, and on
        ' other floors only when KisoSiyoPrnChk is 1. The separators at 90 and 120 bound the joint
        ' cell on every floor.
        If MMkai = 1 Then
            g.DrawLine(pn, PLeft + 30, InjiTop - 6, PLeft + 30, InjiTop) ' 縦罫線
        Else
            If KisoSiyoPrnChk = 1 Then
                g.DrawLine(pn, PLeft + 30, InjiTop - 6, PLeft + 30, InjiTop) ' 縦罫線
            End If
        End If
        g.DrawLine(pn, PLeft + 90, InjiTop - 6, PLeft + 90, InjiTop) ' 縦罫線
        g.DrawLine(pn, PLeft + 120, InjiTop - 6, PLeft + 120, InjiTop) ' 縦罫線
SkipPrintLine:
        ' This note is printed just below the frame when the bracketed wall-sum form above was
        ' used, that is TaiShindan 1 with TairyokuKeisan 2 and the checkbox unchecked.
        If (TaiShindan = 1 And TairyokuKeisan = 2) AndAlso maincad.Check偏心充足計算.Checked = False Then
            W = "()内Σ耐力で、下記を計算する"
            mSize = g.MeasureString(W, f, 5000, sf)
            x1 = PLeft + 110
            y1 = InjiTop + 2.5 - mSize.Height / 2
            g.DrawString(W, f, System.Drawing.Brushes.Black, x1, y1)

        End If

        ' Normal end: the font, pen and brush created in this routine are released before
        ' returning.
        f.Dispose() : pn.Dispose() : brB.Dispose()
        Exit Sub


PError:

        ' Error path: a 72-point bold Gothic "Print Error" is drawn in silver. It is centred at x
        ' = 105 and y = PTop + 140; the x value takes no PLeft offset, so its position is fixed on
        ' the page.
        FontSize = 72
        f.Dispose() : f = New System.Drawing.Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)

        W = "Print Error"
        mSize = g.MeasureString(W, f, 5000, sf)
        x1 = 105 - mSize.Width / 2
        y1 = PTop + 140 - mSize.Height / 2
        g.DrawString(W, f, System.Drawing.Brushes.Silver, x1, y1)
        ' The drawing objects are released on the error path as well.
        f.Dispose() : pn.Dispose() : brB.Dispose()

    End Sub
End Class
