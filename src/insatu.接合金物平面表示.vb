' Draws the plan-view joint hardware labels and marker circles onto a Graphics surface for
' printing, after first confirming that the program may run. A licence step sets the shared
' PTypeChk flag from a work file and a running helper process, or from registry values and
' PasswordCHK10, and closes the form when the flag ends as 1. The drawing step then visits every
' joint cell in the SetugoTenX by SetugoTenY grid. For each cell it writes a label and,
' optionally, a numeric value for the floor chosen by MMkai. It then draws a filled circle when
' the cell's value falls in a band enabled in HDhyojiChk. Coordinates come from row 0 and column 0
' of Hyo3Kekka1, and data cells start at index 2.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws onto g as it stands; the caller owns g. The method flips the y axis and then restores
    ''' it once per cell, so g's transform after the method is the same as before it.
    ''' </summary>
    Private Sub 接合金物平面表示(ByVal g As Graphics)

        Dim wkDate As Date
        Dim wk$

        ' The pen and brush are reused for every cell, and their colours are changed in place, so
        ' each drawing step sets the colour it needs before it draws.
        Dim wkpen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Brush1 As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' Only elements 1 and 2 are used, as the top-left corner of each circle's bounding box.
        Dim KouhyoPoint(6) As Single

        Dim font As Font
        Dim w_font!
        w_font = 9
        ' This 9-point font is disposed and replaced by a scaled font before anything is drawn.
        font = New Font(InsatuFont, w_font, FontStyle.Regular)

        Dim moji_x As Single
        Dim moji_y As Single

        Dim stringF As New StringFormat()
        Dim sizef1 As SizeF

#If True Then

        ' The check runs only while PTypeChk is not already 1; every branch below ends with
        ' PTypeChk set, and a value of 1 closes the form.
        If PTypeChk <> 1 Then   '複数診断ダミー処理

            ' When either helper executable sits beside the application, the work file decides the
            ' flag; otherwise the registry path below decides it.
            If Dir(Application.StartupPath & "\" & "Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\" & "Ta5HspCk1.exe") <> "" Then

                ' The work file holds three lines in order: the diagnosis kind, the USB identifier
                ' stored into USBID, and a date. A missing file sets the flag to 1.
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    wk = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ' CDate throws if the third line is not a date, so the file must keep this
                    ' exact three-line layout.
                    wkDate = CDate(LineInput(fileNO))
                    FileClose(fileNO)

                    ' The kind chooses which helper process must be running; any other kind text
                    ' gives 1.
                    Select Case wk
                        Case "一般耐震診断"

                            Dim p As Process
                            ' The search scans all processes for the helper that matches the kind,
                            ' here Ta5HspCk1.
                            For Each p In Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk1" Then
                                    '2015/04/03 複数診断V100対応
                                    If Math.Abs(DateDiff("d", Datechk, wkDate)) < 1 Then
                                        ' This code is set only when the helper is running and the
                                        ' file date is less than a whole day from Datechk; for
                                        ' example, a one-day gap gives 1 instead.
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    ' Exit Select leaves both the loop and the Select, so the
                                    ' fallback assignment after the loop is skipped once the
                                    ' helper is found.
                                    Exit Select
                                End If
                            Next
                            ' This line is reached only when no process with the helper's name
                            ' exists.
                            PTypeChk = 1

                        Case "精密耐震診断"

                            Dim p As Process
                            For Each p In Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk2" Then
                                    '2015/04/03 複数診断V100対応
                                    If Math.Abs(DateDiff("d", Datechk, wkDate)) < 1 Then
                                        ' Same rule as the other kind, but it requires the
                                        ' Ta5HspCk2 process and sets a different code.
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    Exit Select
                                End If
                            Next
                            PTypeChk = 1

                        Case Else
                            ' An unrecognised kind gives the value that closes the form.
                            PTypeChk = 1
                    End Select
                Else
                    PTypeChk = 1
                End If
            Else

                ' The registry values are stored Base64-encoded and are decoded here as UTF-8
                ' text. An empty first value closes the form.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then Me.Close()
                Dim abyt() As Byte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(abyt)

                ' The second value is optional; when it is empty it is left as is and not decoded.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    abyt = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(abyt)
                End If

                ' Time_PASSWORD(0) is built from up to four settings. Each setting adds Mid(ss,
                ' TegWbb, TegWbb) only when it is exactly four characters long, so a missing or
                ' wrong-length setting adds nothing.
                Time_PASSWORD(0) = ""
                Dim ss$ = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(ss) = 4 Then
                    Time_PASSWORD(0) = Mid(ss, TegWbb, TegWbb)
                End If
                ss = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(ss) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(ss, TegWbb, TegWbb)
                End If
                ss = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(ss) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(ss, TegWbb, TegWbb)
                End If
                ss = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(ss) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(ss, TegWbb, TegWbb)
                End If

                'レジストリー	PASSWORD確認 2013/03/01
                Time_PASSWORD(3) = ""
                Dim KIKANNN As Microsoft.Win32.RegistryKey
                KIKANNN = Microsoft.Win32.Registry.CurrentUser
                ' When the subkey abkTaPw is absent, Time_PASSWORD(3) stays empty. Otherwise it is
                ' built from the ProNo values by the same four-character rule.
                KIKANNN = KIKANNN.OpenSubKey(abkTaPw)
                If KIKANNN Is Nothing Then
                Else
                    ss = KIKANNN.GetValue("ProNo01")
                    If Len(ss) = 4 Then
                        Time_PASSWORD(3) = Mid(ss, TegWbb, TegWbb)
                    End If
                    ss = KIKANNN.GetValue("ProNo02")
                    If Len(ss) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ss, TegWbb, TegWbb)
                    End If
                    ss = KIKANNN.GetValue("ProNo03")
                    If Len(ss) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ss, TegWbb, TegWbb)
                    End If
                    ss = KIKANNN.GetValue("ProNo04")
                    If Len(ss) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ss, TegWbb, TegWbb)
                    End If
                End If

                ' The flag starts at 1, so the form closes unless PasswordCHK10 changes it; that
                ' call happens only when a first password was read.
                PTypeChk = 1

                If PASSWORD1 <> "" Then
                    PasswordCHK10()
                End If

            End If

            If PTypeChk = 1 Then Me.Close()
        End If

