' Draws one boxed table onto the supplied Graphics for one floor (MMkai) and one direction
' (HokoChk). The table shows centre of gravity, centre of rigidity, eccentric distance, torsional
' stiffness, elastic radius, eccentricity ratio, the ratio's band, the floor specification and the
' placement reduction factor. Before drawing, a licence gate may read a work file, running
' processes and registry values, and closes the form if PTypeChk is left at 1. The shared vertical
' cursor InjiTop advances about 3 units per half-row, and InjiWW1 and InjiWW3 keep earlier y
' positions so border lines can be drawn after the rows below them. Any runtime error jumps to a
' handler that stamps "Print Error" on the page instead.
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Text.PrivateFontCollection
Imports System.Drawing.Printing

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads shared state set elsewhere (PLeft, InjiTop, MMkai, HokoChk, Kaidate, TaiShindan and
    ''' the per-floor arrays indexed by MMkai) and leaves InjiTop below the table, so the caller can
    ''' continue drawing from there.
    ''' </summary>
    Private Sub 偏心率出力(ByVal g As Graphics)
        ' フォントと文字列の書式を指定
        Dim FileName As String
        Dim sp_date As Date
        Dim aPen1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim DBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        '初期設定
        Dim FontSave As Single = 9
        Dim myFont As New Font(InsatuFont, FontSave, FontStyle.Regular)
        Dim X1 As Single, Y1 As Single
        Dim stf As New StringFormat
        ' From here on, any failure jumps to ERR_Insatu. That includes failures in the gate below,
        ' such as a bad date line passed to CDate or a registry value that FromBase64String
        ' rejects.
        On Error GoTo ERR_Insatu
        Dim WW3 As SizeF

        'libチェック
        If PTypeChk <> 1 Then

            Dim PASSWORD2 As String
            ' If either helper executable sits beside the program, the state comes from the temp
            ' work file; otherwise it comes from registry settings.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or _
                                    Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then

                ' The work file is read as three lines in fixed order: a name, USBID and a date.
                ' If the file is missing, the result is 1.
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    ' ファイルをオープンします。
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    FileName = LineInput(fileNO)

                    USBID = LineInput(fileNO)

                    sp_date = CDate(LineInput(fileNO))

                    ' ファイルを閉じます。
                    FileClose(fileNO)
                    ' The name picks which helper process must be running. Only the first process
                    ' with that name is examined, because of Exit For.
                    If FileName = "一般耐震診断" Then
                        PTypeChk = 1
                        For Each pp As Process In Process.GetProcesses
                            If pp.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff with "d" counts day boundaries crossed, so "< 1" passes
                                ' only when the file date falls on the same calendar day as
                                ' Datechk. For example, 23:59 against 00:01 on the next day gives
                                ' 1 and fails.
                                If Math.Abs(DateDiff("d", Datechk, sp_date)) < 1 Then
                                    ' Any value other than 1 lets the check at the end of this
                                    ' block pass. The literal is kept exactly as written.
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                Exit For
                            End If
                        Next
                    ElseIf FileName = "精密耐震診断" Then
                        PTypeChk = 1
                        For Each pp As Process In Process.GetProcesses
                            If pp.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, sp_date)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                Exit For
                            End If
                        Next
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else

                ' Me.Close does not leave this method. With an empty value, decoding yields an
                ' empty string, PasswordCHK10 is skipped and the check further down closes the
                ' form again.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                'Base64を復号する
                Dim bytes As Byte() = System.Convert.FromBase64String(PASSWORD1)
                'バイト配列を文字列にする
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes)

                ' The second registry value is optional and is decoded only when present.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    'Base64を復号する
                    bytes = System.Convert.FromBase64String(PASSWORD3)
                    'バイト配列を文字列にする
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytes)
                End If

                ' Four settings each add Mid(value, TegWbb, TegWbb), but only when the value is
                ' exactly 4 characters long; any other value adds nothing and the result gets
                ' shorter. For example, with TegWbb = 2, the value "ABCD" contributes "BC".
                Time_PASSWORD(0) = ""
                PASSWORD2 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(PASSWORD2) = 4 Then Time_PASSWORD(0) = Mid(PASSWORD2, TegWbb, TegWbb)
                PASSWORD2 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(PASSWORD2) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(PASSWORD2, TegWbb, TegWbb)
                PASSWORD2 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(PASSWORD2) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(PASSWORD2, TegWbb, TegWbb)
                PASSWORD2 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(PASSWORD2) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(PASSWORD2, TegWbb, TegWbb)

                ' Same assembly as above, but from the abkTaPw subkey under HKEY_CURRENT_USER. A
                ' missing subkey leaves Time_PASSWORD(3) empty, and a missing value reads as
                ' Nothing, whose Len is 0, so it is skipped.
                Time_PASSWORD(3) = ""
                Dim rk As RegistryKey = Microsoft.Win32.Registry.CurrentUser
                rk = rk.OpenSubKey(abkTaPw)
                If rk Is Nothing Then
                Else
                    PASSWORD2 = rk.GetValue("ProNo01")
                    If Len(PASSWORD2) = 4 Then Time_PASSWORD(3) = Mid(PASSWORD2, TegWbb, TegWbb)
                    PASSWORD2 = rk.GetValue("ProNo02")
                    If Len(PASSWORD2) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(PASSWORD2, TegWbb, TegWbb)
                    PASSWORD2 = rk.GetValue("ProNo03")
                    If Len(PASSWORD2) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(PASSWORD2, TegWbb, TegWbb)
                    PASSWORD2 = rk.GetValue("ProNo04")
                    If Len(PASSWORD2) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(PASSWORD2, TegWbb, TegWbb)
                End If

                ' In this branch only PasswordCHK10 can move PTypeChk off 1.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK10()
                End If
            End If
            ' Closing the form does not return from this call, so the drawing below still runs.
            If PTypeChk = 1 Then Me.Close()
        End If
        '出力
        InjiTop += 5
        aPen1.Width = 0.3
        InjiWW1 = InjiTop
        g.DrawLine(aPen1, PLeft, InjiTop, PLeft + 181, InjiTop)
        FontSave = 9
        myFont.Dispose()
        myFont = New Font(InsatuFont, FontSave, FontStyle.Regular)
        '
        InjiTop += 3
        ' The title is chosen by direction and floor. An MMkai outside 1 to 3 leaves W holding
        ' whatever it held before.
        If HokoChk Then
            If MMkai = 1 Then
                W = "１階　Ｘ方向　偏心率計算"
            End If
            If MMkai = 2 Then
                W = "２階　Ｘ方向　偏心率計算"
            End If
            If MMkai = 3 Then
                W = "３階　Ｘ方向　偏心率計算"
            End If
        Else
            If MMkai = 1 Then
                W = "１階　Ｙ方向　偏心率計算"
            End If
            If MMkai = 2 Then
                W = "２階　Ｙ方向　偏心率計算"
            End If
            If MMkai = 3 Then
                W = "３階　Ｙ方向　偏心率計算"
            End If
        End If
        ' The title is centred across the 181-wide table. Y1 subtracts half the text height
        ' because InjiTop marks the row's midline; for example, a width of 40 puts X1 at PLeft +
        ' 70.5.
        WW3 = g.MeasureString(W, myFont, 5000, stf)
        X1 = PLeft + (181 - WW3.Width) / 2
        Y1 = InjiTop - WW3.Height / 2
        g.DrawString(W, myFont, Brushes.Black, X1, Y1)
        aPen1.Width = 0.1
        InjiTop += 3
        InjiWW2 = InjiTop
        g.DrawLine(aPen1, PLeft, InjiTop, PLeft + 181, InjiTop)
        InjiTop += 3
        If HokoChk Then
            ' The area-based label is used when Kaidate is 0, for floor 2 when Kaidate is 1, and
            ' for floor 3 when Kaidate is 2; every other case gets the weight-based label.
            If Kaidate = 0 Or (Kaidate = 1 And MMkai = 2) Or (Kaidate = 2 And MMkai = 3) Then
                W = "重　　心　　　　Ｙg＝∑(Ａ･Ｙ)/∑Ａ"
            Else
                W = "重　　心　　　　Ｙg＝∑Ｗ･y/∑Ｗ"
            End If
            X1 = PLeft + 5
            ' WW3 still holds the title's size. All rows use the same 9-point font, so its height
            ' still centres this row.
            Y1 = InjiTop - WW3.Height / 2
            g.DrawString(W, myFont, Brushes.Black, X1, Y1)
            ' Stored values are divided by 1000 and shown with three decimals, so 4550 prints as
            ' 4.550. The number is right-aligned by ending it at PLeft + 170.
            W = Format(JusinY(MMkai) / 1000, "0.000")
            WW3 = g.MeasureString(W, myFont, 5000, stf)
            X1 = PLeft + 170 - WW3.Width
            Y1 = InjiTop - WW3.Height / 2
            g.DrawString(W, myFont, Brushes.Black, X1, Y1)
        Else
            If Kaidate = 0 Or (Kaidate = 1 And MMkai = 2) Or (Kaidate = 2 And MMkai = 3) Then
                W = "重　　心　　　　Ｘg＝∑(Ａ･Ｘ)/∑Ａ"
            Else
                W = "重　　心　　　　Ｘg＝∑Ｗ･x/∑Ｗ"
            End If
            X1 = PLeft + 5
            Y1 = InjiTop - WW3.Height / 2
            g.DrawString(W, myFont, Brushes.Black, X1, Y1)
            W = Format(JusinX(MMkai) / 1000, "0.000")
            ' The value is padded to 13 characters. Leading spaces are measured, so the right edge
            ' stays at PLeft + 170. A value longer than 13 characters makes Space raise an error,
            ' which jumps to the handler.
            W = Space(13 - Len(W)) & W
            WW3 = g.MeasureString(W, myFont, 5000, stf)
            X1 = PLeft + 170 - WW3.Width
            Y1 = InjiTop - WW3.Height / 2
            g.DrawString(W, myFont, Brushes.Black, X1, Y1)
        End If
        ' The unit sits at a fixed x of PLeft + 173, just past the right edge of the value column.
        W = "m"
        X1 = PLeft + 173
        Y1 = InjiTop - WW3.Height / 2
        g.DrawString(W, myFont, Brushes.Black, X1, Y1)
        InjiTop += 3
        g.DrawLine(aPen1, PLeft, InjiTop, PLeft + 181, InjiTop)
        InjiTop += 3
        If HokoChk Then
            If TaiShindan = 1 Then
                W = "剛　　心　　　　Ｙs＝∑(耐力・Ｙ)/∑耐力"
            Else
                W = "剛　　心　　　　Ｙs＝∑(耐力・Ｙ)/∑耐力"
            End If
            X1 = PLeft + 5
            Y1 = InjiTop - WW3.Height / 2
            g.DrawString(W, myFont, Brushes.Black, X1, Y1)
            W = Format(GosinYK(MMkai) / 1000, "0.000")
            W = Space(13 - Len(W)) & W
            WW3 = g.MeasureString(W, myFont, 5000, stf)
            X1 = PLeft + 170 - WW3.Width
            Y1 = InjiTop - WW3.Height / 2
            g.DrawString(W, myFont, Brushes.Black, X1, Y1)
        Else
            If TaiShindan = 1 Then
                W = "剛　　心　　　　Ｘs＝∑(耐力・Ｘ)/∑耐力"
            Else
                W = "剛　　心　　　　Ｘs＝∑(耐力・Ｘ)/∑耐力"
            End If
            X1 = PLeft + 5
            Y1 = InjiTop - WW3.Height / 2
            g.DrawString(W, myFont, Brushes.Black, X1, Y1)
            W = Format(GosinXK(MMkai) / 1000, "0.000")
            W = Space(13 - Len(W)) & W
            WW3 = g.MeasureString(W, myFont, 5000, stf)
            X1 = PLeft + 170 - WW3.Width
            Y1 = InjiTop - WW3.Height / 2
            g.DrawString(W, myFont, Brushes.Black, X1, Y1)
        End If
        W = "m"
        X1 = PLeft + 173
        Y1 = InjiTop - WW3.Height / 2
        g.DrawString(W, myFont, Brushes.Black, X1, Y1)
        InjiTop += 3
        g.DrawLine(aPen1, PLeft, InjiTop, PLeft + 181, InjiTop)
        InjiTop += 3
        If HokoChk Then
            ' With HokoChk set, the rows labelled Y take their values from the arrays ending in
            ' XK, and the other branch takes them from the YK arrays.
            W = "偏心距離　　　　ｅｙ＝|Ｙg - Ｙs|"
            X1 = PLeft + 5
            Y1 = InjiTop - WW3.Height / 2
            g.DrawString(W, myFont, Brushes.Black, X1, Y1)
            W = Format(HensinKyoriXK(MMkai) / 1000, "0.000")
            W = Space(13 - Len(W)) & W
            WW3 = g.MeasureString(W, myFont, 5000, stf)
            X1 = PLeft + 170 - WW3.Width
            Y1 = InjiTop - WW3.Height / 2
            g.DrawString(W, myFont, Brushes.Black, X1, Y1)
        Else
            W = "偏心距離　　　　ｅｘ＝|Ｘg - Ｘs|"
            X1 = PLeft + 5
            Y1 = InjiTop - WW3.Height / 2
            g.DrawString(W, myFont, Brushes.Black, X1, Y1)
            W = Format(HensinKyoriYK(MMkai) / 1000, "0.000")
            W = Space(13 - Len(W)) & W
            WW3 = g.MeasureString(W, myFont, 5000, stf)
            X1 = PLeft + 170 - WW3.Width
            Y1 = InjiTop - WW3.Height / 2
            g.DrawString(W, myFont, Brushes.Black, X1, Y1)
        End If
        W = "m"
        X1 = PLeft + 173
        Y1 = InjiTop - WW3.Height / 2
        g.DrawString(W, myFont, Brushes.Black, X1, Y1)
        InjiTop += 3
        ' InjiWW3 marks the line above the torsional stiffness row. That line is drawn later,
        ' together with the line below the row.
        InjiWW3 = InjiTop
        InjiTop += 3
        If TaiShindan = 1 Then
            W = "ねじり剛性　　　Ｋr＝∑(耐力・Ｙ )＋∑(耐力・Ｘ )"
        Else
            W = "ねじり剛性　　　Ｋr＝∑(耐力・Ｙ )＋∑(耐力・Ｘ )"
        End If
        X1 = PLeft + 5
        Y1 = InjiTop - WW3.Height / 2
        g.DrawString(W, myFont, Brushes.Black, X1, Y1)
        ' The full-width low line is drawn raised, above the label, at hand-tuned offsets 58 and
        ' 82.5 that match the label's character positions. Changing the label text or font means
        ' retuning these and the superscripts.
        W = "＿"
        WW3 = g.MeasureString(W, myFont, 5000, stf)
        X1 = PLeft + 58 - WW3.Width
        Y1 = InjiTop - WW3.Height - 1.5
        g.DrawString(W, myFont, Brushes.Black, X1, Y1)
        X1 = PLeft + 82.5 - WW3.Width
        Y1 = InjiTop - WW3.Height - 1.5
        g.DrawString(W, myFont, Brushes.Black, X1, Y1)
        ' The superscript "2" marks are drawn in a temporary 7-point font. The font is put back to
        ' 9 points before the value is drawn.
        FontSave = 7
        myFont.Dispose()
        myFont = New Font(InsatuFont, FontSave, FontStyle.Regular)
        W = "2"
        WW3 = g.MeasureString(W, myFont, 5000, stf)
        X1 = PLeft + 57.5
        Y1 = InjiTop - WW3.Height
        g.DrawString(W, myFont, Brushes.Black, X1, Y1)
        X1 = PLeft + 82
        Y1 = InjiTop - WW3.Height
        g.DrawString(W, myFont, Brushes.Black, X1, Y1)
        FontSave = 9
        myFont.Dispose()
        myFont = New Font(InsatuFont, FontSave, FontStyle.Regular)
        ' The torsional stiffness is the sum of both directions' per-floor values, printed without
        ' dividing by 1000 and without a unit.
        W = Format(SumKabeNejiriXK(MMkai) + SumKabeNejiriYK(MMkai), "0.000")
        W = Space(13 - Len(W)) & W
        WW3 = g.MeasureString(W, myFont, 5000, stf)
        X1 = PLeft + 170 - WW3.Width
        Y1 = InjiTop - WW3.Height / 2
        g.DrawString(W, myFont, Brushes.Black, X1, Y1)
        InjiTop += 3
        InjiWW2 = InjiTop
        g.DrawLine(aPen1, PLeft, InjiTop, PLeft + 181, InjiTop)
        g.DrawLine(aPen1, PLeft, InjiWW3, PLeft + 181, InjiWW3)
        InjiTop += 3
        If HokoChk Then
            If TaiShindan = 1 Then
                W = "弾力半径　　　　ｒex＝√(Ｋr/∑耐力)"
            Else
                W = "弾力半径　　　　ｒex＝√(Ｋr/∑耐力)"
            End If
            X1 = PLeft + 5
            Y1 = InjiTop - WW3.Height / 2
            g.DrawString(W, myFont, Brushes.Black, X1, Y1)
            ' The elastic radius is printed as stored, with no division by 1000, but it is still
            ' followed by "m".
            W = Format(DanryokuHankeiXK(MMkai), "0.000")
            W = Space(13 - Len(W)) & W
            WW3 = g.MeasureString(W, myFont, 5000, stf)
            X1 = PLeft + 170 - WW3.Width
            Y1 = InjiTop - WW3.Height / 2
            g.DrawString(W, myFont, Brushes.Black, X1, Y1)
        Else
            If TaiShindan = 1 Then
                W = "弾力半径　　　　ｒey＝√(Ｋr/∑耐力)"
            Else
                W = "弾力半径　　　　ｒey＝√(Ｋr/∑耐力)"
            End If
            X1 = PLeft + 5
            Y1 = InjiTop - WW3.Height / 2
            g.DrawString(W, myFont, Brushes.Black, X1, Y1)
            W = Format(DanryokuHankeiYK(MMkai), "0.000")
            W = Space(13 - Len(W)) & W
            WW3 = g.MeasureString(W, myFont, 5000, stf)
            X1 = PLeft + 170 - WW3.Width
            Y1 = InjiTop - WW3.Height / 2
            g.DrawString(W, myFont, Brushes.Black, X1, Y1)
        End If
        W = "m"
        X1 = PLeft + 173
        Y1 = InjiTop - WW3.Height / 2
        g.DrawString(W, myFont, Brushes.Black, X1, Y1)
        InjiTop += 3
        g.DrawLine(aPen1, PLeft, InjiTop, PLeft + 181, InjiTop)
        InjiTop += 3
        If HokoChk Then
            W = "偏 心 率　　　　Ｒex＝ｅy/ｒex"
            X1 = PLeft + 5
            Y1 = InjiTop - WW3.Height / 2
            g.DrawString(W, myFont, Brushes.Black, X1, Y1)
            ' The eccentricity ratio is dimensionless, so no unit follows it.
            W = Format(HensinRituXK(MMkai), "0.000")
            W = Space(13 - Len(W)) & W
            WW3 = g.MeasureString(W, myFont, 5000, stf)
            X1 = PLeft + 170 - WW3.Width
            Y1 = InjiTop - WW3.Height / 2
            g.DrawString(W, myFont, Brushes.Black, X1, Y1)
        Else
            W = "偏 心 率　　　　Ｒey＝ｅx/ｒey"
            X1 = PLeft + 5
            Y1 = InjiTop - WW3.Height / 2
            g.DrawString(W, myFont, Brushes.Black, X1, Y1)
            W = Format(HensinRituYK(MMkai), "0.000")
            W = Space(13 - Len(W)) & W
            WW3 = g.MeasureString(W, myFont, 5000, stf)
            X1 = PLeft + 170 - WW3.Width
            Y1 = InjiTop - WW3.Height / 2
            g.DrawString(W, myFont, Brushes.Black, X1, Y1)
        End If
        InjiTop += 3
        g.DrawLine(aPen1, PLeft, InjiTop, PLeft + 181, InjiTop)
        InjiTop += 3
        ' The bands use strict "<" comparisons, so a boundary value falls into the higher band.
        ' For example, 0.15 reads "0.15以上0.30未満" and 0.32 reads "0.30以上0.45未満".
        W = "偏心率："
        If HokoChk Then
            If HensinRituXK(MMkai) < 0.15 Then
                W &= "0.15未満　　"
            ElseIf HensinRituXK(MMkai) < 0.3 Then
                W &= "0.15以上0.30未満　　"
            ElseIf HensinRituXK(MMkai) < 0.45 Then
                W &= "0.30以上0.45未満　　"
            ElseIf HensinRituXK(MMkai) < 0.6 Then
                W &= "0.45以上0.60未満　　"
            Else
                W &= "0.60以上　　"
            End If
        Else
            If HensinRituYK(MMkai) < 0.15 Then
                W &= "0.15未満　　"
            ElseIf HensinRituYK(MMkai) < 0.3 Then
                W &= "0.15以上0.30未満　　"
            ElseIf HensinRituYK(MMkai) < 0.45 Then
                W &= "0.30以上0.45未満　　"
            ElseIf HensinRituYK(MMkai) < 0.6 Then
                W &= "0.45以上0.60未満　　"
            Else
                W &= "0.60以上　　"
            End If
        End If
        ' Only 1 and 2 are tested; any other WYukaSiyo, including 0, prints specification III.
        If WYukaSiyo = 1 Then
            W &= "床仕様Ⅰ：合板"
        ElseIf WYukaSiyo = 2 Then
            W &= "床仕様Ⅱ：火打ち＋荒板"
        Else
            W &= "床仕様Ⅲ：火打ちなし"
        End If
        ' A note about an open well of 4 m or more is appended to the same text line when the flag
        ' is set.
        If WYukaSiyoHukinuke Then
            W &= "（4m以上の吹抜有り）"
        End If
        X1 = PLeft + 5
        Y1 = InjiTop - WW3.Height / 2
        g.DrawString(W, myFont, Brushes.Black, X1, Y1)
        If HokoChk Then
            ' The reduction factor shares the row with the band text and is right-aligned to PLeft
            ' + 170, with no padding.
            W = "配置による低減係数 eＫfl  = " & Format(HaitiTeigenX(MMkai), "0.000") & " "
        Else
            W = "配置による低減係数 eＫfl  = " & Format(HaitiTeigenY(MMkai), "0.000") & " "
        End If
        WW3 = g.MeasureString(W, myFont, 5000, stf)
        X1 = PLeft + 170 - WW3.Width
        Y1 = InjiTop - WW3.Height / 2
        g.DrawString(W, myFont, Brushes.Black, X1, Y1)
        InjiTop += 3
        ' The outer frame is drawn at the thicker 0.3 width: the bottom line, then both vertical
        ' sides from InjiWW1 down to the current InjiTop.
        aPen1.Width = 0.3
        g.DrawLine(aPen1, PLeft, InjiTop, PLeft + 181, InjiTop)
        g.DrawLine(aPen1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(aPen1, PLeft + 181, InjiWW1, PLeft + 181, InjiTop)
        myFont.Dispose()
        aPen1.Dispose()
        DBrush.Dispose()
        ' Exit Sub keeps a successful run from falling into the error handler.
        Exit Sub
' The handler stamps a 72-point silver "Print Error" centred near x 105 and PTop + 140, in a
' hard-coded font. It does not move InjiTop.
ERR_Insatu:
        FontSave = 72
        myFont.Dispose()
        myFont = New Font("ＭＳ ゴシック", FontSave, FontStyle.Bold)
        W = "Print Error"
        WW3 = g.MeasureString(W, myFont, 5000, stf)
        X1 = 105 - WW3.Width / 2
        Y1 = PTop + 140 - WW3.Height / 2
        g.DrawString(W, myFont, Brushes.Silver, X1, Y1)
        myFont.Dispose()
        aPen1.Dispose()
        DBrush.Dispose()
    End Sub
End Class
