' Draws a wall-specification table onto the print page passed in as a Graphics object, after first
' deciding through PTypeChk whether printing is allowed. The permission step has two sources. When
' either checker program sits beside the executable, it uses a work file plus a running-process
' and date test. Otherwise it reads stored keys and temporary passwords and hands them to
' PasswordCHK10. The table is drawn top-down by advancing the shared InjiTop cursor from PLeft,
' with one four-row block for each of ten KabeYoso entries. Any runtime error jumps to a handler
' that stamps a large "Print Error" on the page.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

#Region "印刷処理"

#Region "壁仕様一覧１"

    ''' <summary>
    ''' Leaves InjiTop on the table's bottom border so whatever is drawn next starts below it.
    ''' Measured from the top border, the table is 3 + 3 header units, ten 22.6-unit entry blocks
    ''' and a final 2.8, which comes to 234.8 units.
    ''' </summary>
    Private Sub 壁仕様一覧１(ByVal g As System.Drawing.Graphics)

        '印刷パスワード対応 H25.09.02             ↓(PageOpen側と同じモノを入れる)
        Dim StraightPenCOLOR As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))  '罫線色
        ' Starts black, but is recoloured gray further down and used to shade the total cells.
        Dim DrawBrushCOLOR As New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))               '文字色
        '                                                      ↑

        Dim 罫線指示() As Single
        ' Body text is 9 pt; the font is disposed and recreated each time the size changes between
        ' 9 and 7.
        Dim 印刷フォントサイズ As Single = 9
        Dim 印刷フォント As System.Drawing.Font = New Font(InsatuFont, 印刷フォントサイズ, FontStyle.Regular)
        Dim X1 As Single, Y1 As Single
        Dim MojiRec As SizeF
        Dim sf As New StringFormat  ' StringFormat を作る
        Dim OutData As String
        Dim getDate As Date
        ' Only indices 1 to 4 are used, as the two points of a line or as x, y, width and height
        ' of a rectangle.
        ReDim 罫線指示(4)


        '印刷パスワード対応 H25.09.02
        On Error GoTo Err_Print
        '印刷パスワードの解除
        If PTypeChk <> 1 Then

            'ｷｰｶｽﾀﾑによるPASSWORD対応  2012.09.16 ↓
            If ((Dir(Application.StartupPath & "\Ta5HspCk2.exe", vbNormal) <> "") _
                Or (Dir(Application.StartupPath & "\Ta5HspCk1.exe", vbNormal) <> "")) Then

                ' The work file holds three lines in fixed order: the data type, a value stored in
                ' USBID, and the date that is compared with Datechk.
                If Dir(TempPath & "Ta5work.DAT", vbNormal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    OutData = LineInput(fileNO)                                                                    'Dataタイプ
                    USBID = LineInput(fileNO)                                                                      'COMPUTERID
                    ' A line that cannot be converted to a Date raises an error, which On Error
                    ' sends to Err_Print.
                    getDate = LineInput(fileNO)                                                                    '比較日付
                    FileClose(fileNO)
                    ' Printing is enabled only when the matching checker process is running and
                    ' the stored date is less than one day from Datechk; every other outcome
                    ' leaves PTypeChk at 1.
                    If OutData = "一般耐震診断" Then
                        For Each p In Process.GetProcesses
                            If p.ProcessName = "Ta5HspCk1" Then         '動作中
                                If Math.Abs(DateDiff(DateInterval.Day, Datechk, getDate)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1                        '印刷出来ないように
                                End If
                                GoTo ChkEnd1
                            End If
                        Next
                        ' Reached only when the loop finishes without finding the checker process,
                        ' so a missing process also blocks printing.
                        PTypeChk = 1
ChkEnd1:
                    ElseIf OutData = "精密耐震診断" Then
                        For Each p In Process.GetProcesses
                            If p.ProcessName = "Ta5HspCk2" Then         '動作中
                                If Math.Abs(DateDiff(DateInterval.Day, Datechk, getDate)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo ChkEnd2
                            End If
                        Next
                        PTypeChk = 1
ChkEnd2:
                    Else
                        ' Any data type other than the two known ones blocks printing.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else

                ' This branch runs when neither checker executable is present; keys come from
                ' stored settings and the registry instead.
                Dim PSWR As String

                'パスワードの読み込み
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)       'キー
                ' Me.Close does not leave this Sub, so the lines after it still run.
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                ' A stored key that is not valid Base64 throws here, and control goes to
                ' Err_Print.
                Dim bs As Byte() = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bs)
                ' The second key is optional and is decoded only when something is stored.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)       'キー
                If PASSWORD3 = "" Then
                Else
                    bs = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(bs)
                End If


                '一時PasswordのiniFileからの読込み
                Time_PASSWORD(0) = ""
                ' Each of the four settings adds a piece only when its value is exactly 4
                ' characters long; the pieces taken by Mid with TegWbb as both start and length
                ' are joined into Time_PASSWORD(0) in the order Ktsc01 to Ktsc04.
                PSWR = GetSetting("MineLix", "Settei", "Ktsc01")
                If Len(PSWR) = 4 Then
                    Time_PASSWORD(0) = Mid(PSWR, TegWbb, TegWbb)
                End If
                PSWR = GetSetting("MineLix", "Settei", "Ktsc02")
                If Len(PSWR) = 4 Then
                    Time_PASSWORD(0) &= Mid(PSWR, TegWbb, TegWbb)
                End If
                PSWR = GetSetting("MineLix", "Settei", "Ktsc03")
                If Len(PSWR) = 4 Then
                    Time_PASSWORD(0) &= Mid(PSWR, TegWbb, TegWbb)
                End If
                PSWR = GetSetting("MineLix", "Settei", "Ktsc04")
                If Len(PSWR) = 4 Then
                    Time_PASSWORD(0) &= Mid(PSWR, TegWbb, TegWbb)
                End If

                '一時Passwordのレジストリからの読込み
                Time_PASSWORD(3) = ""
                ' Reads the subkey abkTaPw under the current user; if the subkey is absent,
                ' Time_PASSWORD(3) stays empty.
                Dim myReg As Microsoft.Win32.RegistryKey
                myReg = Microsoft.Win32.Registry.CurrentUser
                myReg = myReg.OpenSubKey(abkTaPw)
                If myReg Is Nothing Then
                Else
                    ' A missing value comes back as Nothing, and Len(Nothing) is 0 in VB, so that
                    ' piece is skipped.
                    PSWR = myReg.GetValue("ProNo01")
                    If Len(PSWR) = 4 Then
                        Time_PASSWORD(3) = Mid(PSWR, TegWbb, TegWbb)
                    End If
                    PSWR = myReg.GetValue("ProNo02")
                    If Len(PSWR) = 4 Then
                        Time_PASSWORD(3) &= Mid(PSWR, TegWbb, TegWbb)
                    End If
                    PSWR = myReg.GetValue("ProNo03")
                    If Len(PSWR) = 4 Then
                        Time_PASSWORD(3) &= Mid(PSWR, TegWbb, TegWbb)
                    End If
                    PSWR = myReg.GetValue("ProNo04")
                    If Len(PSWR) = 4 Then
                        Time_PASSWORD(3) &= Mid(PSWR, TegWbb, TegWbb)
                    End If
                End If

                ' Printing defaults to refused; PTypeChk stays 1 unless PasswordCHK10 changes it.
                PTypeChk = 1

                'PASSWORD照合
                If PASSWORD1 <> "" Then
                    ' The check runs only when the first key decoded to a non-empty string.
                    Call PasswordCHK10()
                End If
            End If

            '印刷Passwordが合っていない場合は印刷を閉じる
            If PTypeChk = 1 Then
                ' Close is requested here, but control still falls through to the drawing code
                ' below.
                Me.Close()                                          '印刷パスワードが合っていない
            End If
        End If


        印刷フォントサイズ = 9.0
        印刷フォント.Dispose()
        印刷フォント = New Font(InsatuFont, 印刷フォントサイズ, FontStyle.Regular)                    '------------MS明朝
        ' The outer frame is drawn at width 0.3; the inner rules switch to 0.1.
        StraightPenCOLOR.Width = 0.3                 '太

        '上枠線
        InjiTop += 8.0
        ' InjiWW1 keeps the top border's y so the vertical column lines at the end can span the
        ' whole table.
        InjiWW1 = InjiTop
        g.DrawLine(StraightPenCOLOR, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop += 3.0

        '-----番号-----
        W = "番号"
        ' Header labels are centred on their columns: column centre minus half the measured width.
        ' The number column runs from PLeft to PLeft+15, so its centre is PLeft+7.5.
        MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
        X1 = (PLeft + 15 / 2) - (MojiRec.Width / 2)
        ' The +1.5 centres these labels across both header sub-lines. The strength labels below
        ' use +0 so that a unit line can sit 3 units under them.
        Y1 = InjiTop + 3 / 2 - (MojiRec.Height / 2)
        g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示

        '-----位置-----
        W = "位置"
        MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
        ' The position column lies between PLeft+15 and PLeft+30, centre 22.5.
        X1 = (PLeft + 45 / 2) - (MojiRec.Width / 2)
        Y1 = InjiTop + 3 / 2 - (MojiRec.Height / 2)
        g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示

        '-----工　法-----
        W = "工　　　　法"
        MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
        ' Centred on PLeft+80.
        X1 = (PLeft + 160 / 2) - (MojiRec.Width / 2)
        Y1 = InjiTop + 3 / 2 - (MojiRec.Height / 2)
        g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示

        '-----基準耐力-----
        W = "基準耐力"
        MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
        ' 300/2 = 150 is the centre of the 140 to 160 strength column.
        X1 = (PLeft + 300 / 2) - (MojiRec.Width / 2)
        Y1 = InjiTop + 0 / 2 - (MojiRec.Height / 2)
        g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示

        ' TaiShindan = 2 adds a stiffness column between PLeft+160 and PLeft+180, centred at 170.
        If TaiShindan = 2 Then
            W = "基準剛性"
            MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
            X1 = (PLeft + 340 / 2) - (MojiRec.Width / 2)
            Y1 = InjiTop + 0 / 2 - (MojiRec.Height / 2)
            g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示
        End If


        InjiTop += 3.0

        '-----kN-----
        W = "kN/m"
        MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
        X1 = (PLeft + 300 / 2) - (MojiRec.Width / 2)
        Y1 = InjiTop + 0 / 2 - (MojiRec.Height / 2)
        g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示
        If TaiShindan = 2 Then
            W = "kN/rad/m"
            MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
            X1 = (PLeft + 340 / 2) - (MojiRec.Width / 2)
            Y1 = InjiTop + 0 / 2 - (MojiRec.Height / 2)
            g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示
        End If
        ' Always ten entries. Every block's rules are drawn even when an entry is empty; text
        ' appears only when the entry's total in KabeYoso(i,6) is positive.
        For i = 0 To 9
            ' Body rules are thin; the width returns to 0.3 only for the bottom border and the
            ' outer vertical lines.
            StraightPenCOLOR.Width = 0.1

            InjiTop += 3.0
            ' This line spans from PLeft and separates entries. The inner row lines start at
            ' PLeft+15, so the number cell stays undivided across the block.
            g.DrawLine(StraightPenCOLOR, PLeft, InjiTop, PLeft + 180, InjiTop)       '罫線部の表
            InjiTop += 2.8
            ' The outer row shows KabeYoso(i,0) as text, with strength (i,3) and, for TaiShindan =
            ' 2, stiffness (i,8).
            If Val(KabeYoso(i, 6)) > 0 Then
                '-----外-----
                W = "外"
                MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
                X1 = (PLeft + 45 / 2) - (MojiRec.Width / 2)
                Y1 = InjiTop + 0 / 2 - (MojiRec.Height / 2)
                g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示

                W = KabeYoso(i, 0)
                ' Method text is left-aligned at PLeft+35, 5 units inside the column line at
                ' PLeft+30.
                X1 = (PLeft + 70 / 2)
                Y1 = InjiTop + 0 / 2 - (MojiRec.Height / 2)
                g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示

                If Val(KabeYoso(i, 3)) > 0 Then
                    ' Numbers are right-aligned: formatted, padded to 10 characters, measured,
                    ' then placed so that they end at PLeft+153. For example, 2.5 becomes "2.50"
                    ' with six leading spaces. A string longer than 10 characters gives Space a
                    ' negative count, which raises an error and sends control to Err_Print.
                    W = Format(KabeYoso(i, 3), "0.00")
                    W = Space(10 - Len(W)) + W
                    MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
                    X1 = ((PLeft + 153) - MojiRec.Width)
                    Y1 = InjiTop + 0 / 2 - (MojiRec.Height / 2)
                    g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示
                End If
                If TaiShindan = 2 Then
                    If Val(KabeYoso(i, 8)) > 0 Then
                        ' Stiffness is printed as stored, without formatting, right-aligned at
                        ' PLeft+173.
                        W = KabeYoso(i, 8)
                        W = Space(10 - Len(W)) + W
                        MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
                        X1 = (PLeft + 173) - MojiRec.Width
                        Y1 = InjiTop + 0 / 2 - (MojiRec.Height / 2)
                        g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示
                    End If
                End If
            End If
            InjiTop += 2.8
            ' Sub-row divider starting at PLeft+15, leaving the number column open.
            g.DrawLine(StraightPenCOLOR, PLeft + 15, InjiTop, PLeft + 180, InjiTop) '罫線部の表
            InjiTop += 2.8
            If Val(KabeYoso(i, 6)) > 0 Then
                ' The circled number goes on the middle row, which puts it roughly at the vertical
                ' middle of the block.
                If i = 0 Then W = "①"
                If i = 1 Then W = "②"
                If i = 2 Then W = "③"
                If i = 3 Then W = "④"
                If i = 4 Then W = "⑤"
                If i = 5 Then W = "⑥"
                If i = 6 Then W = "⑦"
                If i = 7 Then W = "⑧"
                If i = 8 Then W = "⑨"
                If i = 9 Then W = "⑩"

                MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
                X1 = (PLeft + 15 / 2) - (MojiRec.Width / 2)
                Y1 = InjiTop + 0 / 2 - (MojiRec.Height / 2)
                g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示

                '-----中-----
                W = "中"
                MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
                X1 = (PLeft + 45 / 2) - (MojiRec.Width / 2)
                Y1 = InjiTop + 0 / 2 - (MojiRec.Height / 2)
                g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示

                ' The middle row uses KabeYoso(i,1) for text, (i,4) for strength and (i,9) for
                ' stiffness.
                W = KabeYoso(i, 1)
                X1 = (PLeft + 70 / 2)
                Y1 = InjiTop + 0 / 2 - (MojiRec.Height / 2)
                g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示

                ' TaiShindan = 1 shows only the strength. Otherwise a junction code of 1, 2 or 3
                ' in (i,12) switches to a 7 pt, two-line layout that shows the original and the
                ' reduced values.
                If TaiShindan = 1 Then
                    If Val(KabeYoso(i, 4)) > 0 Then
                        W = Format(KabeYoso(i, 4), "0.00")
                        W = Space(10 - Len(W)) + W
                        MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
                        X1 = ((PLeft + 153) - MojiRec.Width)
                        Y1 = InjiTop + 0 / 2 - (MojiRec.Height / 2)
                        g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示
                    End If
                Else
                    If KabeYoso(i, 12) = 1 _
                        Or KabeYoso(i, 12) = 2 Or KabeYoso(i, 12) = 3 Then
                        印刷フォントサイズ = 7.0
                        印刷フォント.Dispose()
                        印刷フォント = New Font(InsatuFont, 印刷フォントサイズ, FontStyle.Regular)                    '------------MS明朝

                        If KabeYoso(i, 12) = 1 Then
                            ' Codes 1 to 3 each pick one junction-spec label.
                            W = "2.0倍用金物以上"                         '接合仕様
                        End If
                        If KabeYoso(i, 12) = 2 Then
                            W = "1.5倍用金物"                         '接合仕様
                        End If
                        If KabeYoso(i, 12) = 3 Then
                            W = "釘打ち(2-N75程度)以下"                         '接合仕様
                        End If
                        MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
                        ' The junction text is right-aligned to PLeft+138. Its two lines sit 1.3
                        ' units above and below the row centre.
                        X1 = ((PLeft + 276 / 2) - MojiRec.Width)
                        Y1 = InjiTop - 1.3 + 0 / 2 - (MojiRec.Height / 2)
                        g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示

                        ' KabeYoso(i,7) is the reduction factor shown here and used in the reduced
                        ' values below.
                        W = "接合仕様低減係数：" & Format(KabeYoso(i, 7), "0.0")         '接合仕様
                        MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
                        X1 = ((PLeft + 276 / 2) - MojiRec.Width)
                        Y1 = InjiTop + 1.3 + 0 / 2 - (MojiRec.Height / 2)
                        g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示

                        If Val(KabeYoso(i, 4)) > 0 Then
                            ' The width is measured before ")" is appended, so the digits still
                            ' end at PLeft+153 and the bracket hangs past them.
                            W = "(" & Format(KabeYoso(i, 4), "0.00")
                            W = Space(10 - Len(W)) + W
                            MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
                            W += ")"
                            X1 = ((PLeft + 153) - MojiRec.Width)
                            Y1 = InjiTop - 1.3 + 0 / 2 - (MojiRec.Height / 2)
                            g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示
                            ' For these four earth-wall-with-brace texts, only the part above the
                            ' base value (2.4, 2.8, 3.5 or 3.9) is multiplied by the factor. Test
                            ' order follows InStr substring matching.
                            If InStr(KabeYoso(i, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                                ' The result is truncated to hundredths, and the +0.01 keeps
                                ' results lying just under a hundredth from dropping a digit. For
                                ' example, with 4.4 and factor 0.7: (4.4 - 2.4) × 0.7 + 2.4 = 3.8,
                                ' which gives 380.01 → 380 → "3.80".
                                W = Format(Fix(((Val(KabeYoso(i, 4)) - 2.4) * Val(KabeYoso(i, 7)) + 2.4) * 100 + 0.01) / 100, "0.00")
                            ElseIf InStr(KabeYoso(i, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                                W = Format(Fix(((Val(KabeYoso(i, 4)) - 2.8) * Val(KabeYoso(i, 7)) + 2.8) * 100 + 0.01) / 100, "0.00")
                            ElseIf InStr(KabeYoso(i, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                                W = Format(Fix(((Val(KabeYoso(i, 4)) - 3.5) * Val(KabeYoso(i, 7)) + 3.5) * 100 + 0.01) / 100, "0.00")
                            ElseIf InStr(KabeYoso(i, 1), "土塗壁90≦t 筋かい") > 0 Then
                                W = Format(Fix(((Val(KabeYoso(i, 4)) - 3.9) * Val(KabeYoso(i, 7)) + 3.9) * 100 + 0.01) / 100, "0.00")
                            Else
                                ' Any other wall type multiplies the whole value. For example, 3.0
                                ' × 0.7 gives 210.01 → 210 → "2.10".
                                W = Format(Fix(Val(KabeYoso(i, 4)) * Val(KabeYoso(i, 7)) * 100 + 0.01) / 100, "0.00")
                            End If
                            W = Space(10 - Len(W)) + W
                            MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
                            X1 = (PLeft + 153) - MojiRec.Width
                            Y1 = InjiTop + 1.3 + 0 / 2 - (MojiRec.Height / 2)
                            g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)          '文字列を表示
                        End If
                        If Val(KabeYoso(i, 9)) > 0 Then
                            ' Stiffness uses the same bracket placement as the strength above.
                            W = "(" & KabeYoso(i, 9)
                            W = Space(10 - Len(W)) + W
                            MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
                            W += ")"
                            X1 = (PLeft + 173) - MojiRec.Width
                            Y1 = InjiTop - 1.3 + 0 / 2 - (MojiRec.Height / 2)
                            g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示
                            If InStr(KabeYoso(i, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                                ' The same scheme applies to stiffness with bases 480, 560, 680
                                ' and 750, truncated to an integer. For example, 1000 with factor
                                ' 0.7: (1000 - 480) × 0.7 + 480.01 = 844.01 → 844.
                                W = Fix((Val(KabeYoso(i, 9)) - 480) * Val(KabeYoso(i, 7)) + 480.01)
                            ElseIf InStr(KabeYoso(i, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                                W = Fix((Val(KabeYoso(i, 9)) - 560) * Val(KabeYoso(i, 7)) + 560.01)
                            ElseIf InStr(KabeYoso(i, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                                W = Fix((Val(KabeYoso(i, 9)) - 680) * Val(KabeYoso(i, 7)) + 680.01)
                            ElseIf InStr(KabeYoso(i, 1), "土塗壁90≦t 筋かい") > 0 Then
                                W = Fix((Val(KabeYoso(i, 9)) - 750) * Val(KabeYoso(i, 7)) + 750.01)
                            Else
                                ' The result is a Double assigned to the String W, so it prints
                                ' without formatting.
                                W = Fix(Val(KabeYoso(i, 9)) * Val(KabeYoso(i, 7)) + 0.01)
                            End If

                            W = Space(10 - Len(W)) + W
                            MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
                            X1 = (PLeft + 173) - MojiRec.Width
                            Y1 = InjiTop + 1.3 + 0 / 2 - (MojiRec.Height / 2)
                            g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示
                        End If
                        印刷フォントサイズ = 9.0
                        印刷フォント.Dispose()
                        印刷フォント = New Font(InsatuFont, 印刷フォントサイズ, FontStyle.Regular)                    '通常
                    Else
                        印刷フォントサイズ = 9.0
                        印刷フォント.Dispose()
                        印刷フォント = New Font(InsatuFont, 印刷フォントサイズ, FontStyle.Regular)                    '------------MS明朝
                        ' No junction reduction: strength and stiffness are printed plain on a
                        ' single line.
                        If Val(KabeYoso(i, 4)) > 0 Then
                            W = Format(KabeYoso(i, 4), "0.00")
                            W = Space(10 - Len(W)) + W
                            MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
                            X1 = ((PLeft + 153) - MojiRec.Width)
                            Y1 = InjiTop + 0 / 2 - (MojiRec.Height / 2)
                            g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示
                        End If
                        If Val(KabeYoso(i, 9)) > 0 Then
                            W = KabeYoso(i, 9)
                            W = Space(10 - Len(W)) + W
                            MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
                            X1 = (PLeft + 173) - MojiRec.Width
                            Y1 = InjiTop + 0 / 2 - (MojiRec.Height / 2)
                            g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示
                        End If
                    End If
                End If
            End If
            InjiTop += 2.8
            g.DrawLine(StraightPenCOLOR, PLeft + 15, InjiTop, PLeft + 180, InjiTop) '罫線部の表
            InjiTop += 2.8

            ' The inner row uses KabeYoso(i,2) for text, (i,5) for strength and (i,10) for
            ' stiffness.
            If Val(KabeYoso(i, 6)) > 0 Then
                '-----内-----
                W = "内"
                MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
                X1 = (PLeft + 45 / 2) - (MojiRec.Width / 2)
                Y1 = InjiTop + 0 / 2 - (MojiRec.Height / 2)
                g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示

                W = KabeYoso(i, 2)
                X1 = (PLeft + 70 / 2)
                Y1 = InjiTop + 0 / 2 - (MojiRec.Height / 2)
                g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示

                If Val(KabeYoso(i, 5)) > 0 Then
                    W = Format(KabeYoso(i, 5), "0.00")
                    W = Space(10 - Len(W)) + W
                    MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
                    X1 = ((PLeft + 153) - MojiRec.Width)
                    Y1 = InjiTop + 0 / 2 - (MojiRec.Height / 2)
                    g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示
                End If
                If TaiShindan = 2 Then
                    If Val(KabeYoso(i, 10)) > 0 Then
                        W = KabeYoso(i, 10)
                        W = Space(10 - Len(W)) + W
                        MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
                        X1 = (PLeft + 173) - MojiRec.Width
                        Y1 = InjiTop + 0 / 2 - (MojiRec.Height / 2)
                        g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示
                    End If
                End If
            End If
            ' No line is drawn at this row boundary yet; it is drawn at the end of the block,
            ' after the gray fill, so the fill cannot cover it.
            InjiTop += 2.8
            InjiTop += 2.8
            If Val(KabeYoso(i, 6)) > 0 Then
                '-----合計-----
                W = "合計"
                MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
                ' KanaKeisanCHK = 0 puts "合計" in the position column. Any other value moves it to
                ' PLeft+132.5, draws a divider at PLeft+125 and writes the wall multiplier (i,16)
                ' in the method column.
                If KanaKeisanCHK = 0 Then
                    X1 = (PLeft + 45 / 2) - (MojiRec.Width / 2)
                    Y1 = InjiTop + 0 / 2 - (MojiRec.Height / 2)
                    g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示
                Else
                    X1 = (PLeft + 265 / 2) - (MojiRec.Width / 2)
                    Y1 = InjiTop + 0 / 2 - (MojiRec.Height / 2)
                    g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示
                    罫線指示(1) = PLeft + 125
                    罫線指示(2) = InjiTop - 2.8
                    罫線指示(3) = PLeft + 125
                    罫線指示(4) = InjiTop + 2.8
                    g.DrawLine(StraightPenCOLOR, 罫線指示(1), 罫線指示(2), 罫線指示(3), 罫線指示(4))
                    If KabeYoso(i, 16) > 0 Then '2012.05.01 
                        W = "壁倍率= " & "" & Format(KabeYoso(i, 16), "0.00")
                        ' Brace codes 1, 3, 4, 6, 7 and 9 append a size and type label; 0 and any
                        ' other code append nothing.
                        If KabeYoso(i, 17) = 0 Then
                        ElseIf KabeYoso(i, 17) = 1 Then
                            W = W + "　30*90 片筋かい"
                        ElseIf KabeYoso(i, 17) = 3 Then
                            W = W + "　30*90 タスキ掛"
                        ElseIf KabeYoso(i, 17) = 4 Then
                            W = W + "　45*90 片筋かい"
                        ElseIf KabeYoso(i, 17) = 6 Then
                            W = W + "　45*90 タスキ掛"
                        ElseIf KabeYoso(i, 17) = 7 Then
                            W = W + "　90*90 片筋かい"
                        ElseIf KabeYoso(i, 17) = 9 Then
                            W = W + "　90*90 タスキ掛"
                        End If
                        X1 = (PLeft + 70 / 2)
                        Y1 = InjiTop + 0 / 2 - (MojiRec.Height / 2)
                        g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示
                    End If
                End If

                ' Shades the total strength cell light gray: x from PLeft+140, 20 wide, 5.6 high,
                ' centred on the row.
                DrawBrushCOLOR.Color = System.Drawing.ColorTranslator.FromOle(RGB(208, 208, 208))
                罫線指示(1) = PLeft + 140
                罫線指示(2) = InjiTop - 2.8
                罫線指示(3) = 20
                罫線指示(4) = 5.6
                g.FillRectangle(DrawBrushCOLOR, 罫線指示(1), 罫線指示(2), 罫線指示(3), 罫線指示(4))


                If Val(KabeYoso(i, 6)) > 0 Then
                    ' The total strength is right-aligned at PLeft+153 like the other values.
                    W = Format(KabeYoso(i, 6), "0.00")
                    W = Space(10 - Len(W)) + W
                    MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
                    X1 = ((PLeft + 153) - MojiRec.Width)
                    Y1 = InjiTop + 0 / 2 - (MojiRec.Height / 2)
                    g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示
                End If
                If TaiShindan = 2 Then
                    ' The stiffness total cell from PLeft+160 is shaded the same way, and (i,11)
                    ' is printed over it.
                    DrawBrushCOLOR.Color = System.Drawing.ColorTranslator.FromOle(RGB(208, 208, 208))
                    罫線指示(1) = PLeft + 160
                    罫線指示(2) = InjiTop - 2.8
                    罫線指示(3) = 20
                    罫線指示(4) = 5.6
                    g.FillRectangle(DrawBrushCOLOR, 罫線指示(1), 罫線指示(2), 罫線指示(3), 罫線指示(4))

                    If Val(KabeYoso(i, 11)) > 0 Then
                        W = KabeYoso(i, 11)
                        W = Space(10 - Len(W)) + W
                        MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
                        X1 = (PLeft + 173) - MojiRec.Width
                        Y1 = InjiTop + 0 / 2 - (MojiRec.Height / 2)
                        g.DrawString(W, 印刷フォント, Brushes.Black, X1, Y1)                              '文字列を表示
                    End If
                End If
            End If

            罫線指示(1) = PLeft + 15
            罫線指示(2) = InjiTop - 2.8
            罫線指示(3) = PLeft + 180
            罫線指示(4) = InjiTop - 2.8
            ' Closes the border between the inner and total rows at InjiTop - 2.8. It is drawn
            ' after the fills so it stays visible.
            g.DrawLine(StraightPenCOLOR, 罫線指示(1), 罫線指示(2), 罫線指示(3), 罫線指示(4))
        Next '罫線部の表
        StraightPenCOLOR.Width = 0.3
        InjiTop += 2.8
        ' The last +2.8 finishes the final total row before the bottom border.
        g.DrawLine(StraightPenCOLOR, PLeft, InjiTop, PLeft + 180, InjiTop)      '下枠線

        ' Outer vertical lines at width 0.3 run from the saved top y to the bottom border.
        g.DrawLine(StraightPenCOLOR, PLeft, InjiWW1, PLeft, InjiTop)        '縦１
        g.DrawLine(StraightPenCOLOR, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)    '縦１
        StraightPenCOLOR.Width = 0.1
        ' Thin column dividers at PLeft+15, 30, 140 and 160. The line at 160 is drawn even when
        ' the stiffness column has no content.
        g.DrawLine(StraightPenCOLOR, PLeft + 15, InjiWW1, PLeft + 15, InjiTop)        '縦１
        g.DrawLine(StraightPenCOLOR, PLeft + 30, InjiWW1, PLeft + 30, InjiTop)    '縦１
        g.DrawLine(StraightPenCOLOR, PLeft + 140, InjiWW1, PLeft + 140, InjiTop)  '縦１
        g.DrawLine(StraightPenCOLOR, PLeft + 160, InjiWW1, PLeft + 160, InjiTop)    '縦１
        印刷フォント.Dispose()
        StraightPenCOLOR.Dispose()
        DrawBrushCOLOR.Dispose()
        ' Exit Sub keeps the error handler from running after a successful draw.
        Exit Sub
' Any runtime error after On Error lands here. Whatever was drawn so far stays on the page, and
' InjiTop is left wherever the failure happened.
Err_Print:
        印刷フォントサイズ = 72
        印刷フォント.Dispose()
        印刷フォント = New Font("ＭＳ ゴシック", 印刷フォントサイズ, FontStyle.Bold)
        W = "Print Error"
        MojiRec = g.MeasureString(W, 印刷フォント, 5000, sf)
        ' The 72 pt silver message is centred horizontally on x = 105 and vertically on PTop+140.
        X1 = (105 - MojiRec.Width / 2)
        Y1 = (PTop + 140 - MojiRec.Height / 2)
        g.DrawString(W, 印刷フォント, Brushes.Silver, X1, Y1)                              '文字列を表示
        印刷フォント.Dispose()
        StraightPenCOLOR.Dispose()
        DrawBrushCOLOR.Dispose()
    End Sub
#End Region

#End Region

End Class