#End If

        ' The font size shrinks as GridBairitu grows: GridBairitu 1 gives 600/2 = 300. At
        ' HeimenBairitu 1.4 this becomes Fix(300/1.4) = 214.
        w_font = 600 / (1 + GridBairitu)
        If HeimenBairitu = 1.4 Then
            w_font = Fix(w_font / 1.4)
        End If

        font.Dispose()
        ' The proportional variant of the gothic face is used when that face is selected; any
        ' other choice falls back to the proportional mincho face.
        If InsatuFont = "ＭＳ ゴシック" Then
            font = New Font("ＭＳ Ｐゴシック", w_font, FontStyle.Regular)
        Else
            font = New Font("ＭＳ Ｐ明朝", w_font, FontStyle.Regular)
        End If

        Dim i As Integer, j As Integer
        ' Data cells start at index 2 in both dimensions, so cell (i, j) maps to array element (i
        ' + 2, j + 2).
        For i = 0 To SetugoTenX - 1
            For j = 0 To SetugoTenY - 1
                ' Text is drawn under this flip, and the matching flip below undoes it before the
                ' circles. That second flip comes before any Continue For, so each cell starts
                ' with the same transform.
                g.ScaleTransform(1, -1) ' y 座標を反転

                If Checkカラー印刷.Checked = True Then
                    Brush1.Color = Color.Red
                Else
                    Brush1.Color = Color.Black
                End If


                ' The label comes from floor 1 or floor 2 arrays by MMkai. Any other MMkai leaves
                ' W holding the previous cell's text.
                If MMkai = 1 Then
                    If Check接合.Checked = True Then
                        ' With the joint check on, spec 1 shows the computed result. Specs 2 to 5
                        ' show a fixed mark, and any other spec shows nothing.
                        If SetugoSiyo1(i + 2, j + 2) = "1" Then
                            W = Hyo3Kekka1(i + 2, j + 2)
                        ElseIf SetugoSiyo1(i + 2, j + 2) = "2" Then
                            W = "Ⅱ"
                        ElseIf SetugoSiyo1(i + 2, j + 2) = "3" Then
                            W = "Ⅲ"
                        ElseIf SetugoSiyo1(i + 2, j + 2) = "4" Then
                            W = "Ⅳ"
                        ElseIf SetugoSiyo1(i + 2, j + 2) = "5" Then
                            W = "●"
                        Else
                            W = ""
                        End If
                    Else
                        ' With the joint check off, the computed result is shown whatever the
                        ' spec.
                        W = Hyo3Kekka1(i + 2, j + 2)
                    End If
                ElseIf MMkai = 2 Then
                    If Check接合.Checked = True Then
                        If SetugoSiyo2(i + 2, j + 2) = "1" Then
                            W = Hyo3Kekka2(i + 2, j + 2)
                        ElseIf SetugoSiyo2(i + 2, j + 2) = "2" Then
                            W = "Ⅱ"
                        ElseIf SetugoSiyo2(i + 2, j + 2) = "3" Then
                            W = "Ⅲ"
                        ElseIf SetugoSiyo2(i + 2, j + 2) = "4" Then
                            W = "Ⅳ"
                        ElseIf SetugoSiyo2(i + 2, j + 2) = "5" Then
                            W = "●"
                        Else
                            W = ""
                        End If
                    Else
                        W = Hyo3Kekka2(i + 2, j + 2)
                    End If
                End If

                ' A bare "-" result is printed as "???".
                If W = "-" Then W = "???"

                sizef1 = g.MeasureString(W, font, 2000, stringF)

                ' Under the flip, y = -(Y - 100) lands 100 units above the joint's Y. For example,
                ' Y = 1000 gives -900, which draws at 900. The offset is 80 at HeimenBairitu 1.4.
                moji_x = Int(Val(Hyo3Kekka1(i + 2, 0)) + 70)
                moji_y = -Int(Val(Hyo3Kekka1(0, j + 2)) - 100)

                If HeimenBairitu = 1.4 Then
                    moji_y = -Int(Val(Hyo3Kekka1(0, j + 2)) - 80)
                End If

                g.DrawString(W, font, Brush1, moji_x, moji_y)

                ' The optional second line shows SetugoKekka as two decimals. It is blank when the
                ' result text is empty or starts with "*", and blank for any spec other than 1
                ' while the joint check is on.
                If CheckＮ値表示.Checked = True Then

                    If MMkai = 1 Then

                        If Check接合.Checked = False Then
                            If Hyo3Kekka1(i + 2, j + 2) = "" Then
                                W = ""
                            ElseIf Strings.Left(Hyo3Kekka1(i + 2, j + 2), 1) = "*" Then
                                W = ""
                            Else
                                ' For example, a stored value of 3.456 prints as "3.46".
                                W = Format(SetugoKekka1(i + 2, j + 2), "0.00")
                            End If
                        Else
                            If Check接合.Checked = True Then
                                If SetugoSiyo1(i + 2, j + 2) = "1" Then
                                    If Hyo3Kekka1(i + 2, j + 2) = "" Then
                                        W = ""
                                    ElseIf Strings.Left(Hyo3Kekka1(i + 2, j + 2), 1) = "*" Then
                                        W = ""
                                    Else
                                        W = Format(SetugoKekka1(i + 2, j + 2), "0.00")
                                    End If
                                Else
                                    W = ""
                                End If
                            End If
                        End If

                    ElseIf MMkai = 2 Then

                        If Check接合.Checked = False Then
                            If Hyo3Kekka2(i + 2, j + 2) = "" Then
                                W = ""
                            ElseIf Strings.Left(Hyo3Kekka2(i + 2, j + 2), 1) = "*" Then
                                W = ""
                            Else
                                W = Format(SetugoKekka2(i + 2, j + 2), "0.00")
                            End If
                        Else
                            If Check接合.Checked = True Then
                                If SetugoSiyo2(i + 2, j + 2) = "1" Then
                                    If Hyo3Kekka2(i + 2, j + 2) = "" Then
                                        W = ""
                                    ElseIf Strings.Left(Hyo3Kekka2(i + 2, j + 2), 1) = "*" Then
                                        W = ""
                                    Else
                                        W = Format(SetugoKekka2(i + 2, j + 2), "0.00")
                                    End If
                                Else
                                    W = ""
                                End If
                            End If
                        End If
                    End If


                    sizef1 = g.MeasureString(W, font, 2000, stringF)

                    moji_x = Int(Val(Hyo3Kekka1(i + 2, 0)) + 70)
                    ' The value line sits 300 units above the joint, or 220 at 1.4, so it appears
                    ' above the label line.
                    moji_y = -Int(Val(Hyo3Kekka1(0, j + 2)) - 300)
                    If HeimenBairitu = 1.4 Then
                        moji_y = -Int(Val(Hyo3Kekka1(0, j + 2)) - 220)
                    End If
                    g.DrawString(W, font, Brush1, moji_x, moji_y)


                End If

                ' From here on, drawing uses the caller's orientation, so the circle's y is the
                ' joint's Y with no sign change.
                g.ScaleTransform(1, -1) ' y 座標を反転

                If MMkai = 1 Then
                    ' On floor 1 a cell qualifies when either floor's value falls in an enabled
                    ' band. Floor 2's value counts only when the floor-1 result text is not empty.
                    If Check接合.Checked = False OrElse SetugoSiyo1(i + 2, j + 2) = "1" Then
                        ' The bands are: above 5.6, 4.7–5.6, 3.7–4.7, 2.8–3.7, 1.8–2.8 and
                        ' 1.6–1.8, each enabled by HDhyojiChk(5) down to (0). Values of 1.6 or
                        ' less never draw. For example, 3.0 draws only when HDhyojiChk(2) = 1.
                        If HDhyojiChk(5) = 1 And (Val(SetugoKekka1(i + 2, j + 2)) > 5.6 Or _
                            (Hyo3Kekka1(i + 2, j + 2) <> "" And Val(SetugoKekka2(i + 2, j + 2)) > 5.6)) Then    '25mm以上
                        ElseIf HDhyojiChk(4) = 1 And ((Val(SetugoKekka1(i + 2, j + 2)) > 4.7 And Val(SetugoKekka1(i + 2, j + 2)) <= 5.6) Or _
                            (Hyo3Kekka1(i + 2, j + 2) <> "" And Val(SetugoKekka2(i + 2, j + 2)) > 4.7 And Val(SetugoKekka2(i + 2, j + 2)) <= 5.6)) Then    '25-22mm
                        ElseIf HDhyojiChk(3) = 1 And ((Val(SetugoKekka1(i + 2, j + 2)) > 3.7 And Val(SetugoKekka1(i + 2, j + 2)) <= 4.7) Or _
                            (Hyo3Kekka1(i + 2, j + 2) <> "" And Val(SetugoKekka2(i + 2, j + 2)) > 3.7 And Val(SetugoKekka2(i + 2, j + 2)) <= 4.7)) Then    '22-19mm
                        ElseIf HDhyojiChk(2) = 1 And ((Val(SetugoKekka1(i + 2, j + 2)) > 2.8 And Val(SetugoKekka1(i + 2, j + 2)) <= 3.7) Or _
                            (Hyo3Kekka1(i + 2, j + 2) <> "" And Val(SetugoKekka2(i + 2, j + 2)) > 2.8 And Val(SetugoKekka2(i + 2, j + 2)) <= 3.7)) Then    '19-16mm
                        ElseIf HDhyojiChk(1) = 1 And ((Val(SetugoKekka1(i + 2, j + 2)) > 1.8 And Val(SetugoKekka1(i + 2, j + 2)) <= 2.8) Or _
                            (Hyo3Kekka1(i + 2, j + 2) <> "" And Val(SetugoKekka2(i + 2, j + 2)) > 1.8 And Val(SetugoKekka2(i + 2, j + 2)) <= 2.8)) Then    '16-13mm
                        ElseIf HDhyojiChk(0) = 1 And ((Val(SetugoKekka1(i + 2, j + 2)) > 1.6 And Val(SetugoKekka1(i + 2, j + 2)) <= 1.8) Or _
                            (Hyo3Kekka1(i + 2, j + 2) <> "" And Val(SetugoKekka2(i + 2, j + 2)) > 1.6 And Val(SetugoKekka2(i + 2, j + 2)) <= 1.8)) Then    '13?mm
                        Else
                            ' A value that matches no enabled band skips the circle and goes on to
                            ' the next cell.
                            Continue For
                        End If
                        ' 円

                        wkpen.Color = Color.Black
                        ' Each circle is filled light grey and outlined in black 30 units wide,
                        ' and it overwrites the brush colour the text used.
                        Brush1.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
                        ' The 340-unit circle is centred on the joint: a joint at (1200, 800)
                        ' gives a bounding box starting at (1030, 630).
                        KouhyoPoint(1) = Int(Val(Hyo3Kekka1(i + 2, 0))) - 170
                        KouhyoPoint(2) = Int(Val(Hyo3Kekka1(0, j + 2))) - 170
                        g.FillEllipse(Brush1, KouhyoPoint(1), KouhyoPoint(2), 340, 340)
                        wkpen.Width = 30
                        g.DrawEllipse(wkpen, KouhyoPoint(1), KouhyoPoint(2), 340, 340)

                    End If

                ElseIf MMkai = 2 Then

                    ' Floor 2 tests only its own SetugoKekka2 value against the same enabled
                    ' bands.
                    If Check接合.Checked = False OrElse SetugoSiyo2(i + 2, j + 2) = "1" Then
                        If HDhyojiChk(5) = 1 And Val(SetugoKekka2(i + 2, j + 2)) > 5.6 Then    '25mm以上
                        ElseIf HDhyojiChk(4) = 1 And (Val(SetugoKekka2(i + 2, j + 2)) > 4.7 And Val(SetugoKekka2(i + 2, j + 2)) <= 5.6) Then    '25-22mm
                        ElseIf HDhyojiChk(3) = 1 And (Val(SetugoKekka2(i + 2, j + 2)) > 3.7 And Val(SetugoKekka2(i + 2, j + 2)) <= 4.7) Then    '22-19mm
                        ElseIf HDhyojiChk(2) = 1 And (Val(SetugoKekka2(i + 2, j + 2)) > 2.8 And Val(SetugoKekka2(i + 2, j + 2)) <= 3.7) Then    '19-16mm
                        ElseIf HDhyojiChk(1) = 1 And (Val(SetugoKekka2(i + 2, j + 2)) > 1.8 And Val(SetugoKekka2(i + 2, j + 2)) <= 2.8) Then    '16-13mm
                        ElseIf HDhyojiChk(0) = 1 And (Val(SetugoKekka2(i + 2, j + 2)) > 1.6 And Val(SetugoKekka2(i + 2, j + 2)) <= 1.8) Then    '13?mm
                        Else
                            Continue For
                        End If
                        ' 円

                        wkpen.Color = Color.Black
                        Brush1.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
                        ' Even on floor 2, the positions come from Hyo3Kekka1's coordinate row and
                        ' column.
                        KouhyoPoint(1) = Int(Val(Hyo3Kekka1(i + 2, 0))) - 170
                        KouhyoPoint(2) = Int(Val(Hyo3Kekka1(0, j + 2))) - 170
                        g.FillEllipse(Brush1, KouhyoPoint(1), KouhyoPoint(2), 340, 340)
                        wkpen.Width = 30
                        g.DrawEllipse(wkpen, KouhyoPoint(1), KouhyoPoint(2), 340, 340)

                    End If

                End If

            Next
        Next

        ' The font, pen and brush created here are released, while g stays with the caller.
        font.Dispose()
        wkpen.Dispose()
        Brush1.Dispose()

    End Sub

End Class
