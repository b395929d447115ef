' Prints one boxed table of the eccentricity calculation for a single storey and direction onto
' the given Graphics. The rows are centre of gravity, centre of rigidity, eccentric distance,
' torsional rigidity, elastic radius, eccentricity ratio, and the reduction factor Fe with the
' floor ratio. Before drawing, it may run a licence check that sets the shared PTypeChk from a
' work file or from registry values, and it closes the form when the result is 1. Rows are stacked
' by advancing the shared InjiTop cursor by 3 on each side of a text line. Each row after the
' title is gated by PTypeChk or by Siyoban5 with a matching PrintkakuninChk field. MMkai picks the
' storey, HokoChk picks the direction, and any runtime error jumps to Proc_Err2.
Imports Microsoft.Win32
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub 偏心率精密出力(ByVal g As Graphics)

        Dim p As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim b As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim f As Single = 9
        Dim font As New Font(InsatuFont, f, FontStyle.Regular)
        Dim bf As Single
        Dim ba As Single
        Dim sf As New StringFormat()

        ' The handler also covers the licence block, so a malformed date in the work file or
        ' invalid Base64 in the registry ends in the "Print Error" output rather than an
        ' exception.
        On Error GoTo Proc_Err2

        ' The check runs only while PTypeChk is not 1, and it ends by closing the form if PTypeChk
        ' is 1.
        If PTypeChk <> 1 Then
            ' If either helper executable sits beside the application, the mode comes from the
            ' work file; otherwise the registry branch below is taken.
            If Len(Dir(Application.StartupPath & "\Ta5HspCk2.exe")) <> 0 Or Len(Dir(Application.StartupPath & "\Ta5HspCk1.exe")) <> 0 Then
                ' The work file must hold three lines in this order: a method name, the value
                ' stored in USBID, and a date. A missing file gives PTypeChk = 1.
                If Len(Dir(TempPath & "Ta5work.DAT")) <> 0 Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Dim ssHouhou = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Dim sDate = CDate(LineInput(fileNO))
                    FileClose(fileNO)
                    ' The method name decides which helper process must be running. An
                    ' unrecognised name, or no matching process, gives 1.
                    If ssHouhou = "一般耐震診断" Then
                        Dim found1 As Boolean = False
                        For Each ps1 As Process In Process.GetProcesses

                            If ps1.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff counts whole days between Datechk and the file's date.
                                ' Only a gap of zero days sets the code value; for example, dates
                                ' one day apart give 1.
                                If Math.Abs(DateDiff("d", Datechk, sDate)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                found1 = True
                                Exit For
                            End If

                        Next

                        If Not found1 Then PTypeChk = 1
                    ElseIf ssHouhou = "精密耐震診断" Then
                        Dim found2 As Boolean = False
                        For Each ps2 As Process In Process.GetProcesses
                            If ps2.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, sDate)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                found2 = True
                                Exit For
                            End If
                        Next

                        If Not found2 Then PTypeChk = 1
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' The registry values are Base64-encoded UTF-8 text and are decoded before use.
                ' PASSWORD3 may be absent and then stays empty.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim bytes() As Byte
                bytes = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes)

                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    bytes = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytes)
                End If

                Time_PASSWORD(0) = ""

                Dim KeyName As String

                ' Each of the four settings adds the substring Mid takes at position and length
                ' TegWbb. A value that is not exactly four characters long adds nothing.
                KeyName = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(KeyName) = 4 Then
                    Time_PASSWORD(0) = Mid(KeyName, TegWbb, TegWbb)
                End If
                KeyName = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(KeyName) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KeyName, TegWbb, TegWbb)
                End If
                KeyName = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(KeyName) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KeyName, TegWbb, TegWbb)
                End If
                KeyName = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(KeyName) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KeyName, TegWbb, TegWbb)
                End If


                Time_PASSWORD(3) = ""

                ' Time_PASSWORD(3) is built the same way from the current user's abkTaPw subkey.
                ' If that subkey is missing, it stays empty.
                Dim key As RegistryKey
                key = Registry.CurrentUser
                key = key.OpenSubKey(abkTaPw)
                If key Is Nothing = True Then

                Else
                    KeyName = key.GetValue("ProNo01")
                    If Len(KeyName) = 4 Then
                        Time_PASSWORD(3) = Mid(KeyName, TegWbb, TegWbb)
                    End If
                    KeyName = key.GetValue("ProNo02")
                    If Len(KeyName) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KeyName, TegWbb, TegWbb)
                    End If
                    KeyName = key.GetValue("ProNo03")
                    If Len(KeyName) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KeyName, TegWbb, TegWbb)
                    End If
                    KeyName = key.GetValue("ProNo04")
                    If Len(KeyName) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KeyName, TegWbb, TegWbb)
                    End If

                End If

                ' PTypeChk is reset to 1 here, so unless PasswordCHK10 changes it, the form is
                ' closed below.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK10()
                End If

            End If
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        ' The top border row is remembered in InjiWW1 so that the side borders can be drawn down
        ' from it at the end.
        InjiTop = InjiTop + 5
        p.Width = 0.3
        InjiWW1 = InjiTop
        g.DrawLine(p, PLeft, InjiTop, PLeft + 181, InjiTop)
        ' Each gate lets its row through when PTypeChk holds one of two code values, or when
        ' Siyoban5 is non-empty and that row's PrintkakuninChk field holds its own value. A failed
        ' gate ends the table at that row with no closing border.
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk2 <> 35) Then Exit Sub
        f = 9
        font.Dispose()
        font = New Font(InsatuFont, f, FontStyle.Regular)
        InjiTop = InjiTop + 3
        ' HokoChk = True prints the X-direction title with Y-coordinate rows below it, and False
        ' does the reverse. If MMkai is outside 1–3, W keeps its earlier text.
        If HokoChk Then
            If MMkai = 1 Then W = "１階　Ｘ方向　偏心率計算"
            If MMkai = 2 Then W = "２階　Ｘ方向　偏心率計算"
            If MMkai = 3 Then W = "３階　Ｘ方向　偏心率計算"
        Else
            If MMkai = 1 Then W = "１階　Ｙ方向　偏心率計算"
            If MMkai = 2 Then W = "２階　Ｙ方向　偏心率計算"
            If MMkai = 3 Then W = "３階　Ｙ方向　偏心率計算"
        End If
        Dim sz As SizeF = g.MeasureString(W, font, 5000, sf)
        ' Centring example: a measured width of 61 gives x = PLeft + 60. The y value puts the
        ' text's vertical middle on InjiTop.
        bf = PLeft + (181 - sz.Width) / 2
        ba = InjiTop - sz.Height / 2
        g.DrawString(W, font, Brushes.Black, bf, ba)
        p.Width = 0.1

        InjiTop = InjiTop + 3

        InjiWW2 = InjiTop

        g.DrawLine(p, PLeft, InjiTop, PLeft + 181, InjiTop)
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk5 <> 12) Then Exit Sub
        InjiTop = InjiTop + 3
        If HokoChk Then
            ' The area-weighted formula is shown when Kaidate is 0, when Kaidate is 1 with MMkai
            ' 2, or when Kaidate is 2 with MMkai 3. Every other combination shows the weight-based
            ' formula.
            If Kaidate = 0 Or (Kaidate = 1 And MMkai = 2) Or (Kaidate = 2 And MMkai = 3) Then
                W = "重　　心　　　　Ｙg＝∑(Ａ･Ｙ)/∑Ａ"
            Else
                W = "重　　心　　　　Ｙg＝∑Ｗ･y/∑Ｗ"
            End If
            bf = PLeft + 5
            ' sz still holds the title's measurement, and only its height is used here, so every
            ' label is centred on the same row height.
            ba = InjiTop - sz.Height / 2
            g.DrawString(W, font, Brushes.Black, bf, ba)
            ' Stored values are divided by 1000 and shown to three decimals: 4550 becomes "4.550"
            ' and is padded with 8 spaces to 13 characters. Space rejects a negative count, so a
            ' longer string jumps to Proc_Err2.
            W = Format(JusinY(MMkai) / 1000, "0.000")
            W = Space(13 - Len(W)) & W
            sz = g.MeasureString(W, font, 5000, sf)
            ' The value is right-aligned so that it ends at PLeft + 170, leaving room for the "m"
            ' unit placed at PLeft + 173.
            bf = PLeft + 170 - sz.Width
            ba = InjiTop - sz.Height / 2
            g.DrawString(W, font, Brushes.Black, bf, ba)
        Else
            If Kaidate = 0 Or (Kaidate = 1 And MMkai = 2) Or (Kaidate = 2 And MMkai = 3) Then
                W = "重　　心　　　　Ｘg＝∑(Ａ･Ｘ)/∑Ａ"
            Else
                W = "重　　心　　　　Ｘg＝∑Ｗ･x/∑Ｗ"
            End If
            bf = PLeft + 5
            ba = InjiTop - sz.Height / 2
            g.DrawString(W, font, Brushes.Black, bf, ba)
            W = Format(JusinX(MMkai) / 1000, "0.000")
            W = Space(13 - Len(W)) & W
            sz = g.MeasureString(W, font, 5000, sf)
            bf = PLeft + 170 - sz.Width
            ba = InjiTop - sz.Height / 2
            g.DrawString(W, font, Brushes.Black, bf, ba)
        End If
        W = "m"
        bf = PLeft + 173
        ba = InjiTop - sz.Height / 2
        g.DrawString(W, font, Brushes.Black, bf, ba)
        InjiTop = InjiTop + 3
        g.DrawLine(p, PLeft, InjiTop, PLeft + 181, InjiTop)
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk6 <> 63) Then Exit Sub
        InjiTop = InjiTop + 3
        If HokoChk Then
            W = "剛　　心　　　　Ｙs＝∑(剛性・Ｙ)/∑剛性"
            bf = PLeft + 5
            ba = InjiTop - sz.Height / 2
            g.DrawString(W, font, Brushes.Black, bf, ba)
            W = Format(GosinY(MMkai) / 1000, "0.000")
            W = Space(13 - Len(W)) & W
            sz = g.MeasureString(W, font, 5000, sf)
            bf = PLeft + 170 - sz.Width
            ba = InjiTop - sz.Height / 2
            g.DrawString(W, font, Brushes.Black, bf, ba)
        Else
            W = "剛　　心　　　　Ｘs＝∑(剛性・Ｘ)/∑剛性"
            bf = PLeft + 5
            ba = InjiTop - sz.Height / 2
            g.DrawString(W, font, Brushes.Black, bf, ba)
            W = Format(GosinX(MMkai) / 1000, "0.000")
            W = Space(13 - Len(W)) & W
            sz = g.MeasureString(W, font, 5000, sf)
            bf = PLeft + 170 - sz.Width
            ba = InjiTop - sz.Height / 2
            g.DrawString(W, font, Brushes.Black, bf, ba)
        End If
        W = "m"
        bf = PLeft + 173
        ba = InjiTop - sz.Height / 2
        g.DrawString(W, font, Brushes.Black, bf, ba)
        InjiTop = InjiTop + 3
        g.DrawLine(p, PLeft, InjiTop, PLeft + 181, InjiTop)
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk4 <> 88) Then Exit Sub
        InjiTop = InjiTop + 3
        If HokoChk Then
            W = "偏心距離　　　　ｅｙ＝|Ｙg - Ｙs|"
            bf = PLeft + 5
            ba = InjiTop - sz.Height / 2
            g.DrawString(W, font, Brushes.Black, bf, ba)
            ' Under HokoChk the printed distance comes from HensinKyoriX, otherwise from
            ' HensinKyoriY, which matches the direction of the title rather than the formula's
            ' letter.
            W = Format(HensinKyoriX(MMkai) / 1000, "0.000")
            W = Space(13 - Len(W)) & W
            sz = g.MeasureString(W, font, 5000, sf)
            bf = PLeft + 170 - sz.Width
            ba = InjiTop - sz.Height / 2
            g.DrawString(W, font, Brushes.Black, bf, ba)
        Else
            W = "偏心距離　　　　ｅｘ＝|Ｘg - Ｘs|"
            bf = PLeft + 5
            ba = InjiTop - sz.Height / 2
            g.DrawString(W, font, Brushes.Black, bf, ba)
            W = Format(HensinKyoriY(MMkai) / 1000, "0.000")
            W = Space(13 - Len(W)) & W
            sz = g.MeasureString(W, font, 5000, sf)
            bf = PLeft + 170 - sz.Width
            ba = InjiTop - sz.Height / 2
            g.DrawString(W, font, Brushes.Black, bf, ba)
        End If
        W = "m"
        bf = PLeft + 173
        ba = InjiTop - sz.Height / 2
        g.DrawString(W, font, Brushes.Black, bf, ba)
        InjiTop = InjiTop + 3
        ' No line is drawn here. The separator under this row is drawn at InjiWW3 only if the
        ' torsion row is reached.
        InjiWW3 = InjiTop
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk7 <> 57) Then Exit Sub
        InjiTop = InjiTop + 3
        W = "ねじり剛性　　　Ｋr＝∑(剛性・Ｙ )＋∑(剛性・Ｘ )"
        bf = PLeft + 5
        ba = InjiTop - sz.Height / 2
        g.DrawString(W, font, Brushes.Black, bf, ba)
        ' Two ＿ marks are placed just above the text line, at x offsets 58 and 82.5 minus their
        ' own width, over the two terms of the Kr formula.
        W = "＿"
        sz = g.MeasureString(W, font, 5000, sf)
        bf = PLeft + 58 - sz.Width
        ba = InjiTop - sz.Height - 1.5
        g.DrawString(W, font, Brushes.Black, bf, ba)

        bf = PLeft + 82.5 - sz.Width
        ba = InjiTop - sz.Height - 1.5
        g.DrawString(W, font, Brushes.Black, bf, ba)
        ' A 7-point "2" is drawn after each term at offsets 57.5 and 82, and then the 9-point font
        ' is rebuilt for the rest of the table.
        f = 7
        font.Dispose()
        font = New Font(InsatuFont, f, FontStyle.Regular)

        W = "2"
        sz = g.MeasureString(W, font, 5000, sf)
        bf = PLeft + 57.5
        ba = InjiTop - sz.Height
        g.DrawString(W, font, Brushes.Black, bf, ba)
        bf = PLeft + 82
        ba = InjiTop - sz.Height
        g.DrawString(W, font, Brushes.Black, bf, ba)
        f = 9
        font.Dispose()
        font = New Font(InsatuFont, f, FontStyle.Regular)
        ' Kr is the sum of the two per-storey totals and is not divided by 1000. It is padded only
        ' when shorter than 13 characters, so a long value is printed as is.
        W = Format(SumKabeNejiriX(MMkai) + SumKabeNejiriY(MMkai), "0.000")
        If Len(W) < 13 Then W = Space(13 - Len(W)) & W
        sz = g.MeasureString(W, font, 5000, sf)
        bf = PLeft + 170 - sz.Width
        ba = InjiTop - sz.Height / 2
        g.DrawString(W, font, Brushes.Black, bf, ba)
        InjiTop = InjiTop + 3
        InjiWW2 = InjiTop
        g.DrawLine(p, PLeft, InjiTop, PLeft + 181, InjiTop)
        g.DrawLine(p, PLeft, InjiWW3, PLeft + 181, InjiWW3)
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk8 <> 19) Then Exit Sub
        InjiTop = InjiTop + 3
        If HokoChk Then
            W = "弾力半径　　　　ｒex＝√(Ｋr/∑剛性)"
            bf = PLeft + 5
            ba = InjiTop - sz.Height / 2
            g.DrawString(W, font, Brushes.Black, bf, ba)
            ' The elastic radius and the eccentricity ratio are printed as stored, with no
            ' division by 1000.
            W = Format(DanryokuHankeiX(MMkai), "0.000")
            W = Space(13 - Len(W)) & W
            sz = g.MeasureString(W, font, 5000, sf)
            bf = PLeft + 170 - sz.Width
            ba = InjiTop - sz.Height / 2
            g.DrawString(W, font, Brushes.Black, bf, ba)
        Else
            W = "弾力半径　　　　ｒey＝√(Ｋr/∑剛性)"
            bf = PLeft + 5
            ba = InjiTop - sz.Height / 2
            g.DrawString(W, font, Brushes.Black, bf, ba)
            W = Format(DanryokuHankeiY(MMkai), "0.000")
            W = Space(13 - Len(W)) & W
            sz = g.MeasureString(W, font, 5000, sf)
            bf = PLeft + 170 - sz.Width
            ba = InjiTop - sz.Height / 2
            g.DrawString(W, font, Brushes.Black, bf, ba)
        End If
        W = "m"
        bf = PLeft + 173
        ba = InjiTop - sz.Height / 2
        g.DrawString(W, font, Brushes.Black, bf, ba)
        InjiTop = InjiTop + 3
        g.DrawLine(p, PLeft, InjiTop, PLeft + 181, InjiTop)
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk9 <> 42) Then Exit Sub
        InjiTop = InjiTop + 3
        If HokoChk Then
            W = "偏 心 率　　　　Ｒex＝ｅy/ｒex"
            bf = PLeft + 5
            ba = InjiTop - sz.Height / 2
            g.DrawString(W, font, Brushes.Black, bf, ba)
            W = Format(HensinRituX(MMkai), "0.000")
            W = Space(13 - Len(W)) & W
            sz = g.MeasureString(W, font, 5000, sf)
            bf = PLeft + 170 - sz.Width
            ba = InjiTop - sz.Height / 2
            g.DrawString(W, font, Brushes.Black, bf, ba)
        Else
            W = "偏 心 率　　　　Ｒey＝ｅx/ｒey"
            bf = PLeft + 5
            ba = InjiTop - sz.Height / 2
            g.DrawString(W, font, Brushes.Black, bf, ba)
            W = Format(HensinRituY(MMkai), "0.000")
            W = Space(13 - Len(W)) & W
            sz = g.MeasureString(W, font, 5000, sf)
            bf = PLeft + 170 - sz.Width
            ba = InjiTop - sz.Height / 2
            g.DrawString(W, font, Brushes.Black, bf, ba)
        End If
        ' The eccentricity-ratio and Fe rows have no gate of their own, so once the ratio gate
        ' passes the table always runs to its closing border.
        InjiTop = InjiTop + 3
        g.DrawLine(p, PLeft, InjiTop, PLeft + 181, InjiTop)
        InjiTop = InjiTop + 3
        W = "偏心率・床仕様による低減係数"
        bf = PLeft + 5
        ba = InjiTop - sz.Height / 2
        g.DrawString(W, font, Brushes.Black, bf, ba)

        If HokoChk Then
            ' Fe is chosen by direction and right-aligned at PLeft + 170. The floor ratio, taken
            ' from column 4 of Yukabairitu and shown to two decimals, starts at PLeft + 100 and is
            ' vertically centred using the Fe measurement.
            W = "Ｆe = " & Format(FepHensinX(MMkai), "0.000")
        Else
            W = "Ｆe = " & Format(FepHensinY(MMkai), "0.000")
        End If
        sz = g.MeasureString(W, font, 5000, sf)
        bf = PLeft + 170 - sz.Width
        ba = InjiTop - sz.Height / 2
        g.DrawString(W, font, Brushes.Black, bf, ba)
        W = "(床倍率 = " & Format(Yukabairitu(MMkai, 4), "0.00") & ")"
        bf = PLeft + 100
        ba = InjiTop - sz.Height / 2
        g.DrawString(W, font, Brushes.Black, bf, ba)

        InjiTop = InjiTop + 3
        ' The bottom border and the two side borders from InjiWW1 are drawn in the thicker 0.3
        ' pen, and they appear only on this complete path.
        p.Width = 0.3
        g.DrawLine(p, PLeft, InjiTop, PLeft + 181, InjiTop)
        g.DrawLine(p, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(p, PLeft + 181, InjiWW1, PLeft + 181, InjiTop)

        p.Dispose() : b.Dispose() : font.Dispose() : sf.Dispose()
        Exit Sub

' The handler swaps in a 72-point bold font and centres "Print Error" on x = 105 and y = PTop +
' 140, independent of PLeft. It then disposes of the drawing objects.
Proc_Err2:
        f = 72
        font.Dispose()
        font = New Font("ＭＳ ゴシック", f, FontStyle.Bold)
        W = "Print Error"
        sz = g.MeasureString(W, font, 5000, sf)
        bf = 105 - (sz.Width / 2)
        ba = PTop + 140 - (sz.Height / 2)
        g.DrawString(W, font, Brushes.Silver, bf, ba)
        p.Dispose() : b.Dispose() : font.Dispose() : sf.Dispose()
    End Sub
End Class
