Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws a bordered wall-specification table onto the given Graphics for the ten wall entries
    ''' in KabeYoso rows 10 to 19, labelled ⑪ to ⑳. Before drawing, a user check sets PTypeChk and
    ''' closes the form when the result is 1. Layout depends on the shared InjiTop cursor, which the
    ''' method moves down past the table, and on PLeft, which offsets every column. InjiWW1 keeps
    ''' the table top so the vertical rules can be drawn after all rows. TaiShindan chooses between
    ''' a single value column and a strength/stiffness layout with joint reductions, and
    ''' KanaKeisanCHK adds a wall-multiplier note to each total row. Any runtime error jumps to a
    ''' handler that prints a large grey "Print Error" instead.
    ''' </summary>
    Private Sub 壁仕様一覧２(g As Graphics)
        ' Pen and brush both start black. The brush is later recoloured grey for the shaded total
        ' cells. Both are disposed on every exit path.
        Dim pn As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FontSize As Single
        Dim Font As System.Drawing.Font
        FontSize = 9
        Font = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)

        Dim PointX, PointY As Single
        Dim sf As New StringFormat
        ' p125 is a scratch array. It holds either line endpoints or the x, y, width and height of
        ' a shaded cell. Index 0 is never used.
        Dim p125(4) As Single

        ' From here on, any runtime error goes to LABELerror. That includes a failed file read, a
        ' bad Base64 string, a non-date line or a negative Space count.
        On Error GoTo LABELerror
        Dim size As SizeF
        ' The check runs only when PTypeChk is not 1.
        If PTypeChk <> 1 Then
            ' If either helper executable is in the startup folder, the work-file path is used.
            ' Otherwise the registry/password path runs.
            If Not Dir(Application.StartupPath & "\Ta5HspCk2.exe", vbNormal) = "" Or Not Dir(Application.StartupPath & "\Ta5HspCk1.exe", vbNormal) = "" Then
                ' Without the work file there is nothing to compare, so the check fails at once.
                If Dir(TempPath & "Ta5work.DAT", vbNormal) = "" Then
                    PTypeChk = 1
                Else
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Dim ImportPTypeChk As String
                    ' The work file must hold three lines in this order: the diagnosis type, the
                    ' value stored into USBID, and a date. A missing line or a third line that is
                    ' not a date raises an error.
                    ImportPTypeChk = LineInput(fileNO) : USBID = LineInput(fileNO) : Dim ImportDatechk As Date = CDate(LineInput(fileNO)) : FileClose(fileNO)
                    ' The diagnosis type decides which helper process must be running and which
                    ' code PTypeChk receives on success.
                    If ImportPTypeChk = "一般耐震診断" Then
                        Dim myProcess As System.Diagnostics.Process
                        For Each myProcess In System.Diagnostics.Process.GetProcesses()
                            If myProcess.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries. A result below
                                ' 1 therefore means the file date is on the same day as Datechk,
                                ' whatever the time of day.
                                If Math.Abs(DateDiff("d", Datechk, ImportDatechk)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                ' Jumping past the fallback assignment keeps the result for the
                                ' first matching process. If no process matches, the loop finishes
                                ' and PTypeChk becomes 1.
                                GoTo LABEL8000
                            End If
                        Next myProcess
                        PTypeChk = 1
LABEL8000:
                    ElseIf ImportPTypeChk = "精密耐震診断" Then
                        Dim myProcess As System.Diagnostics.Process
                        For Each myProcess In System.Diagnostics.Process.GetProcesses()
                            If myProcess.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, ImportDatechk)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo LABEL8001
                            End If
                        Next myProcess
                        PTypeChk = 1
