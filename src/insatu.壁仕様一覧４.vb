' Draws the fourth wall-specification table onto a Graphics surface, after first deciding whether
' printing is allowed. While PTypeChk is not 1, the method reads a work file or stored settings
' and sets PTypeChk, closing the form if the result is 1. It then lays out a header and ten
' fixed-height rows from KabeYoso rows 30 to 39. Each row has outer, middle, inner and total
' sub-rows, and the shared cursor InjiTop moves down as each one is drawn. The vertical column
' lines are drawn last, from the saved table top InjiWW1 to the final cursor. Any runtime error
' goes to a handler that prints a large grey "Print Error" instead.
Imports System.Drawing.Printing

Partial Public Class insatu
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Needs PLeft, PTop, InjiTop, InsatuFont, TaiShindan, KanaKeisanCHK and KabeYoso to be set
    ''' before the call. Leaves InjiTop at the table's bottom edge so the next section can continue
    ''' from there.
    ''' </summary>
    Private Sub 壁仕様一覧４(ByVal g As System.Drawing.Graphics)

        ' Holds the raw registry values read in the permission block before they are
        ' length-checked.
        Dim buf As String

        ' ## 2014.10 ファイルのタイムスタンプを取得する
        Dim ft As Date

        Dim j As Single, k As Single
        ' Scratch coordinates for lines and rectangles, filled in as x1, y1, x2, y2 or x, y,
        ' width, height; index 0 is never written.
        Dim pos() As Single

        Dim fntSTR As Font
        Dim FontSize As Single
        ' One pen is reused for every line and its Width is switched: 0.3 for the outer frame and
        ' header rule, 0.1 for the inner grid.
        Dim b As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim bbs As New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        FontSize = 9
        fntSTR = New Font(InsatuFont, FontSize, Drawing.FontStyle.Regular)

        ' The default format is used for every measurement, and the 5000 layout width keeps each
        ' string on one line.
        Dim drawFormat As New System.Drawing.StringFormat()
        ReDim pos(4)

        ' From here on, any runtime error jumps to the handler at the end, leaving InjiTop
        ' wherever drawing had reached.
        On Error GoTo 壁仕様一覧４_Err

        '壁仕様一覧4を印刷するのかチェックする
        Dim sizee As System.Drawing.SizeF '描画する文字列のサイズ
        ' The whole permission block is skipped once PTypeChk already equals 1; inside it, 1 is
        ' the value that makes the form close at the end of the block.
        If PTypeChk <> 1 Then
            ' The first branch runs when either checker executable exists in the startup folder;
            ' otherwise the stored-settings branch below is used.
            If (Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "") Then
                '一般か精密がインストールされているか
                If (Dir(TempPath & "Ta5work.DAT") = "") Then
                    PTypeChk = 1
                Else
                    Dim strths As String
                    Dim p As System.Diagnostics.Process
                    FileNO = FreeFile()
                    ' The work file must hold three lines in this order: the mode name, the value
                    ' kept in USBID, and a timestamp converted into ft.
                    FileOpen(FileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    strths = LineInput(FileNO)
                    USBID = LineInput(FileNO)

                    ' ## 2014.10 実行していた動作ファイルのタイムスタンプ
                    ft = LineInput(FileNO)
                    FileClose(FileNO)

                    ' The mode name picks which checker process must be running; any other name
                    ' gives PTypeChk = 1.
                    If strths = "一般耐震診断" Then

                        Dim ps() As System.Diagnostics.Process
                        '起動中のプロセスを取り出す
                        ps = System.Diagnostics.Process.GetProcesses()
                        'プロセス名を列挙する
                        For Each p In ps
                            ' A matching process ends the loop with the value set from the
                            ' timestamp test, so earlier non-matching processes that set 1 do not
                            ' affect the result.
                            If p.ProcessName = "Ta5HspCk1" Then

                                ' ## 2014.10 タイムスタンプをチェックする
                                If Math.Abs(DateDiff("d", Datechk, ft)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    ' パスワードが古い場合
                                    PTypeChk = 1
                                End If

                                Exit For
                            Else
                                PTypeChk = 1
                            End If
                        Next p

                    ElseIf strths = "精密耐震診断" Then


                        Dim ps() As System.Diagnostics.Process
                        '起動中のプロセスを取り出す
                        ps = System.Diagnostics.Process.GetProcesses()
                        'プロセス名を列挙する
                        For Each p In ps
                            If p.ProcessName = "Ta5HspCk2" Then

                                ' ## 2014.10 タイムスタンプをチェックする
                                If Math.Abs(DateDiff("d", Datechk, ft)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    ' パスワードが古い場合
                                    PTypeChk = 1
                                End If

                                Exit For
                            Else
                                PTypeChk = 1
                            End If
                        Next p
                    Else
                        PTypeChk = 1
                    End If
                End If
            Else
                ' Without the checker executables, the value is read from the application settings
                ' and stored Base64-encoded, so it is decoded to UTF-8 text before use.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Me.Close()
                End If

                '暗号化されている文字列を復号化する
                '復号化する
                Dim bytDec As Byte()
                bytDec = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytDec)

                ' This second stored value is optional and is decoded only when present; an empty
                ' result is left empty.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                If PASSWORD3 = "" Then
                    '  2012.11.21
                    '  1.0.3.0以降で行われない制御
                Else
                    '暗号化されている文字列を復号化する
                    '復号化する
                    bytDec = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytDec)
                End If


                Time_PASSWORD(0) = ""

                '----- 2011/01/28
                Dim StrBuf As String
                StrBuf = GetSetting("MineLix", "Settei", "Ktsc01", "")
                ' Each of the four settings contributes a piece only when it is exactly four
                ' characters long; Mid takes TegWbb characters starting at position TegWbb, and
                ' missing or other-length values add nothing.
                If Len(StrBuf) = 4 Then
                    Time_PASSWORD(0) = Mid(StrBuf, TegWbb, TegWbb)
                End If

                StrBuf = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(StrBuf) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(StrBuf, TegWbb, TegWbb)
                End If

                StrBuf = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(StrBuf) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(StrBuf, TegWbb, TegWbb)
                End If

                StrBuf = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(StrBuf) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(StrBuf, TegWbb, TegWbb)
                End If

                Time_PASSWORD(3) = ""
                ' The same four-piece assembly is repeated from a subkey of the current user's
                ' registry named by abkTaPw; a missing subkey leaves Time_PASSWORD(3) empty.
                Dim gRegKey As Microsoft.Win32.RegistryKey
                gRegKey = Microsoft.Win32.Registry.CurrentUser
                gRegKey = gRegKey.OpenSubKey(abkTaPw)
                If gRegKey Is Nothing Then
                Else
                    buf = gRegKey.GetValue("ProNo01")
                    ' GetValue returns Nothing for an absent value, and Len of Nothing is 0, so
                    ' absent values are skipped like wrong-length ones.
                    If Len(buf) = 4 Then
                        Time_PASSWORD(3) = Mid(buf, TegWbb, TegWbb)
                    End If
                    buf = gRegKey.GetValue("ProNo02")
                    If Len(buf) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(buf, TegWbb, TegWbb)
                    End If
                    buf = gRegKey.GetValue("ProNo03")
                    If Len(buf) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(buf, TegWbb, TegWbb)
                    End If
                    buf = gRegKey.GetValue("ProNo04")
                    If Len(buf) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(buf, TegWbb, TegWbb)
                    End If
                End If

                '---
                PTypeChk = 1
                ' PTypeChk is preset to 1, so it stays 1 and closes the form unless PasswordCHK10,
                ' called only for a non-empty decoded value, changes it.
                If PASSWORD1 <> "" Then
                    PasswordCHK10()
                End If

            End If
            If PTypeChk = 1 Then
                ' Close does not leave this Sub, so the drawing code below still runs onto g.
                Me.Close()
            End If
        End If  'If PTypeChk <> 1 Then


        FontSize = 9
        fntSTR.Dispose()
        ' The font is recreated at 9 points so the table always starts from the same size,
        ' whatever happened above.
        fntSTR = New Font(InsatuFont, FontSize, Drawing.FontStyle.Regular)
        b.Width = 0.3
        ' Leaves an 8-unit gap before the table; InjiWW1 records the top rule so the vertical
        ' lines drawn after the loop start there.
        InjiTop = InjiTop + 8
        InjiWW1 = InjiTop
        g.DrawLine(b, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3
        W = "番号"
        sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
        j = PLeft + 7.5 - (sizee.Width / 2)
        k = InjiTop + 1.5 - sizee.Height / 2
        g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)

        W = "位置"
        sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
        j = PLeft + 22.5 - (sizee.Width / 2)
        k = InjiTop + 1.5 - sizee.Height / 2
        g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)

        W = "工　　　　法"
        sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
        ' Column centres follow the grid drawn at the end: 0–15 number, 15–30 position, 30–140
        ' method (centre 80), 140–160 strength, 160–180 stiffness.
        j = PLeft + 80 - (sizee.Width / 2)
        k = InjiTop + 1.5 - sizee.Height / 2
        g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)

        W = "基準耐力"
        sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
        j = PLeft + 150 - (sizee.Width / 2)
        k = InjiTop - (sizee.Height / 2)
        g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)
        ' The stiffness heading and all stiffness values appear only when TaiShindan is 2.
        If TaiShindan = 2 Then
            W = "基準剛性"
            sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
            j = PLeft + 170 - (sizee.Width / 2)
            k = InjiTop - (sizee.Height / 2)
            g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)
        End If

        InjiTop = InjiTop + 3
        W = "kN/m"
        sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
        j = PLeft + 150 - (sizee.Width / 2)
        k = InjiTop - (sizee.Height / 2)
        g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)
        If TaiShindan = 2 Then
            W = "kN/rad/m"
            sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
            j = PLeft + 170 - (sizee.Width / 2)
            k = InjiTop - (sizee.Height / 2)
            g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)
        End If

        Dim i As Integer
        ' Loop index i maps to KabeYoso rows 30 to 39. Each row takes 3 + 7 × 2.8 = 22.6 units, so
        ' the ten rows take 226 units whether or not they hold data.
        For i = 0 To 9
            b.Width = 0.1
            InjiTop = InjiTop + 3
            g.DrawLine(b, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 2.8
            ' Text is drawn only for rows whose column 6 total is positive; the grid lines are
            ' drawn regardless, so empty rows remain as blank grid rows.
            If Val(KabeYoso(i + 30, 6)) > 0 Then
                '外
                W = "外"
                sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
                j = PLeft + 22.5 - (sizee.Width / 2)
                k = InjiTop - (sizee.Height / 2)
                g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)

                W = KabeYoso(i + 30, 0)
                j = PLeft + 35
                k = InjiTop - (sizee.Height / 2)
                g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)

                If Val(KabeYoso(i + 30, 3)) > 0 Then
                    ' Numbers are right-aligned by subtracting the measured width from the
                    ' column's right edge (PLeft + 153 for strength, PLeft + 173 for stiffness).
                    ' If the text is longer than 10 characters, Space gets a negative count and
                    ' raises an error, which sends control to the error handler.
                    W = Format(KabeYoso(i + 30, 3), "0.00")
                    W = Space(10 - Len(W)) & W
                    sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
                    j = PLeft + 153 - sizee.Width
                    k = InjiTop - (sizee.Height / 2)
                    g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)
                End If

                If TaiShindan = 2 Then
                    If Val(KabeYoso(i + 30, 8)) > 0 Then
                        W = KabeYoso(i + 30, 8)
                        W = Space(10 - Len(W)) & W
                        sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
                        j = PLeft + 173 - sizee.Width
                        k = InjiTop - (sizee.Height / 2)
                        g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)
                    End If
                End If

            End If  '(i+30,6)>0

            InjiTop = InjiTop + 2.8
            ' Sub-row separators start at PLeft + 15, so the number cell stays merged across the
            ' whole row.
            g.DrawLine(b, PLeft + 15, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 2.8

            If Val(KabeYoso(i + 30, 6)) > 0 Then
                ' The row letter goes on the middle sub-row so it sits near the vertical centre of
                ' the merged number cell; rows 0 to 9 get full-width K to T.
                If i = 0 Then W = "Ｋ"
                If i = 1 Then W = "Ｌ"
                If i = 2 Then W = "Ｍ"
                If i = 3 Then W = "Ｎ"
                If i = 4 Then W = "Ｏ"
                If i = 5 Then W = "Ｐ"
                If i = 6 Then W = "Ｑ"
                If i = 7 Then W = "Ｒ"
                If i = 8 Then W = "Ｓ"
                If i = 9 Then W = "Ｔ"

                sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
                j = PLeft + 7.5 - (sizee.Width / 2)
                k = InjiTop - (sizee.Height / 2)
                g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)

                W = "中"
                sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
                j = PLeft + 22.5 - (sizee.Width / 2)
                k = InjiTop - (sizee.Height / 2)
                g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)

                W = KabeYoso(i + 30, 1)
                j = PLeft + 35
                k = InjiTop - (sizee.Height / 2)
                g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)

                ' When TaiShindan is 1, the middle row shows column 4 as a plain strength value.
                ' Otherwise, a joint code of 1, 2 or 3 in column 12 switches to the two-line
                ' reduced layout, and any other code shows columns 4 and 9 plainly.
                If TaiShindan = 1 Then
                    If Val(KabeYoso(i + 30, 4)) > 0 Then
                        W = Format(KabeYoso(i + 30, 4), "0.00")
                        W = Space(10 - Len(W)) & W
                        sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
                        j = PLeft + 153 - sizee.Width
                        k = InjiTop - (sizee.Height / 2)
                        g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)
                    End If


                ElseIf KabeYoso(i + 30, 12) = 1 Or KabeYoso(i + 30, 12) = 2 Or KabeYoso(i + 30, 12) = 3 Then


                    ' The reduced layout uses 7-point text on two lines, 1.3 above and 1.3 below
                    ' the row centre. The joint label and reduction factor are right-aligned at
                    ' PLeft + 138, and in the value columns the unreduced value in parentheses
                    ' sits above the reduced value.
                    FontSize = 7
                    fntSTR.Dispose()

                    fntSTR = New Font(InsatuFont, FontSize, Drawing.FontStyle.Regular)
                    If KabeYoso(i + 30, 12) = 1 Then W = "2.0倍用金物以上"
                    If KabeYoso(i + 30, 12) = 2 Then W = "1.5倍用金物"
                    If KabeYoso(i + 30, 12) = 3 Then W = "釘打ち(2-N75程度)以下"
                    sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
                    j = PLeft + 138 - sizee.Width
                    k = InjiTop - 1.3 - (sizee.Height / 2)
                    g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)

                    W = "接合仕様低減係数：" & Format(KabeYoso(i + 30, 7), "0.0")
                    sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
                    j = PLeft + 138 - sizee.Width
                    k = InjiTop + 1.3 - (sizee.Height / 2)
                    g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)

                    If Val(KabeYoso(i + 30, 4)) > 0 Then
                        W = "(" & Format(KabeYoso(i + 30, 4), "0.00")
                        W = Space(10 - Len(W)) & W
                        sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
                        ' The width is measured before ")" is appended, so the digits end at the
                        ' same edge as the unbracketed values and the bracket extends past it.
                        W = W & ")"
                        j = PLeft + 153 - sizee.Width
                        k = InjiTop - 1.3 - (sizee.Height / 2)
                        g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)

                        If InStr(KabeYoso(i + 30, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                            ' For these clay-wall-with-brace methods, only the part above the base
                            ' value is scaled by the factor in column 7. For example, 3.90 with
                            ' factor 0.7 and base 2.4 gives (1.5 × 0.7 + 2.4) × 100 + 0.01 =
                            ' 345.01, which truncates to 345 and prints as 3.45; the 0.01 stops
                            ' values like 344.9999 from dropping a cent.
                            W = Format(Fix((((Val(KabeYoso(i + 30, 4)) - 2.4) * Val(KabeYoso(i + 30, 7))) + 2.4) * 100 + 0.01) / 100, "0.00")

                        ElseIf InStr(KabeYoso(i + 30, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                            W = Format(Fix((((Val(KabeYoso(i + 30, 4)) - 2.8) * Val(KabeYoso(i + 30, 7))) + 2.8) * 100 + 0.01) / 100, "0.00")

                        ElseIf InStr(KabeYoso(i + 30, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                            W = Format(Fix((((Val(KabeYoso(i + 30, 4)) - 3.5) * Val(KabeYoso(i + 30, 7))) + 3.5) * 100 + 0.01) / 100, "0.00")

                        ElseIf InStr(KabeYoso(i + 30, 1), "土塗壁90≦t 筋かい") > 0 Then
                            W = Format(Fix((((Val(KabeYoso(i + 30, 4)) - 3.9) * Val(KabeYoso(i + 30, 7))) + 3.9) * 100 + 0.01) / 100, "0.00")

                        Else
                            ' For other methods, the whole value is scaled. For example, 2.50 with
                            ' factor 0.8 gives 200.01, which truncates to 200 and prints as 2.00.
                            W = Format(Fix((Val(KabeYoso(i + 30, 4)) * Val(KabeYoso(i + 30, 7))) * 100 + 0.01) / 100, "0.00")
                        End If
                        W = Space(10 - Len(W)) & W
                        sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
                        j = PLeft + 153 - sizee.Width
                        k = InjiTop + 1.3 - (sizee.Height / 2)
                        g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)
                    End If

                    If Val(KabeYoso(i + 30, 9)) > 0 Then
                        W = "(" & KabeYoso(i + 30, 9)
                        W = Space(10 - Len(W)) & W
                        sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
                        W = W & ")"
                        j = PLeft + 173 - sizee.Width
                        k = InjiTop - 1.3 - (sizee.Height / 2)
                        g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)

                        If InStr(KabeYoso(i + 30, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                            ' Stiffness uses the same scheme with bases 480, 560, 680 and 750,
                            ' truncated to a whole number. For example, 1000 with factor 0.5 and
                            ' base 480 gives 520 × 0.5 + 480.01 = 740.01, which prints as 740.
                            W = Fix((Val(KabeYoso(i + 30, 9)) - 480) * Val(KabeYoso(i + 30, 7)) + 480.01)

                        ElseIf InStr(KabeYoso(i + 30, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                            W = Fix((Val(KabeYoso(i + 30, 9)) - 560) * Val(KabeYoso(i + 30, 7)) + 560.01)

                        ElseIf InStr(KabeYoso(i + 30, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                            W = Fix((Val(KabeYoso(i + 30, 9)) - 680) * Val(KabeYoso(i + 30, 7)) + 680.01)

                        ElseIf InStr(KabeYoso(i + 30, 1), "土塗壁90≦t 筋かい") > 0 Then
                            W = Fix((Val(KabeYoso(i + 30, 9)) - 750) * Val(KabeYoso(i + 30, 7)) + 750.01)

                        Else
                            W = Fix(Val(KabeYoso(i + 30, 9)) * Val(KabeYoso(i + 30, 7)) + 0.01)
                        End If
                        W = Space(10 - Len(W)) & W
                        sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
                        j = PLeft + 173 - sizee.Width
                        k = InjiTop + 1.3 - (sizee.Height / 2)
                        g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)
                    End If
                    ' The 9-point font is restored so the inner and total sub-rows are not drawn
                    ' in 7 points.
                    FontSize = 9
                    fntSTR.Dispose()


                    fntSTR = New Font(InsatuFont, FontSize, Drawing.FontStyle.Regular)

                Else
                    FontSize = 9
                    fntSTR.Dispose()

                    fntSTR = New Font(InsatuFont, FontSize, Drawing.FontStyle.Regular)

                    If Val(KabeYoso(i + 30, 4)) > 0 Then
                        W = Format(KabeYoso(i + 30, 4), "0.00")
                        W = Space(10 - Len(W)) & W
                        sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
                        j = PLeft + 153 - sizee.Width
                        k = InjiTop - (sizee.Height / 2)
                        g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)

                    End If

                    ' This plain branch is reached only when TaiShindan is not 1, so column 9
                    ' stiffness is printed here without checking TaiShindan again.
                    If Val(KabeYoso(i + 30, 9)) > 0 Then
                        W = KabeYoso(i + 30, 9)
                        W = Space(10 - Len(W)) & W
                        sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
                        j = PLeft + 173 - sizee.Width
                        k = InjiTop - (sizee.Height / 2)
                        g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)

                    End If

                End If

            End If

            InjiTop = InjiTop + 2.8
            g.DrawLine(b, PLeft + 15, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 2.8
            If Val(KabeYoso(i + 30, 6)) > 0 Then
                W = "内"
                sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
                j = PLeft + 22.5 - (sizee.Width / 2)
                k = InjiTop - (sizee.Height / 2)
                g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)

                W = KabeYoso(i + 30, 2)
                j = PLeft + 35
                k = InjiTop - (sizee.Height / 2)
                g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)

                ' The inner row takes strength from column 5 and, when TaiShindan is 2, stiffness
                ' from column 10.
                If Val(KabeYoso(i + 30, 5)) > 0 Then
                    W = Format(KabeYoso(i + 30, 5), "0.00")
                    W = Space(10 - Len(W)) & W
                    sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
                    j = PLeft + 153 - sizee.Width
                    k = InjiTop - (sizee.Height / 2)
                    g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)

                End If

                If TaiShindan = 2 Then
                    If Val(KabeYoso(i + 30, 10)) > 0 Then
                        W = KabeYoso(i + 30, 10)
                        W = Space(10 - Len(W)) & W
                        sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
                        j = PLeft + 173 - sizee.Width
                        k = InjiTop - (sizee.Height / 2)
                        g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)

                    End If
                End If

            End If

            InjiTop = InjiTop + 2.8

            ' The two 2.8 steps move from the inner sub-row to the centre of the total sub-row,
            ' with no separator drawn between them; the separator is drawn at the end of the loop.
            InjiTop = InjiTop + 2.8

            If Val(KabeYoso(i + 30, 6)) > 0 Then
                W = "合計"
                sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
                ' When KanaKeisanCHK is 0, "合計" goes in the position column. Otherwise it moves to
                ' PLeft + 132.5 behind a short divider at PLeft + 125, and the method column shows
                ' the wall multiplier from column 16.
                If KanaKeisanCHK = 0 Then
                    j = PLeft + 22.5 - (sizee.Width / 2)
                    k = InjiTop - (sizee.Height / 2)
                    g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)
                Else
                    j = PLeft + 132.5 - (sizee.Width / 2)
                    k = InjiTop - (sizee.Height / 2)
                    g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)
                    pos(1) = PLeft + 125
                    pos(2) = InjiTop - 2.8
                    pos(3) = PLeft + 125
                    pos(4) = InjiTop + 2.8
                    g.DrawLine(b, pos(1), pos(2), pos(3), pos(4))

                    If KabeYoso(i + 30, 16) > 0 Then
                        W = "壁倍率= " & Format(KabeYoso(i + 30, 16), "0.00")
                        ' Brace codes 1, 3, 4, 6, 7 and 9 add a brace description; 0 and any other
                        ' code leave only the multiplier text.
                        If KabeYoso(i + 30, 17) = 0 Then
                        ElseIf KabeYoso(i + 30, 17) = 1 Then
                            W = W & "　30*90 片筋かい"
                        ElseIf KabeYoso(i + 30, 17) = 3 Then
                            W = W & "　30*90 タスキ掛"
                        ElseIf KabeYoso(i + 30, 17) = 4 Then
                            W = W & "　45*90 片筋かい"
                        ElseIf KabeYoso(i + 30, 17) = 6 Then
                            W = W & "　45*90 タスキ掛"
                        ElseIf KabeYoso(i + 30, 17) = 7 Then
                            W = W & "　90*90 片筋かい"
                        ElseIf KabeYoso(i + 30, 17) = 9 Then
                            W = W & "　90*90 タスキ掛"
                        End If
                        j = PLeft + 35
                        k = InjiTop - (sizee.Height / 2)
                        g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)
                    End If

                End If

                ' The grey fill is drawn before the total value so the digits stay visible on top,
                ' and it covers the cell from 2.8 above to 2.8 below the row centre.
                bbs.Color = System.Drawing.ColorTranslator.FromOle(RGB(208, 208, 208))

                pos(1) = PLeft + 140
                pos(2) = InjiTop - 2.8
                pos(3) = 20
                pos(4) = 5.6
                g.FillRectangle(bbs, pos(1), pos(2), pos(3), pos(4))

                If Val(KabeYoso(i + 30, 6)) > 0 Then
                    W = Format(KabeYoso(i + 30, 6), "0.00")
                    W = Space(10 - Len(W)) & W
                    sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
                    j = PLeft + 153 - sizee.Width
                    k = InjiTop - (sizee.Height / 2)
                    g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)
                End If

                ' The stiffness total cell is shaded only when TaiShindan is 2, and it shows
                ' column 11.
                If TaiShindan = 2 Then

                    bbs.Color = System.Drawing.ColorTranslator.FromOle(RGB(208, 208, 208))

                    pos(1) = PLeft + 160
                    pos(2) = InjiTop - 2.8
                    pos(3) = 20
                    pos(4) = 5.6
                    g.FillRectangle(bbs, pos(1), pos(2), pos(3), pos(4))


                    If Val(KabeYoso(i + 30, 11)) > 0 Then
                        W = KabeYoso(i + 30, 11)
                        W = Space(10 - Len(W)) & W
                        sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
                        j = PLeft + 173 - sizee.Width
                        k = InjiTop - (sizee.Height / 2)
                        g.DrawString(W, fntSTR, System.Drawing.Brushes.Black, j, k)
                    End If

                End If
            End If

            ' This line separates the inner and total sub-rows. It is drawn once per row even for
            ' empty rows, which keeps the grid uniform.
            pos(1) = PLeft + 15
            pos(2) = InjiTop - 2.8
            pos(3) = PLeft + 180
            pos(4) = InjiTop - 2.8
            g.DrawLine(b, pos(1), pos(2), pos(3), pos(4))
        Next i

        b.Width = 0.3
        ' The last 2.8 step reaches the bottom edge of the tenth total cell, which becomes the
        ' table's bottom rule.
        InjiTop = InjiTop + 2.8
        g.DrawLine(b, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' The column lines are drawn after all fills so the grey shading does not cover them; the
        ' outer sides use the thicker pen.
        g.DrawLine(b, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(b, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        b.Width = 0.1
        g.DrawLine(b, PLeft + 15, InjiWW1, PLeft + 15, InjiTop)
        g.DrawLine(b, PLeft + 30, InjiWW1, PLeft + 30, InjiTop)
        g.DrawLine(b, PLeft + 140, InjiWW1, PLeft + 140, InjiTop)
        g.DrawLine(b, PLeft + 160, InjiWW1, PLeft + 160, InjiTop)
        fntSTR.Dispose()
        b.Dispose()
        bbs.Dispose()
        Exit Sub

壁仕様一覧４_Err:
        ' The handler draws a 72-point bold grey "Print Error" centred across a width of 210 at
        ' PTop + 140, then releases the drawing objects.
        fntSTR.Dispose()
        FontSize = 72
        fntSTR = New Font("ＭＳ ゴシック", FontSize, Drawing.FontStyle.Bold)
        W = "Print Error"
        sizee = g.MeasureString(W, fntSTR, 5000, drawFormat)
        j = 210 / 2 - (sizee.Width / 2)
        k = PTop + 140 - (sizee.Height / 2)
        g.DrawString(W, fntSTR, System.Drawing.Brushes.Silver, j, k)
        fntSTR.Dispose()
        b.Dispose()
        bbs.Dispose()

    End Sub

End Class
