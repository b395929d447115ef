' Adds to the insatu form a routine that draws one page of the wall table (補正壁一覧) onto a supplied
' Graphics surface. Before drawing, a usage check may run: it sets the shared PTypeChk from a work
' file and running processes, or from registry values and PasswordCHK10, and the form is closed
' when the result is 1. The table then reads up to 19 ★-separated rows of ListBox4 for the page
' number in Pcount. For each row it looks up wall values in the KabeYoso array by the type number
' in field 10. Layout depends on shared PLeft, PTop, InsatuFont and the vertical cursor InjiTop,
' which the caller positions and this routine advances. Any runtime error is caught and replaced
' by a large "Print Error" stamp.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the header and the rows for page Pcount (1-based) below the caller's InjiTop and
    ''' leaves InjiTop at the bottom rule. The next block can therefore start from there.
    ''' </summary>
    Private Sub 補正壁一覧(ByVal g As Graphics)
        '補正壁一覧表
        Dim focus As Integer
        Dim Bunsyo1 As String
        Dim Bunsyo2 As String
        Dim date1 As Date
        ' Only elements 1 to 4 are used, as x/y/width/height for the grey fill and as line end
        ' points for the total rule.
        Dim PrintP1() As Single
        Dim Fonts As Font
        ReDim PrintP1(4)
        Dim i As Integer
        ' Holds fields 1 to 21 of the current row after splitting on ★. Element 0 is cleared but
        ' never filled.
        Dim ArryWW(25) As String
        Dim FontSize As Single

        Dim penA As New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' Starts black but is recoloured grey for the total-cell fill and stays grey from then on;
        ' text uses Brushes.Black instead.
        Dim brush1 As New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))

        FontSize = 9
        ' Created before the error handler is armed, so errPrint can always dispose it.
        Fonts = New Font(InsatuFont, FontSize, FontStyle.Regular)

        Dim PX As Single
        Dim PY As Single
        Dim C As SizeF
        Dim df1 As New StringFormat

        ' From here any exception (bad date text, bad Base64, a short row, a bad KabeYoso index)
        ' transfers to errPrint. The rest of the table is then not drawn.
        On Error GoTo errPrint

        ' The usage check runs only while PTypeChk is not 1. Every path below either stores a
        ' specific non-1 code or 1, and 1 requests closing the form at 157.
        If PTypeChk <> 1 Then
            '日付チェック
            ' 耐震診断入力の使用回数を確認 Taipass
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                'MsgBox Ta5用のオリジナル入力が検知できます。 -- ＯＫ
                If Dir(TempPath & "Ta5work.DAT") <> "" Then

                    ' The work file is read as three lines in order: mode name, USBID, then a
                    ' date. The date line is converted implicitly to Date, and text that is not a
                    ' date raises an error into errPrint.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Bunsyo1 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    date1 = LineInput(fileNO)

                    FileClose(fileNO)

                    ' The mode name chooses which helper process must be running and which code is
                    ' stored; any other name fails the check.
                    If Bunsyo1 = "一般耐震診断" Then
                        'ﾌﾟﾛｾｽ確認
                        For Each p1 As Process In Process.GetProcesses
                            If p1.ProcessName = "Ta5HspCk1" Then
                                ' 一致している場合 起動日当日判定
                                If Math.Abs(DateDiff("d", Datechk, date1)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                Exit For
                            End If
                        Next
                        ' If the loop finds no Ta5HspCk1 process, PTypeChk keeps its previous
                        ' value. This line then forces it to 1 unless it already holds this mode's
                        ' code.
                        If PTypeChk <> 859746220 Then
                            PTypeChk = 1
                        End If
                    ElseIf Bunsyo1 = "精密耐震診断" Then
                        For Each p1 As Process In Process.GetProcesses
                            If p1.ProcessName = "Ta5HspCk2" Then
                                ' 一致している場合 起動日当日判定
                                If Math.Abs(DateDiff("d", Datechk, date1)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                Exit For
                            End If
                        Next
                        ' Same fallback as in the general branch, but tied to this mode's own
                        ' code.
                        If PTypeChk <> 859746225 Then
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                'taipass
                Dim KenSyou As String
                ' Reads the stored value from the VB registry settings area. An empty value
                ' requests closing the form.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "") '起動パスワード取得
                If PASSWORD1 = "" Then
                    Me.Close()
                End If

                ' The stored value is Base64 of UTF-8 text. A malformed value throws and ends in
                ' errPrint.
                Dim b As Byte() = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(b)

                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "") '使用回数カウント取得

                ' An empty usage-count value is left as is, because decoding only runs when there
                ' is text.
                If PASSWORD3 = "" Then
                Else
                    b = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(b)
                End If

                ' Builds Time_PASSWORD(0) from four settings. Each contributes Mid(value, TegWbb,
                ' TegWbb) only when it is exactly four characters long; settings of any other
                ' length are skipped silently.
                Time_PASSWORD(0) = ""
                '共通の認証番号の取得
                KenSyou = GetSetting("MineLix", "Settei", "Ktsc01", "") '認証番号
                If Len(KenSyou) = 4 Then
                    Time_PASSWORD(0) = Mid(KenSyou, TegWbb, TegWbb)
                End If
                KenSyou = GetSetting("MineLix", "Settei", "Ktsc02", "") '認証番号
                If Len(KenSyou) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KenSyou, TegWbb, TegWbb)
                End If
                KenSyou = GetSetting("MineLix", "Settei", "Ktsc03", "") '認証番号
                If Len(KenSyou) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KenSyou, TegWbb, TegWbb)
                End If
                KenSyou = GetSetting("MineLix", "Settei", "Ktsc04", "") '認証番号
                If Len(KenSyou) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KenSyou, TegWbb, TegWbb)
                End If

                Time_PASSWORD(3) = ""
                '業者連番の取得
                Dim key As Microsoft.Win32.RegistryKey
                '業者連番の取得
                key = Microsoft.Win32.Registry.CurrentUser
                ' Opens the subkey read-only under HKEY_CURRENT_USER. When the subkey is missing,
                ' Time_PASSWORD(3) stays empty.
                key = key.OpenSubKey(abkTaPw)

                '読み込む
                If key Is Nothing Then
                Else
                    ' GetValue returns Nothing for an absent value. Len of that is 0, so the
                    ' four-character test skips it.
                    KenSyou = key.GetValue("ProNo01")
                    If Len(KenSyou) = 4 Then
                        Time_PASSWORD(3) = Mid(KenSyou, TegWbb, TegWbb)
                    End If
                    KenSyou = key.GetValue("ProNo02")
                    If Len(KenSyou) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KenSyou, TegWbb, TegWbb)
                    End If
                    KenSyou = key.GetValue("ProNo03")
                    If Len(KenSyou) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KenSyou, TegWbb, TegWbb)
                    End If
                    KenSyou = key.GetValue("ProNo04")
                    If Len(KenSyou) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KenSyou, TegWbb, TegWbb)
                    End If
                End If

                '最新版認証
                PTypeChk = 1
                ' PTypeChk is reset to 1 just before this call, so only a change made during
                ' PasswordCHK10 avoids the close request at 157. With an empty PASSWORD1 the check
                ' always ends at 1.
                If PASSWORD1 <> "" Then
                    'サーバー確認
                    PasswordCHK10()
                End If
            End If

            ' Reached by both branches. A value of 1 means the check failed.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        ' All table text uses 8-point type. The 9-point font is disposed before it is replaced.
        FontSize = 8
        Fonts.Dispose()
        Fonts = New Font(InsatuFont, FontSize, FontStyle.Regular)
        penA.Width = 0.5
        ' InjiWW1 records the table's top edge so the vertical column rules at the end can run
        ' from it down to the final InjiTop.
        InjiTop = InjiTop + 9
        InjiWW1 = InjiTop
        g.DrawLine(penA, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)

        InjiTop = InjiTop + 3

        ' Each header is centred on a fixed column centre (PX = PLeft + centre − width/2). The
        ' centres are 5, 15, 28, 47, 65, 81, 99, 117, 135, 153 and 171, and each lies between the
        ' column rules drawn at the end.
        W = "階"
        C = g.MeasureString(W, Fonts, 5000, df1)
        PX = PLeft + 5 - (C.Width / 2)
        ' The +1.5 offset puts single headers such as 階 midway across the two 3-unit header lines.
        ' Headers that carry a unit line stay on the first line.
        PY = InjiTop + 1.5 - (C.Height / 2)
        g.DrawString(W, Fonts, Brushes.Black, PX, PY)

        W = "方向"
        C = g.MeasureString(W, Fonts, 5000, df1)
        PX = PLeft + 15 - (C.Width / 2)
        PY = InjiTop + 1.5 - (C.Height / 2)
        g.DrawString(W, Fonts, Brushes.Black, PX, PY)

        W = "X座標"
        C = g.MeasureString(W, Fonts, 5000, df1)
        PX = PLeft + 28 - (C.Width / 2)
        PY = InjiTop - (C.Height / 2)
        g.DrawString(W, Fonts, Brushes.Black, PX, PY)


        W = "仕様"
        C = g.MeasureString(W, Fonts, 5000, df1)
        PX = PLeft + 47 - (C.Width / 2)
        PY = InjiTop - (C.Height / 2)
        g.DrawString(W, Fonts, Brushes.Black, PX, PY)

        W = "位置"
        C = g.MeasureString(W, Fonts, 5000, df1)
        PX = PLeft + 65 - (C.Width / 2)
        PY = InjiTop + 1.5 - (C.Height / 2)
        g.DrawString(W, Fonts, Brushes.Black, PX, PY)

        W = "高さ"
        C = g.MeasureString(W, Fonts, 5000, df1)
        PX = PLeft + 81 - (C.Width / 2)
        PY = InjiTop - (C.Height / 2)
        g.DrawString(W, Fonts, Brushes.Black, PX, PY)

        W = "低減率"
        C = g.MeasureString(W, Fonts, 5000, df1)
        PX = PLeft + 99 - (C.Width / 2)
        PY = InjiTop + 1.5 - (C.Height / 2)
        g.DrawString(W, Fonts, Brushes.Black, PX, PY)

        W = "元基準耐力"
        C = g.MeasureString(W, Fonts, 5000, df1)
        PX = PLeft + 117 - (C.Width / 2)
        PY = InjiTop - (C.Height / 2)
        g.DrawString(W, Fonts, Brushes.Black, PX, PY)

        W = "元基準剛性"
        C = g.MeasureString(W, Fonts, 5000, df1)
        PX = PLeft + 135 - (C.Width / 2)
        PY = InjiTop - (C.Height / 2)
        g.DrawString(W, Fonts, Brushes.Black, PX, PY)

        W = "基準耐力"
        C = g.MeasureString(W, Fonts, 5000, df1)
        PX = PLeft + 153 - (C.Width / 2)
        PY = InjiTop - (C.Height / 2)
        g.DrawString(W, Fonts, Brushes.Black, PX, PY)

        W = "基準剛性"
        C = g.MeasureString(W, Fonts, 5000, df1)
        PX = PLeft + 171 - (C.Width / 2)
        PY = InjiTop - (C.Height / 2)
        g.DrawString(W, Fonts, Brushes.Black, PX, PY)

        ' Second header line: the Y座標 label and the units under the headers drawn on the first
        ' line.
        InjiTop = InjiTop + 3

        W = "Y座標"
        C = g.MeasureString(W, Fonts, 5000, df1)
        PX = PLeft + 28 - (C.Width / 2)
        PY = InjiTop - (C.Height / 2)
        g.DrawString(W, Fonts, Brushes.Black, PX, PY)

        W = "壁長 m"
        C = g.MeasureString(W, Fonts, 5000, df1)
        PX = PLeft + 47 - (C.Width / 2)
        PY = InjiTop - (C.Height / 2)
        g.DrawString(W, Fonts, Brushes.Black, PX, PY)

        ' Unit under 高さ; the centre 81 matches the height column.
        W = "m"
        C = g.MeasureString(W, Fonts, 5000, df1)
        PX = PLeft + 81 - (C.Width / 2)
        PY = InjiTop - (C.Height / 2)

        g.DrawString(W, Fonts, Brushes.Black, PX, PY)

        W = "kN/m"
        C = g.MeasureString(W, Fonts, 5000, df1)
        PX = PLeft + 117 - (C.Width / 2)
        PY = InjiTop - (C.Height / 2)
        g.DrawString(W, Fonts, Brushes.Black, PX, PY)

        W = "kN/rad/m"
        C = g.MeasureString(W, Fonts, 5000, df1)
        PX = PLeft + 135 - (C.Width / 2)
        PY = InjiTop - (C.Height / 2)
        g.DrawString(W, Fonts, Brushes.Black, PX, PY)

        W = "kN/m"
        C = g.MeasureString(W, Fonts, 5000, df1)
        PX = PLeft + 153 - (C.Width / 2)
        PY = InjiTop - (C.Height / 2)
        g.DrawString(W, Fonts, Brushes.Black, PX, PY)

        W = "kN/rad/m"
        C = g.MeasureString(W, Fonts, 5000, df1)
        PX = PLeft + 171 - (C.Width / 2)
        PY = InjiTop - (C.Height / 2)
        g.DrawString(W, Fonts, Brushes.Black, PX, PY)

        penA.Width = 0.5
        InjiTop = InjiTop + 3
        g.DrawLine(penA, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)

        FontSize = 8
        Fonts.Dispose()
        Fonts = New Font(InsatuFont, FontSize, FontStyle.Regular)
        ' Rows for page Pcount: Pcount 1 gives indices 0 to 18, Pcount 2 gives 19 to 37.
        For focus = (Pcount - 1) * 19 To ((Pcount - 1) * 19) + 18

            ' Stops early on the last page when the list runs out.
            If ListBox4.Items.Count - 1 < focus Then
                Exit For
            End If

            For i = 0 To 21
                ArryWW(i) = ""
            Next

            W = ListBox4.Items(focus).ToString

            ' Takes the text before each of the first 20 ★ and keeps the remainder as field 21. If
            ' a row has fewer than 20 ★, InStr returns 0 and Left gets length −1, which throws
            ' into errPrint.
            For i = 1 To 20
                ArryWW(i) = Strings.Left(W, InStr(W, "★") - 1)
                W = Mid$(W, InStr(W, "★") + 1)
            Next
            ArryWW(21) = W

            ' A heavier separator goes between rows but not above the first row of a page, because
            ' the header rule is already there. The pen is returned to 0.1 for the inner rules.
            If focus <> (Pcount - 1) * 19 Then
                penA.Width = 0.5
                InjiTop = InjiTop + 1.5
                g.DrawLine(penA, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)
                penA.Width = 0.1
            End If

            ' Each row takes four 3-unit sub-lines: outer material, a middle line with wall data,
            ' inner material, and total. Text is centred on each.
            InjiTop = InjiTop + 1.5

            W = "外面材"
            C = g.MeasureString(W, Fonts, 5000, df1)
            PX = PLeft + 65 - (C.Width / 2)
            PY = InjiTop - (C.Height / 2)
            g.DrawString(W, Fonts, Brushes.Black, PX, PY)

            ' Outer-material height (field 7) and its reduction rate (field 11) print only when
            ' the height is positive.
            If Val(ArryWW(7)) > 0 Then
                W = Format(Val(ArryWW(7)), "0.000")
                C = g.MeasureString(W, Fonts, 5000, df1)
                ' Numbers are right-aligned by subtracting the full width, so the text ends at
                ' PLeft+85 inside the 72–90 column.
                PX = PLeft + 85 - C.Width
                PY = InjiTop - (C.Height / 2)
                g.DrawString(W, Fonts, Brushes.Black, PX, PY)


                W = Format(Val(ArryWW(11)), "0.000")
                C = g.MeasureString(W, Fonts, 5000, df1)
                PX = PLeft + 99 - (C.Width / 2)
                PY = InjiTop - (C.Height / 2)
                g.DrawString(W, Fonts, Brushes.Black, PX, PY)
            End If

            ' KabeYoso is indexed by the 1-based wall type in field 10 minus 1. An empty or zero
            ' field gives index −1 and an error. Column 3 is the outer strength, and this block
            ' prints only when it is positive.
            If Val(KabeYoso(Val(ArryWW(10)) - 1, 3)) > 0 Then
                W = Format(Val(KabeYoso(Val(ArryWW(10)) - 1, 3)), "0.00")
                C = g.MeasureString(W, Fonts, 5000, df1)
                PX = PLeft + 121 - C.Width
                PY = InjiTop - (C.Height / 2)
                g.DrawString(W, Fonts, Brushes.Black, PX, PY)

                ' Column 8 prints as stored, without formatting.
                W = KabeYoso(Val(ArryWW(10)) - 1, 8)
                C = g.MeasureString(W, Fonts, 5000, df1)
                PX = PLeft + 139 - C.Width
                PY = InjiTop - (C.Height / 2)
                g.DrawString(W, Fonts, Brushes.Black, PX, PY)

                W = Format(Val(ArryWW(14)), "0.00")
                C = g.MeasureString(W, Fonts, 5000, df1)
                PX = PLeft + 157 - C.Width
                PY = InjiTop - (C.Height / 2)
                g.DrawString(W, Fonts, Brushes.Black, PX, PY)

                W = ArryWW(15)
                C = g.MeasureString(W, Fonts, 5000, df1)
                PX = PLeft + 175 - C.Width
                PY = InjiTop - (C.Height / 2)
                g.DrawString(W, Fonts, Brushes.Black, PX, PY)
            End If
            penA.Width = 0.1
            InjiTop = InjiTop + 1.5
            g.DrawLine(penA, CSng(PLeft + 58), InjiTop, CSng(PLeft + 180), InjiTop)
            InjiTop = InjiTop + 1.5
            ' Floor, direction, coordinates and specification go on the middle sub-line. Values
            ' drawn at ±1.5 from it sit visually within the row's height.
            W = ArryWW(1)
            C = g.MeasureString(W, Fonts, 5000, df1)
            PX = PLeft + 5 - (C.Width / 2)
            PY = InjiTop - (C.Height / 2)
            g.DrawString(W, Fonts, Brushes.Black, PX, PY)

            W = ArryWW(2)
            C = g.MeasureString(W, Fonts, 5000, df1)
            PX = PLeft + 15 - (C.Width / 2)
            PY = InjiTop - (C.Height / 2)
            g.DrawString(W, Fonts, Brushes.Black, PX, PY)

            ' X (field 3) goes above and Y (field 4) below, matching the X座標/Y座標 header pair.
            W = Format(Val(ArryWW(3)), "0.000")
            C = g.MeasureString(W, Fonts, 5000, df1)
            PX = PLeft + 33 - C.Width
            PY = InjiTop - 1.5 - (C.Height / 2)
            g.DrawString(W, Fonts, Brushes.Black, PX, PY)

            W = Format(Val(ArryWW(4)), "0.000")
            C = g.MeasureString(W, Fonts, 5000, df1)
            PX = PLeft + 33 - C.Width
            PY = InjiTop + 1.5 - (C.Height / 2)
            g.DrawString(W, Fonts, Brushes.Black, PX, PY)

            W = ArryWW(5)
            C = g.MeasureString(W, Fonts, 5000, df1)
            PX = PLeft + 47 - (C.Width / 2)
            PY = InjiTop - 1.5 - (C.Height / 2)
            g.DrawString(W, Fonts, Brushes.Black, PX, PY)

            ' Wall length (field 6) goes under the specification text (field 5).
            W = Format(Val(ArryWW(6)), "0.000")
            C = g.MeasureString(W, Fonts, 5000, df1)
            PX = PLeft + 47 - (C.Width / 2)
            PY = InjiTop + 1.5 - (C.Height / 2)
            g.DrawString(W, Fonts, Brushes.Black, PX, PY)

            W = "壁内法高"
            C = g.MeasureString(W, Fonts, 5000, df1)
            PX = PLeft + 65 - (C.Width / 2)
            PY = InjiTop - (C.Height / 2)
            g.DrawString(W, Fonts, Brushes.Black, PX, PY)

            W = Format(Val(ArryWW(8)), "0.000")
            C = g.MeasureString(W, Fonts, 5000, df1)
            PX = PLeft + 85 - C.Width
            PY = InjiTop - (C.Height / 2)
            g.DrawString(W, Fonts, Brushes.Black, PX, PY)

            ' The middle reduction (field 12) prints only when height/length exceeds 3.5 and
            ' column 4 is positive. For example 2.730/0.750 = 3.64 prints it. A zero length gives
            ' a Double division result rather than an error.
            If Val(ArryWW(8)) / Val(ArryWW(6)) > 3.5 And Val(KabeYoso(Val(ArryWW(10)) - 1, 4)) > 0 Then
                W = Format(Val(ArryWW(12)), "0.000")
                C = g.MeasureString(W, Fonts, 5000, df1)
                PX = PLeft + 99 - (C.Width / 2)
                PY = InjiTop - (C.Height / 2)
                g.DrawString(W, Fonts, Brushes.Black, PX, PY)
            End If

            ' Bunsyo2 carries the printed middle strength into the total at 532. It stays "0" when
            ' column 4 is not positive.
            Bunsyo2 = 0
            If Val(KabeYoso(Val(ArryWW(10)) - 1, 4)) > 0 Then
                ' Only type codes 1, 2 or 3 in column 12 apply the column-7 multiplier; other
                ' codes print column 4 unchanged.
                If KabeYoso(Val(ArryWW(10)) - 1, 12) = 1 Or KabeYoso(Val(ArryWW(10)) - 1, 12) = 2 Or KabeYoso(Val(ArryWW(10)) - 1, 12) = 3 Then
                    If InStr(KabeYoso(Val(ArryWW(10)) - 1, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                        ' For 土塗壁 with 筋かい, only the part above the base value is scaled. With
                        ' column 4 = 4.0 and column 7 = 0.5: (4.0−2.4)×0.5+2.4 = 3.2, then
                        ' Fix(320.01)/100 gives 3.20. The +0.01 keeps values like 319.9999 from
                        ' truncating to 3.19.
                        W = Format(Fix((((Val(KabeYoso(Val(ArryWW(10)) - 1, 4)) - 2.4) * Val(KabeYoso(Val(ArryWW(10)) - 1, 7))) + 2.4) * 100 + 0.01) / 100, "0.00")
                    ElseIf InStr(KabeYoso(Val(ArryWW(10)) - 1, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                        W = Format(Fix((((Val(KabeYoso(Val(ArryWW(10)) - 1, 4)) - 2.8) * Val(KabeYoso(Val(ArryWW(10)) - 1, 7))) + 2.8) * 100 + 0.01) / 100, "0.00")
                    ElseIf InStr(KabeYoso(Val(ArryWW(10)) - 1, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                        W = Format(Fix((((Val(KabeYoso(Val(ArryWW(10)) - 1, 4)) - 3.5) * Val(KabeYoso(Val(ArryWW(10)) - 1, 7))) + 3.5) * 100 + 0.01) / 100, "0.00")
                    ElseIf InStr(KabeYoso(Val(ArryWW(10)) - 1, 1), "土塗壁90≦t 筋かい") > 0 Then
                        W = Format(Fix((((Val(KabeYoso(Val(ArryWW(10)) - 1, 4)) - 3.9) * Val(KabeYoso(Val(ArryWW(10)) - 1, 7))) + 3.9) * 100 + 0.01) / 100, "0.00")
                    Else
                        ' Other walls scale the whole value. With 4.0 and 0.5 this gives
                        ' Fix(200.01)/100, printed 2.00.
                        W = Format(Fix((Val(KabeYoso(Val(ArryWW(10)) - 1, 4)) * Val(KabeYoso(Val(ArryWW(10)) - 1, 7))) * 100 + 0.01) / 100, "0.00")
                    End If
                Else
                    W = Format(Val(KabeYoso(Val(ArryWW(10)) - 1, 4)), "0.00")

                End If
                Bunsyo2 = W

                C = g.MeasureString(W, Fonts, 5000, df1)
                PX = PLeft + 121 - C.Width
                PY = InjiTop - (C.Height / 2)
                g.DrawString(W, Fonts, Brushes.Black, PX, PY)

                ' Middle stiffness is derived as the total (column 11) minus outer (column 8)
                ' minus inner (column 10). For example 1960 − 490 − 490 = 980, drawn without
                ' number formatting.
                W = Val(KabeYoso(Val(ArryWW(10)) - 1, 11)) - Val(KabeYoso(Val(ArryWW(10)) - 1, 8)) - Val(KabeYoso(Val(ArryWW(10)) - 1, 10))
                C = g.MeasureString(W, Fonts, 5000, df1)
                PX = PLeft + 139 - C.Width
                PY = InjiTop - (C.Height / 2)
                g.DrawString(W, Fonts, Brushes.Black, PX, PY)

                W = Format(Val(ArryWW(16)), "0.00")
                C = g.MeasureString(W, Fonts, 5000, df1)
                PX = PLeft + 157 - C.Width
                PY = InjiTop - (C.Height / 2)
                g.DrawString(W, Fonts, Brushes.Black, PX, PY)

                W = ArryWW(17)
                C = g.MeasureString(W, Fonts, 5000, df1)
                PX = PLeft + 175 - C.Width
                PY = InjiTop - (C.Height / 2)
                g.DrawString(W, Fonts, Brushes.Black, PX, PY)

            End If

            InjiTop = InjiTop + 1.5
            g.DrawLine(penA, CSng(PLeft + 58), InjiTop, CSng(PLeft + 180), InjiTop)
            InjiTop = InjiTop + 1.5
            W = "内面材"
            C = g.MeasureString(W, Fonts, 5000, df1)
            PX = PLeft + 65 - (C.Width / 2)
            PY = InjiTop - (C.Height / 2)
            g.DrawString(W, Fonts, Brushes.Black, PX, PY)

            ' Inner-material height (field 9) and its reduction (field 13) print only for a
            ' positive height, mirroring the outer line.
            If Val(ArryWW(9)) > 0 Then
                W = Format(Val(ArryWW(9)), "0.000")
                C = g.MeasureString(W, Fonts, 5000, df1)
                PX = PLeft + 85 - C.Width
                PY = InjiTop - (C.Height / 2)
                g.DrawString(W, Fonts, Brushes.Black, PX, PY)

                W = Format(Val(ArryWW(13)), "0.000")
                C = g.MeasureString(W, Fonts, 5000, df1)
                PX = PLeft + 99 - (C.Width / 2)
                PY = InjiTop - (C.Height / 2)
                g.DrawString(W, Fonts, Brushes.Black, PX, PY)
            End If

            ' Column 5 is the inner strength and column 10 the inner stiffness, shown only for a
            ' positive strength.
            If Val(KabeYoso(Val(ArryWW(10)) - 1, 5)) > 0 Then
                W = Format(Val(KabeYoso(Val(ArryWW(10)) - 1, 5)), "0.00")
                C = g.MeasureString(W, Fonts, 5000, df1)
                PX = PLeft + 121 - C.Width
                PY = InjiTop - (C.Height / 2)
                g.DrawString(W, Fonts, Brushes.Black, PX, PY)

                W = KabeYoso(Val(ArryWW(10)) - 1, 10)
                C = g.MeasureString(W, Fonts, 5000, df1)
                PX = PLeft + 139 - C.Width
                PY = InjiTop - (C.Height / 2)
                g.DrawString(W, Fonts, Brushes.Black, PX, PY)

                W = Format(Val(ArryWW(18)), "0.00")
                C = g.MeasureString(W, Fonts, 5000, df1)
                PX = PLeft + 157 - C.Width
                PY = InjiTop - (C.Height / 2)
                g.DrawString(W, Fonts, Brushes.Black, PX, PY)

                W = ArryWW(19)
                C = g.MeasureString(W, Fonts, 5000, df1)
                PX = PLeft + 175 - C.Width
                PY = InjiTop - (C.Height / 2)
                g.DrawString(W, Fonts, Brushes.Black, PX, PY)
            End If

            ' Moves 3 units down to the total sub-line.
            InjiTop = InjiTop + 1.5
            InjiTop = InjiTop + 1.5
            ' Shades PLeft+144 to PLeft+180, the two right-hand columns, 3 units high and centred
            ' on the total line.
            brush1.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
            PrintP1(1) = CSng(PLeft + 144)
            PrintP1(2) = InjiTop - 1.5
            PrintP1(3) = 36
            PrintP1(4) = 3
            g.FillRectangle(brush1, PrintP1(1), PrintP1(2), PrintP1(3), PrintP1(4))
            W = "合計"
            C = g.MeasureString(W, Fonts, 5000, df1)
            PX = PLeft + 65 - (C.Width / 2)
            PY = InjiTop - (C.Height / 2)
            g.DrawString(W, Fonts, Brushes.Black, PX, PY)

            ' Total strength is outer column 3 plus the adjusted middle value plus inner column 5.
            ' For example 1.00 + 3.20 + 0.50 gives 4.70.
            W = Format(Val(KabeYoso(Val(ArryWW(10)) - 1, 3)) + Val(Bunsyo2) + Val(KabeYoso(Val(ArryWW(10)) - 1, 5)), "0.00")
            C = g.MeasureString(W, Fonts, 5000, df1)
            PX = PLeft + 121 - C.Width
            PY = InjiTop - (C.Height / 2)
            g.DrawString(W, Fonts, Brushes.Black, PX, PY)

            ' Column 11 is printed as the total stiffness and is the same value the middle
            ' stiffness was derived from.
            W = KabeYoso(Val(ArryWW(10)) - 1, 11)
            C = g.MeasureString(W, Fonts, 5000, df1)
            PX = PLeft + 139 - C.Width
            PY = InjiTop - (C.Height / 2)
            g.DrawString(W, Fonts, Brushes.Black, PX, PY)

            W = Format(Val(ArryWW(20)), "0.00")
            C = g.MeasureString(W, Fonts, 5000, df1)
            PX = PLeft + 157 - C.Width
            PY = InjiTop - (C.Height / 2)
            g.DrawString(W, Fonts, Brushes.Black, PX, PY)

            W = ArryWW(21)
            C = g.MeasureString(W, Fonts, 5000, df1)
            PX = PLeft + 175 - C.Width
            PY = InjiTop - (C.Height / 2)
            g.DrawString(W, Fonts, Brushes.Black, PX, PY)
            ' This rule is drawn after the fill so it stays visible on top of the shaded cells.
            PrintP1(1) = CSng(PLeft + 58)
            PrintP1(2) = InjiTop - 1.5
            PrintP1(3) = CSng(PLeft + 180)
            PrintP1(4) = InjiTop - 1.5
            g.DrawLine(penA, PrintP1(1), PrintP1(2), PrintP1(3), PrintP1(4))

        Next

        ' Closes the table with a heavy bottom rule and heavy outer sides from InjiWW1 down to
        ' here.
        penA.Width = 0.5
        InjiTop = InjiTop + 1.5
        g.DrawLine(penA, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)

        g.DrawLine(penA, CSng(PLeft), InjiWW1, CSng(PLeft), InjiTop)
        g.DrawLine(penA, CSng(PLeft + 180), InjiWW1, CSng(PLeft + 180), InjiTop)

        penA.Width = 0.1

        ' Thin column rules at 10, 20, 36, 58, 72, 90, 108, 126, 144 and 162. The rule at 58 also
        ' bounds the sub-line rules that start there.
        g.DrawLine(penA, CSng(PLeft + 10), InjiWW1, CSng(PLeft + 10), InjiTop)
        g.DrawLine(penA, CSng(PLeft + 20), InjiWW1, CSng(PLeft + 20), InjiTop)

        g.DrawLine(penA, CSng(PLeft + 36), InjiWW1, CSng(PLeft + 36), InjiTop)
        g.DrawLine(penA, CSng(PLeft + 58), InjiWW1, CSng(PLeft + 58), InjiTop)

        g.DrawLine(penA, CSng(PLeft + 72), InjiWW1, CSng(PLeft + 72), InjiTop)
        g.DrawLine(penA, CSng(PLeft + 90), InjiWW1, CSng(PLeft + 90), InjiTop)

        g.DrawLine(penA, CSng(PLeft + 108), InjiWW1, CSng(PLeft + 108), InjiTop)
        g.DrawLine(penA, CSng(PLeft + 126), InjiWW1, CSng(PLeft + 126), InjiTop)

        g.DrawLine(penA, CSng(PLeft + 144), InjiWW1, CSng(PLeft + 144), InjiTop)
        g.DrawLine(penA, CSng(PLeft + 162), InjiWW1, CSng(PLeft + 162), InjiTop)

        ' Drawing objects are released on the normal path before Exit Sub so errPrint does not
        ' dispose them again.
        Fonts.Dispose()
        penA.Dispose()
        brush1.Dispose()
        df1.Dispose()
        Exit Sub

errPrint:
        ' The stamp is centred on fixed x 105 and PTop+140, independent of PLeft and of where
        ' drawing stopped.
        FontSize = 72
        Fonts.Dispose()
        Fonts = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
        W = "Print Error"
        C = g.MeasureString(W, Fonts, 5000, df1)
        PX = 105 - (C.Width / 2)
        PY = PTop + 140 - (C.Height / 2)

        g.DrawString(W, Fonts, Brushes.Silver, PX, PY)

        Fonts.Dispose()
        penA.Dispose()
        brush1.Dispose()
        df1.Dispose()
    End Sub

End Class