LABEL8001:
                    Else
                        ' Any other type text in the work file fails the check.
                        PTypeChk = 1
                    End If
                End If
            Else
                Dim bytData As Byte()
                ' The stored password is Base64 text. If it is missing, the form is asked to
                ' close.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "") : If PASSWORD1 = "" Then Me.Close()
                bytData = System.Convert.FromBase64String(PASSWORD1) : PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytData)
                ' The second stored value is optional and is decoded only when present.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "") : If PASSWORD3 = "" Then
                Else : bytData = System.Convert.FromBase64String(PASSWORD3) : PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytData)
                End If
                ' Time_PASSWORD(0) is built from four settings. Each adds TegWbb characters taken
                ' from position TegWbb, and only when that setting is exactly four characters
                ' long. Missing or shorter settings add nothing, so the result can be partial or
                ' empty.
                Time_PASSWORD(0) = ""
                Dim PWSEACHkey0 As String
                PWSEACHkey0 = GetSetting("MineLix", "Settei", "Ktsc01", "") : If Len(PWSEACHkey0) = 4 Then Time_PASSWORD(0) = Mid(PWSEACHkey0, TegWbb, TegWbb)
                PWSEACHkey0 = GetSetting("MineLix", "Settei", "Ktsc02", "") : If Len(PWSEACHkey0) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(PWSEACHkey0, TegWbb, TegWbb)
                PWSEACHkey0 = GetSetting("MineLix", "Settei", "Ktsc03", "") : If Len(PWSEACHkey0) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(PWSEACHkey0, TegWbb, TegWbb)
                PWSEACHkey0 = GetSetting("MineLix", "Settei", "Ktsc04", "") : If Len(PWSEACHkey0) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(PWSEACHkey0, TegWbb, TegWbb)
                Time_PASSWORD(3) = ""
                ' Time_PASSWORD(3) is built the same way from four values under the abkTaPw key in
                ' the current user hive. If that key is missing, it stays empty.
                Dim Regkey1 As Microsoft.Win32.RegistryKey
                Regkey1 = Microsoft.Win32.Registry.CurrentUser
                Regkey1 = Regkey1.OpenSubKey(abkTaPw)
                If Regkey1 Is Nothing Then
                Else
                    PWSEACHkey0 = Regkey1.GetValue("ProNo01")
                    If Len(PWSEACHkey0) = 4 Then Time_PASSWORD(3) = Mid(PWSEACHkey0, TegWbb, TegWbb)
                    PWSEACHkey0 = Regkey1.GetValue("ProNo02")
                    If Len(PWSEACHkey0) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(PWSEACHkey0, TegWbb, TegWbb)
                    PWSEACHkey0 = Regkey1.GetValue("ProNo03")
                    If Len(PWSEACHkey0) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(PWSEACHkey0, TegWbb, TegWbb)
                    PWSEACHkey0 = Regkey1.GetValue("ProNo04")
                    If Len(PWSEACHkey0) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(PWSEACHkey0, TegWbb, TegWbb)
                End If
                ' PTypeChk is set to 1 before PasswordCHK10 runs. The check counts as passed only
                ' if that method changes it; with no password it stays 1.
                PTypeChk = 1
                If PASSWORD1 <> "" Then PasswordCHK10()
            End If
            ' Both paths end here, and a result of 1 closes the form.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        FontSize = 9
        Font.Dispose()
        Font = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)
        pn.Width = 0.3
        ' An 8-unit gap separates the table from what was printed above. InjiWW1 keeps this top
        ' edge for the vertical rules drawn after the loop.
        InjiTop = InjiTop + 8 : InjiWW1 = InjiTop
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop) : InjiTop = InjiTop + 3

        ' Header text is centred on each column's midpoint: number at 7.5 (column 0–15), position
        ' at 22.5 (15–30) and method at 80. These labels sit 1.5 below the cursor, so they are
        ' centred across both header lines.
        W = "番号"
        size = g.MeasureString(W, Font, 5000, sf)
        PointX = PLeft + 7.5 - size.Width / 2
        PointY = InjiTop + 1.5 - size.Height / 2
        g.DrawString(W, Font, Brushes.Black, PointX, PointY)

        W = "位置"
        size = g.MeasureString(W, Font, 5000, sf)
        PointX = PLeft + 22.5 - size.Width / 2
        PointY = InjiTop + 1.5 - size.Height / 2
        g.DrawString(W, Font, Brushes.Black, PointX, PointY)

        W = "工　　　　法"
        size = g.MeasureString(W, Font, 5000, sf)
        PointX = PLeft + 80 - size.Width / 2
        PointY = InjiTop + 1.5 - size.Height / 2
        g.DrawString(W, Font, Brushes.Black, PointX, PointY)

        ' Value headings go on the first header line and their units on the second. Strength is
        ' centred at 150; stiffness is centred at 170 and appears only when TaiShindan is 2.
        W = "基準耐力"
        size = g.MeasureString(W, Font, 5000, sf)
        PointX = PLeft + 150 - size.Width / 2
        PointY = InjiTop - size.Height / 2
        g.DrawString(W, Font, Brushes.Black, PointX, PointY)
        If TaiShindan = 2 Then
            W = "基準剛性"
            size = g.MeasureString(W, Font, 5000, sf)
            PointX = PLeft + 170 - size.Width / 2
            PointY = InjiTop - size.Height / 2
            g.DrawString(W, Font, Brushes.Black, PointX, PointY)
        End If

        InjiTop = InjiTop + 3
        W = "kN/m"
        size = g.MeasureString(W, Font, 5000, sf)
        PointX = PLeft + 150 - size.Width / 2
        PointY = InjiTop - size.Height / 2
        g.DrawString(W, Font, Brushes.Black, PointX, PointY)
        If TaiShindan = 2 Then
            W = "kN/rad/m"
            size = g.MeasureString(W, Font, 5000, sf)
            PointX = PLeft + 170 - size.Width / 2
            PointY = InjiTop - size.Height / 2
            g.DrawString(W, Font, Brushes.Black, PointX, PointY)
        End If

        ' Each entry has four 5.6-high sub-rows (outer, middle, inner, total) plus a 3-unit gap.
        ' The cursor therefore moves 3 + 7 × 2.8 = 22.6 per entry, or 226 for all ten, whether or
        ' not the entry prints.
        For j As Integer = 0 To 9
            pn.Width = 0.1
            InjiTop = InjiTop + 3
            g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop) : InjiTop = InjiTop + 2.8
            ' Column 6 holds the entry total. An entry whose total is not positive keeps its ruled
            ' rows but prints no text.
            If Val(KabeYoso(j + 10, 6)) > 0 Then
                W = "外"
                size = g.MeasureString(W, Font, 5000, sf)
                PointX = PLeft + 22.5 - size.Width / 2
                PointY = InjiTop - size.Height / 2
                g.DrawString(W, Font, Brushes.Black, PointX, PointY)
                ' Method text is left-aligned at 35, just right of the position-column border at
                ' 30. Its vertical offset reuses the height measured for the position label.
                W = KabeYoso(j + 10, 0)
                PointX = PLeft + 35
                PointY = InjiTop - size.Height / 2
                g.DrawString(W, Font, Brushes.Black, PointX, PointY)
                If Val(KabeYoso(j + 10, 3)) > 0 Then
                    ' Numbers are padded with leading spaces to ten characters, then right-aligned
                    ' at 153. For example, "2.50" gets six spaces. A value longer than ten
                    ' characters makes Space fail and sends control to the error handler.
                    W = Format(KabeYoso(j + 10, 3), "0.00") : W = Space(10 - Len(W)) & W
                    size = g.MeasureString(W, Font, 5000, sf)
                    PointX = PLeft + 153 - size.Width
                    PointY = InjiTop - size.Height / 2
                    g.DrawString(W, Font, Brushes.Black, PointX, PointY)
                End If
                If TaiShindan = 2 Then
                    If Val(KabeYoso(j + 10, 8)) > 0 Then
                        ' Stiffness is printed as stored, without number formatting, and
                        ' right-aligned at 173 inside the 160–180 column.
                        W = KabeYoso(j + 10, 8) : W = Space(10 - Len(W)) & W
                        size = g.MeasureString(W, Font, 5000, sf)
                        PointX = PLeft + 173 - size.Width
                        PointY = InjiTop - size.Height / 2
                        g.DrawString(W, Font, Brushes.Black, PointX, PointY)
                    End If
                End If
            End If

            InjiTop = InjiTop + 2.8
            ' Sub-row rules start at 15, so the number cell spans all four sub-rows of an entry.
            g.DrawLine(pn, PLeft + 15, InjiTop, PLeft + 180, InjiTop) : InjiTop = InjiTop + 2.8
            If Val(KabeYoso(j + 10, 6)) > 0 Then
                ' j maps to labels ⑪ to ⑳, matching KabeYoso rows 10 to 19.
                If j = 0 Then W = "⑪"
                If j = 1 Then W = "⑫"
                If j = 2 Then W = "⑬"
                If j = 3 Then W = "⑭"
                If j = 4 Then W = "⑮"
                If j = 5 Then W = "⑯"
                If j = 6 Then W = "⑰"
                If j = 7 Then W = "⑱"
                If j = 8 Then W = "⑲"
                If j = 9 Then W = "⑳"
                size = g.MeasureString(W, Font, 5000, sf)
                PointX = PLeft + 7.5 - size.Width / 2
                PointY = InjiTop - size.Height / 2
                g.DrawString(W, Font, Brushes.Black, PointX, PointY)

                W = "中"
                size = g.MeasureString(W, Font, 5000, sf)
                PointX = PLeft + 22.5 - size.Width / 2
                PointY = InjiTop - size.Height / 2
                g.DrawString(W, Font, Brushes.Black, PointX, PointY)

                W = KabeYoso(j + 10, 1)
                PointX = PLeft + 35
                PointY = InjiTop - size.Height / 2
                g.DrawString(W, Font, Brushes.Black, PointX, PointY)

                ' When TaiShindan is 1, only the plain middle strength prints. Otherwise, column
                ' 12 values 1 to 3 choose the joint-reduction layout, and any other value prints
                ' strength and stiffness unreduced.
                If TaiShindan = 1 Then
                    If Val(KabeYoso(j + 10, 4)) > 0 Then
                        W = Format(KabeYoso(j + 10, 4), "0.00") : W = Space(10 - Len(W)) & W
                        size = g.MeasureString(W, Font, 5000, sf)
                        PointX = PLeft + 153 - size.Width
                        PointY = InjiTop - size.Height / 2
                        g.DrawString(W, Font, Brushes.Black, PointX, PointY)
                    End If
                ElseIf KabeYoso(j + 10, 12) = 1 Or KabeYoso(j + 10, 12) = 2 Or KabeYoso(j + 10, 12) = 3 Then
                    ' The reduced layout uses a 7 pt font so two text lines fit inside the 5.6
                    ' sub-row, placed 1.3 above and below its centre.
                    FontSize = 7
                    Font.Dispose()
                    Font = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)
                    ' The joint label and the coefficient from column 7 are right-aligned at 138,
                    ' just left of the strength column border at 140.
                    If KabeYoso(j + 10, 12) = 1 Then W = "2.0倍用金物以上"
                    If KabeYoso(j + 10, 12) = 2 Then W = "1.5倍用金物"
                    If KabeYoso(j + 10, 12) = 3 Then W = "釘打ち(2-N75程度)以下"
                    size = g.MeasureString(W, Font, 5000, sf)
                    PointX = PLeft + 138 - size.Width
                    PointY = InjiTop - 1.3 - size.Height / 2
                    g.DrawString(W, Font, Brushes.Black, PointX, PointY)
                    W = "接合仕様低減係数：" & Format(KabeYoso(j + 10, 7), "0.0")
                    size = g.MeasureString(W, Font, 5000, sf)
                    PointX = PLeft + 138 - size.Width
                    PointY = InjiTop + 1.3 - size.Height / 2
                    g.DrawString(W, Font, Brushes.Black, PointX, PointY)
                    If Val(KabeYoso(j + 10, 4)) > 0 Then
                        ' The base strength appears in parentheses on the upper line. Its width is
                        ' measured before ")" is added, so the closing parenthesis overhangs and
                        ' the digits line up with plain numbers.
                        W = "(" & Format(KabeYoso(j + 10, 4), "0.00") : W = Space(10 - Len(W)) & W
                        size = g.MeasureString(W, Font, 5000, sf) : W = W & ")"
                        PointX = PLeft + 153 - size.Width
                        PointY = InjiTop - 1.3 - size.Height / 2
                        g.DrawString(W, Font, Brushes.Black, PointX, PointY)
                        ' For earthen walls with bracing, only the part above a thickness-band
                        ' constant (2.4, 2.8, 3.5 or 3.9) is reduced. Fix(x × 100 + 0.01) / 100
                        ' truncates to two decimals, and the 0.01 absorbs binary rounding error.
                        ' Example: 3.00 with coefficient 0.7 in the 40–50 band gives 0.6 × 0.7 +
                        ' 2.4 = 2.82.
                        If InStr(KabeYoso(j + 10, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                            W = Format(Fix(((Val(KabeYoso(j + 10, 4)) - 2.4) * Val(KabeYoso(j + 10, 7)) + 2.4) * 100 + 0.01) / 100, "0.00")
                        ElseIf InStr(KabeYoso(j + 10, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                            W = Format(Fix(((Val(KabeYoso(j + 10, 4)) - 2.8) * Val(KabeYoso(j + 10, 7)) + 2.8) * 100 + 0.01) / 100, "0.00")
                        ElseIf InStr(KabeYoso(j + 10, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                            W = Format(Fix(((Val(KabeYoso(j + 10, 4)) - 3.5) * Val(KabeYoso(j + 10, 7)) + 3.5) * 100 + 0.01) / 100, "0.00")
                        ElseIf InStr(KabeYoso(j + 10, 1), "土塗壁90≦t 筋かい") > 0 Then
                            W = Format(Fix(((Val(KabeYoso(j + 10, 4)) - 3.9) * Val(KabeYoso(j + 10, 7)) + 3.9) * 100 + 0.01) / 100, "0.00")
                        Else
                            ' Other walls reduce the whole value. Example: 2.50 × 0.8 = 2.0, then
                            ' 200.01 truncates to 200, printed as "2.00".
                            W = Format(Fix(((Val(KabeYoso(j + 10, 4)) * Val(KabeYoso(j + 10, 7)))) * 100 + 0.01) / 100, "0.00")
                        End If : W = Space(10 - Len(W)) & W
                        size = g.MeasureString(W, Font, 5000, sf)
                        PointX = PLeft + 153 - size.Width
                        PointY = InjiTop + 1.3 - size.Height / 2
                        g.DrawString(W, Font, Brushes.Black, PointX, PointY)
                    End If
                    ' Stiffness follows the same pattern with constants 480, 560, 680 and 750 and
                    ' is truncated to a whole number. Example: 1000 with coefficient 0.7 in the
                    ' 40–50 band gives 520 × 0.7 + 480.01 = 844.01, printed as 844.
                    If Val(KabeYoso(j + 10, 9)) > 0 Then
                        W = "(" & KabeYoso(j + 10, 9) : W = Space(10 - Len(W)) & W
                        size = g.MeasureString(W, Font, 5000, sf) : W = W & ")"
                        PointX = PLeft + 173 - size.Width
                        PointY = InjiTop - 1.3 - size.Height / 2
                        g.DrawString(W, Font, Brushes.Black, PointX, PointY)
                        If InStr(KabeYoso(j + 10, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                            W = Fix((Val(KabeYoso(j + 10, 9)) - 480) * Val(KabeYoso(j + 10, 7)) + 480.01)
                        ElseIf InStr(KabeYoso(j + 10, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                            W = Fix((Val(KabeYoso(j + 10, 9)) - 560) * Val(KabeYoso(j + 10, 7)) + 560.01)
                        ElseIf InStr(KabeYoso(j + 10, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                            W = Fix((Val(KabeYoso(j + 10, 9)) - 680) * Val(KabeYoso(j + 10, 7)) + 680.01)
                        ElseIf InStr(KabeYoso(j + 10, 1), "土塗壁90≦t 筋かい") > 0 Then
                            W = Fix((Val(KabeYoso(j + 10, 9)) - 750) * Val(KabeYoso(j + 10, 7)) + 750.01)
                        Else
                            W = Fix(Val(KabeYoso(j + 10, 9)) * Val(KabeYoso(j + 10, 7)) + 0.01)
                        End If : W = Space(10 - Len(W)) & W
                        size = g.MeasureString(W, Font, 5000, sf)
                        PointX = PLeft + 173 - size.Width
                        PointY = InjiTop + 1.3 - size.Height / 2
                        g.DrawString(W, Font, Brushes.Black, PointX, PointY)
                    End If
                    ' The 9 pt font is restored so later sub-rows and entries are not drawn small.
                    FontSize = 9
                    Font.Dispose()
                    Font = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)
                Else
                    ' With no joint code, the middle values print exactly as stored, with no
                    ' reduction.
                    FontSize = 9
                    Font.Dispose()
                    Font = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)
                    If Val(KabeYoso(j + 10, 4)) > 0 Then
                        W = Format(KabeYoso(j + 10, 4), "0.00") : W = Space(10 - Len(W)) & W
                        size = g.MeasureString(W, Font, 5000, sf)
                        PointX = PLeft + 153 - size.Width
                        PointY = InjiTop - size.Height / 2
                        g.DrawString(W, Font, Brushes.Black, PointX, PointY)
                    End If
                    If Val(KabeYoso(j + 10, 9)) > 0 Then
                        W = KabeYoso(j + 10, 9) : W = Space(10 - Len(W)) & W
                        size = g.MeasureString(W, Font, 5000, sf)
                        PointX = PLeft + 173 - size.Width
                        PointY = InjiTop - size.Height / 2
                        g.DrawString(W, Font, Brushes.Black, PointX, PointY)
                    End If
                End If
            End If
            InjiTop = InjiTop + 2.8
            g.DrawLine(pn, PLeft + 15, InjiTop, PLeft + 180, InjiTop) : InjiTop = InjiTop + 2.8
            If Val(KabeYoso(j + 10, 6)) > 0 Then
                ' The inner row mirrors the outer row, using column 2 for the method, column 5 for
                ' strength and column 10 for stiffness.
                W = "内"
                size = g.MeasureString(W, Font, 5000, sf)
                PointX = PLeft + 22.5 - size.Width / 2
                PointY = InjiTop - size.Height / 2
                g.DrawString(W, Font, Brushes.Black, PointX, PointY)
                W = KabeYoso(j + 10, 2)
                PointX = PLeft + 35
                PointY = InjiTop - size.Height / 2
                g.DrawString(W, Font, Brushes.Black, PointX, PointY)
                If Val(KabeYoso(j + 10, 5)) > 0 Then
                    W = Format(KabeYoso(j + 10, 5), "0.00") : W = Space(10 - Len(W)) & W
                    size = g.MeasureString(W, Font, 5000, sf)
                    PointX = PLeft + 153 - size.Width
                    PointY = InjiTop - size.Height / 2
                    g.DrawString(W, Font, Brushes.Black, PointX, PointY)
                End If
                If TaiShindan = 2 Then
                    If Val(KabeYoso(j + 10, 10)) > 0 Then
                        W = KabeYoso(j + 10, 10) : W = Space(10 - Len(W)) & W
                        size = g.MeasureString(W, Font, 5000, sf)
                        PointX = PLeft + 173 - size.Width
                        PointY = InjiTop - size.Height / 2
                        g.DrawString(W, Font, Brushes.Black, PointX, PointY)
                    End If
                End If
            End If

            ' Two half-steps move the cursor to the centre of the total sub-row. The rule above it
            ' is drawn at the end of the iteration.
            InjiTop = InjiTop + 2.8
            InjiTop = InjiTop + 2.8
            If Val(KabeYoso(j + 10, 6)) > 0 Then
                W = "合計"
                size = g.MeasureString(W, Font, 5000, sf)
                ' When KanaKeisanCHK is 0, the total label sits in the position column. Otherwise
                ' it moves to 132.5, a short divider at 125 closes it off, and the method column
                ' shows the wall multiplier from column 16.
                If KanaKeisanCHK = 0 Then
                    PointX = PLeft + 22.5 - size.Width / 2
                    PointY = InjiTop - size.Height / 2
                    g.DrawString(W, Font, Brushes.Black, PointX, PointY)
                Else
                    PointX = PLeft + 132.5 - size.Width / 2
                    PointY = InjiTop - size.Height / 2
                    g.DrawString(W, Font, Brushes.Black, PointX, PointY)

                    p125(1) = PLeft + 125 : p125(2) = InjiTop - 2.8
                    p125(3) = PLeft + 125 : p125(4) = InjiTop + 2.8
                    g.DrawLine(pn, p125(1), p125(2), p125(3), p125(4))

                    If KabeYoso(j + 10, 16) > 0 Then
                        W = "壁倍率= " & Format(KabeYoso(j + 10, 16), "0.00")
                        ' Only codes 1, 3, 4, 6, 7 and 9 in column 17 add a brace description.
                        ' Code 0 or any other code leaves just the multiplier.
                        If KabeYoso(j + 10, 17) = 0 Then
                        ElseIf KabeYoso(j + 10, 17) = 1 Then
                            W = W & "　30*90 片筋かい"
                        ElseIf KabeYoso(j + 10, 17) = 3 Then
                            W = W & "　30*90 タスキ掛"
                        ElseIf KabeYoso(j + 10, 17) = 4 Then
                            W = W & "　45*90 片筋かい"
                        ElseIf KabeYoso(j + 10, 17) = 6 Then
                            W = W & "　45*90 タスキ掛"
                        ElseIf KabeYoso(j + 10, 17) = 7 Then
                            W = W & "　90*90 片筋かい"
                        ElseIf KabeYoso(j + 10, 17) = 9 Then
                            W = W & "　90*90 タスキ掛"
                        End If
                        PointX = PLeft + 35
                        PointY = InjiTop - size.Height / 2
                        g.DrawString(W, Font, Brushes.Black, PointX, PointY)
                    End If
                End If
                ' Total cells are shaded grey over the full sub-row, from 2.8 above to 2.8 below
                ' the centre, before the totals are written on top.
                myBrush.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
                p125(1) = PLeft + 140 : p125(2) = InjiTop - 2.8 : p125(3) = 20 : p125(4) = 5.6
                g.FillRectangle(myBrush, p125(1), p125(2), p125(3), p125(4))
                If Val(KabeYoso(j + 10, 6)) > 0 Then
                    W = Format(KabeYoso(j + 10, 6), "0.00") : W = Space(10 - Len(W)) & W
                    size = g.MeasureString(W, Font, 5000, sf)
                    PointX = PLeft + 153 - size.Width
                    PointY = InjiTop - size.Height / 2
                    g.DrawString(W, Font, Brushes.Black, PointX, PointY)
                End If
                If TaiShindan = 2 Then
                    myBrush.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
                    p125(1) = PLeft + 160 : p125(2) = InjiTop - 2.8 : p125(3) = 20 : p125(4) = 5.6
                    g.FillRectangle(myBrush, p125(1), p125(2), p125(3), p125(4))
                    If Val(KabeYoso(j + 10, 11)) > 0 Then
                        W = KabeYoso(j + 10, 11) : W = Space(10 - Len(W)) & W
                        size = g.MeasureString(W, Font, 5000, sf)
                        PointX = PLeft + 173 - size.Width
                        PointY = InjiTop - size.Height / 2
                        g.DrawString(W, Font, Brushes.Black, PointX, PointY)
                    End If
                End If
            End If
            ' The rule between the inner and total sub-rows is drawn last, after the shading, so
            ' the grey fill cannot cover it. It is drawn for empty entries too.
            p125(1) = PLeft + 15 : p125(2) = InjiTop - 2.8
            p125(3) = PLeft + 180 : p125(4) = InjiTop - 2.8
            g.DrawLine(pn, p125(1), p125(2), p125(3), p125(4))
        Next j

        ' The closing rule sits 2.8 below the last total centre, at the bottom of its sub-row.
        ' This leaves InjiTop at the table bottom for whatever prints next.
        pn.Width = 0.3
        InjiTop = InjiTop + 2.8
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Outer verticals use the 0.3 pen. The thin inner borders at 15, 30, 140 and 160 follow,
        ' and all run from InjiWW1 down to the final cursor.
        g.DrawLine(pn, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(pn, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        pn.Width = 0.1
        g.DrawLine(pn, PLeft + 15, InjiWW1, PLeft + 15, InjiTop)
        g.DrawLine(pn, PLeft + 30, InjiWW1, PLeft + 30, InjiTop)
        g.DrawLine(pn, PLeft + 140, InjiWW1, PLeft + 140, InjiTop)
        g.DrawLine(pn, PLeft + 160, InjiWW1, PLeft + 160, InjiTop)

        ' Font, pen and brush are released on normal exit. The handler below releases them on the
        ' error path.
        Font.Dispose()
        pn.Dispose()
        myBrush.Dispose()
        Exit Sub

' The error path swaps in a 72 pt bold font and prints "Print Error" in silver, centred at x = 105
' and y = PTop + 140, so a failed page is clearly marked. The method then returns normally.
LABELerror:
        FontSize = 72
        Font.Dispose()
        Font = New System.Drawing.Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)

        W = "Print Error"
        size = g.MeasureString(W, Font, 5000, sf)
        PointX = 105 - size.Width / 2
        PointY = PTop + 140 - size.Height / 2
        g.DrawString(W, Font, Brushes.Silver, PointX, PointY)
        Font.Dispose()
        pn.Dispose()
        myBrush.Dispose()
    End Sub

End Class
