Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Text
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports Microsoft.VisualBasic.ApplicationServices

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the same table layout for KabeYoso rows 20 to 29, labelled Ａ to Ｊ, using the shared
    ''' cursor InjiTop, the left offset PLeft and the flags TaiShindan and KanaKeisanCHK. It first
    ''' runs the user check that may close the form. It leaves InjiTop at the bottom of the table, 8
    ''' + 6 + 226 + 2.8 = 242.8 below its starting value.
    ''' </summary>
    Private Sub 壁仕様一覧３(ByVal g As System.Drawing.Graphics)
        Dim ws As String
        Dim d1 As Date
        ' Rect is a scratch array. Indices 1 to 4 hold either line endpoints or the x, y, width
        ' and height of a shaded cell.
        Dim Rect() As Single
        Dim Fonto As Font
        Dim i1 As Integer
        Dim FontSc As Single
        ' Black pen and brush. The brush is later recoloured grey for the total cells.
        Dim Apen1 As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Abrush2 As New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        FontSc = 9
        Fonto = New Font(InsatuFont, FontSc, FontStyle.Regular)
        Dim pt As PointF
        Dim s As SizeF
        Dim sf As New StringFormat()
        ReDim Rect(4)
        ' Any runtime error from here on goes to ErrPrint. That includes a bad work file, an
        ' invalid Base64 value, a non-date third line or a value too long for the ten-character
        ' padding.
        On Error GoTo ErrPrint

        '使用者チェック
        If PTypeChk <> 1 Then
            ' If either helper executable is present in the startup folder, the work-file path is
            ' used. Otherwise the password stored in settings is checked.
            If (Dir(System.Windows.Forms.Application.StartupPath + "\" + "Ta5HspCk2.exe", FileAttribute.Normal) <> "") Or (Dir(System.Windows.Forms.Application.StartupPath + "\" + "Ta5HspCk1.exe", FileAttribute.Normal) <> "") Then
                '旧バージョン
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                    ' The file is read as three lines in fixed order: diagnosis type, the value
                    ' kept in USBID, and a date.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    ws = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ' Assigning the line to a Date converts it implicitly. Text that cannot be
                    ' read as a date raises an error here.
                    d1 = LineInput(fileNO)
                    FileClose(fileNO)
                    ' Each diagnosis type requires its own helper process and sets its own success
                    ' code in PTypeChk.
                    If ws = "一般耐震診断" Then
                        Dim pp1 As Process
                        For Each pp1 In Process.GetProcesses
                            If pp1.ProcessName = "Ta5HspCk1" Then
                                ' The check passes only when d1 is on the same calendar day as
                                ' Datechk, because DateDiff "d" counts day boundaries crossed.
                                If Math.Abs(DateDiff("d", Datechk, d1)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                ' Leaving the loop at the first matching process skips the
                                ' fallback below, which applies only when no process matched.
                                GoTo ProcChkEnd1
                            End If
                        Next
                        PTypeChk = 1
ProcChkEnd1:
                    ElseIf ws = "精密耐震診断" Then
                        Dim pp1 As Process
                        For Each pp1 In Process.GetProcesses
                            If pp1.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, d1)) < 1 Then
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
                    ' A missing work file fails the check.
                    PTypeChk = 1
                End If
            Else
                'PASSWORDの読込み
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                '未入力の場合は終了
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                ' The stored password is Base64 text of UTF-8 bytes. Malformed text raises an
                ' error and ends in the error handler.
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(System.Convert.FromBase64String(PASSWORD1))


                '製品コード読込み（石膏ボード接合部からの転記）
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                ' An empty product-code setting is left as is; only a stored value is decoded.
                If PASSWORD3 = "" Then
                Else
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(System.Convert.FromBase64String(PASSWORD3))
                End If


                ' Each of the four settings adds TegWbb characters starting at position TegWbb,
                ' and only when it is exactly four characters long. Missing or shorter settings
                ' are skipped, which can leave the result empty.
                Time_PASSWORD(0) = ""
                '１回目でのパスワード
                ws = GetSetting("MineLix", "Settei", "Ktsc01")
                If Len(ws) = 4 Then
                    Time_PASSWORD(0) = Mid(ws, TegWbb, TegWbb)
                End If
                ws = GetSetting("MineLix", "Settei", "Ktsc02")
                If Len(ws) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(ws, TegWbb, TegWbb)
                End If
                ws = GetSetting("MineLix", "Settei", "Ktsc03")
                If Len(ws) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(ws, TegWbb, TegWbb)
                End If
                ws = GetSetting("MineLix", "Settei", "Ktsc04")
                If Len(ws) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(ws, TegWbb, TegWbb)
                End If
                ' Built from four values under abkTaPw in the current user hive with the same
                ' four-character rule. A missing subkey leaves it empty.
                Time_PASSWORD(3) = ""
                Dim rkwd As RegistryKey
                rkwd = Registry.CurrentUser
                rkwd = rkwd.OpenSubKey(abkTaPw)
                If rkwd Is Nothing Then
                Else
                    ws = rkwd.GetValue("ProNo01")
                    If Len(ws) = 4 Then
                        Time_PASSWORD(3) = Mid(ws, TegWbb, TegWbb)
                    End If
                    ws = rkwd.GetValue("ProNo02")
                    If Len(ws) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ws, TegWbb, TegWbb)
                    End If
                    ws = rkwd.GetValue("ProNo03")
                    If Len(ws) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ws, TegWbb, TegWbb)
                    End If
                    ws = rkwd.GetValue("ProNo04")
                    If Len(ws) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ws, TegWbb, TegWbb)
                    End If
                End If
                ' The result starts as 1, and only PasswordCHK10 can change it. It is called only
                ' when a password was read.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK10()
                End If
            End If
            ' A failed check on either path closes the form.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If
        ' Fresh 9 pt table font before drawing begins.
        FontSc = 9
        Fonto.Dispose()
        Fonto = New Font(InsatuFont, FontSc, FontStyle.Regular)
        Apen1.Width = 0.3

        ' The table starts 8 below the current cursor, and InjiWW1 holds that top edge for the
        ' vertical rules drawn after the loop.
        InjiTop = InjiTop + 8
        InjiWW1 = InjiTop
        g.DrawLine(Apen1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3

        ' Header labels are centred on column midpoints, 1.5 below the cursor so they are centred
        ' across both header lines. The columns are number (0–15), position (15–30) and method
        ' (centred at 80).
        W = "番号"
        s = g.MeasureString(W, Fonto, 5000, sf)
        pt.X = PLeft + 7.5 - s.Width / 2.0
        pt.Y = InjiTop + 1.5 - s.Height / 2.0
        g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)

        W = "位置"
        s = g.MeasureString(W, Fonto, 5000, sf)
        pt.X = PLeft + 22.5 - s.Width / 2.0
        pt.Y = InjiTop + 1.5 - s.Height / 2.0
        g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)

        W = "工　　　　法"
        s = g.MeasureString(W, Fonto, 5000, sf)
        pt.X = PLeft + 80 - s.Width / 2.0
        pt.Y = InjiTop + 1.5 - s.Height / 2.0
        g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)

        ' Strength heading and unit are centred at 150. The stiffness pair at 170 appears only
        ' when TaiShindan is 2.
        W = "基準耐力"
        s = g.MeasureString(W, Fonto, 5000, sf)
        pt.X = PLeft + 150 - s.Width / 2.0
        pt.Y = InjiTop - s.Height / 2.0
        g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
        If TaiShindan = 2 Then
            W = "基準剛性"
            s = g.MeasureString(W, Fonto, 5000, sf)
            pt.X = PLeft + 170 - s.Width / 2.0
            pt.Y = InjiTop - s.Height / 2.0
            g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
        End If

        InjiTop = InjiTop + 3

        W = "kN/m"
        s = g.MeasureString(W, Fonto, 5000, sf)
        pt.X = PLeft + 150 - s.Width / 2.0
        pt.Y = InjiTop - s.Height / 2.0
        g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
        If TaiShindan = 2 Then
            W = "kN/rad/m"
            s = g.MeasureString(W, Fonto, 5000, sf)
            pt.X = PLeft + 170 - s.Width / 2.0
            pt.Y = InjiTop - s.Height / 2.0
            g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
        End If
        ' Every iteration moves the cursor 3 + 7 × 2.8 = 22.6, drawn or not, so ten entries always
        ' take 226.
        For i1 = 0 To 9
            Apen1.Width = 0.1
            InjiTop = InjiTop + 3
            g.DrawLine(Apen1, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 2.8
            ' Column 6 is the entry total. Only entries with a positive total print text; the
            ' others stay as empty ruled rows.
            If Val(KabeYoso(i1 + 20, 6)) > 0 Then
                W = "外"
                s = g.MeasureString(W, Fonto, 5000, sf)
                pt.X = PLeft + 22.5 - s.Width / 2.0
                pt.Y = InjiTop - s.Height / 2.0
                g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
                ' Method text starts at 35, inside the method column. It reuses the height of the
                ' last measured string for vertical centring.
                W = KabeYoso(i1 + 20, 0)
                pt.X = PLeft + 35
                pt.Y = InjiTop - s.Height / 2.0
                g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
                If Val(KabeYoso(i1 + 20, 3)) > 0 Then
                    ' Right alignment comes from padding to ten characters and measuring the
                    ' padded string. For example, "12.34" gets five spaces and its right edge
                    ' lands at 153.
                    W = Format(KabeYoso(i1 + 20, 3), "0.00")
                    W = Space(10 - Len(W)) & W
                    s = g.MeasureString(W, Fonto, 5000, sf)
                    pt.X = PLeft + 153 - s.Width
                    pt.Y = InjiTop - s.Height / 2.0
                    g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
                End If
                If TaiShindan = 2 Then
                    If Val(KabeYoso(i1 + 20, 8)) > 0 Then
                        ' The outer stiffness prints as stored, right-aligned at 173.
                        W = KabeYoso(i1 + 20, 8)
                        W = Space(10 - Len(W)) & W
                        s = g.MeasureString(W, Fonto, 5000, sf)
                        pt.X = PLeft + 173 - s.Width
                        pt.Y = InjiTop - s.Height / 2.0
                        g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
                    End If
                End If
            End If
            InjiTop = InjiTop + 2.8
            ' Inner rules start at 15, leaving the number cell undivided across the entry's four
            ' sub-rows.
            g.DrawLine(Apen1, PLeft + 15, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 2.8
            If Val(KabeYoso(i1 + 20, 6)) > 0 Then
                ' i1 from 0 to 9 maps to the full-width letters Ａ to Ｊ.
                If i1 = 0 Then W = "Ａ"
                If i1 = 1 Then W = "Ｂ"
                If i1 = 2 Then W = "Ｃ"
                If i1 = 3 Then W = "Ｄ"
                If i1 = 4 Then W = "Ｅ"
                If i1 = 5 Then W = "Ｆ"
                If i1 = 6 Then W = "Ｇ"
                If i1 = 7 Then W = "Ｈ"
                If i1 = 8 Then W = "Ｉ"
                If i1 = 9 Then W = "Ｊ"
                s = g.MeasureString(W, Fonto, 5000, sf)
                pt.X = PLeft + 7.5 - s.Width / 2.0
                pt.Y = InjiTop - s.Height / 2.0
                g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
                W = "中"
                s = g.MeasureString(W, Fonto, 5000, sf)
                pt.X = PLeft + 22.5 - s.Width / 2.0
                pt.Y = InjiTop - s.Height / 2.0
                g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
                W = KabeYoso(i1 + 20, 1)
                pt.X = PLeft + 35
                pt.Y = InjiTop - s.Height / 2.0
                g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
                ' TaiShindan 1 shows only the stored middle strength. Any other value shows
                ' strength and stiffness, reduced when a joint code is present.
                If TaiShindan = 1 Then
                    If Val(KabeYoso(i1 + 20, 4)) > 0 Then
                        W = Format(KabeYoso(i1 + 20, 4), "0.00")
                        W = Space(10 - Len(W)) & W
                        s = g.MeasureString(W, Fonto, 5000, sf)
                        pt.X = PLeft + 153 - s.Width
                        pt.Y = InjiTop - s.Height / 2.0
                        g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
                    End If
                Else
                    ' Column 12 codes 1, 2 and 3 each choose a joint label and turn on the
                    ' two-line reduced display. Any other code prints the values unchanged.
                    If KabeYoso(i1 + 20, 12) = 1 Or KabeYoso(i1 + 20, 12) = 2 Or KabeYoso(i1 + 20, 12) = 3 Then
                        ' 7 pt text lets two lines, at 1.3 above and below the sub-row centre, fit
                        ' in the 5.6 height.
                        FontSc = 7
                        Fonto.Dispose()
                        Fonto = New Font(InsatuFont, FontSc, FontStyle.Regular)
                        If KabeYoso(i1 + 20, 12) = 1 Then W = "2.0倍用金物以上"
                        If KabeYoso(i1 + 20, 12) = 2 Then W = "1.5倍用金物"
                        If KabeYoso(i1 + 20, 12) = 3 Then W = "釘打ち(2-N75程度)以下"
                        s = g.MeasureString(W, Fonto, 5000, sf)
                        pt.X = PLeft + 138 - s.Width
                        pt.Y = InjiTop - 1.3 - s.Height / 2.0
                        g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
                        ' The reduction coefficient from column 7 is shown with one decimal,
                        ' right-aligned at 138 before the strength column.
                        W = "接合仕様低減係数：" & Format(KabeYoso(i1 + 20, 7), "0.0")
                        s = g.MeasureString(W, Fonto, 5000, sf)
                        pt.X = PLeft + 138 - s.Width
                        pt.Y = InjiTop + 1.3 - s.Height / 2.0
                        g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
                        If Val(KabeYoso(i1 + 20, 4)) > 0 Then
                            ' The parentheses mark the unreduced base strength. Measuring before
                            ' ")" is appended keeps the digits aligned at 153, with the
                            ' parenthesis overhanging.
                            W = "(" & Format(KabeYoso(i1 + 20, 4), "0.00")
                            W = Space(10 - Len(W)) & W
                            s = g.MeasureString(W, Fonto, 5000, sf)
                            W = W & ")"
                            pt.X = PLeft + 153 - s.Width
                            pt.Y = InjiTop - 1.3 - s.Height / 2.0
                            g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
                            ' Earthen walls with bracing keep a thickness-band base (2.4, 2.8, 3.5
                            ' or 3.9) unreduced and scale only the excess. Example in the
                            ' 90-and-over band: 4.5 with 0.8 gives 0.6 × 0.8 + 3.9 = 4.38.
                            If InStr(KabeYoso(i1 + 20, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                                W = Format(Fix((((Val(KabeYoso(i1 + 20, 4)) - 2.4) * Val(KabeYoso(i1 + 20, 7))) + 2.4) * 100 + 0.01) / 100, "0.00")
                            ElseIf InStr(KabeYoso(i1 + 20, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                                W = Format(Fix((((Val(KabeYoso(i1 + 20, 4)) - 2.8) * Val(KabeYoso(i1 + 20, 7))) + 2.8) * 100 + 0.01) / 100, "0.00")
                            ElseIf InStr(KabeYoso(i1 + 20, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                                W = Format(Fix((((Val(KabeYoso(i1 + 20, 4)) - 3.5) * Val(KabeYoso(i1 + 20, 7))) + 3.5) * 100 + 0.01) / 100, "0.00")
                            ElseIf InStr(KabeYoso(i1 + 20, 1), "土塗壁90≦t 筋かい") > 0 Then
                                W = Format(Fix((((Val(KabeYoso(i1 + 20, 4)) - 3.9) * Val(KabeYoso(i1 + 20, 7))) + 3.9) * 100 + 0.01) / 100, "0.00")
                            Else
                                ' All other walls scale the whole value, truncated to two
                                ' decimals. Example: 1.96 × 0.7 = 1.372, and 137.21 truncates to
                                ' 137, printed "1.37". The added 0.01 keeps values like 1.9999…
                                ' from dropping a hundredth.
                                W = Format(Fix(Val(KabeYoso(i1 + 20, 4)) * Val(KabeYoso(i1 + 20, 7)) * 100 + 0.01) / 100, "0.00")
                            End If
                            W = Space(10 - Len(W)) & W
                            s = g.MeasureString(W, Fonto, 5000, sf)
                            pt.X = PLeft + 153 - s.Width
                            pt.Y = InjiTop + 1.3 - s.Height / 2.0
                            g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
                        End If
                        ' Base stiffness goes in parentheses on the upper line and the reduced
                        ' whole-number value below, both right-aligned at 173.
                        If Val(KabeYoso(i1 + 20, 9)) > 0 Then
                            W = "(" & KabeYoso(i1 + 20, 9)
                            W = Space(10 - Len(W)) & W
                            s = g.MeasureString(W, Fonto, 5000, sf)
                            W = W & ")"
                            pt.X = PLeft + 173 - s.Width
                            pt.Y = InjiTop - 1.3 - s.Height / 2.0
                            g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)

                            ' Stiffness uses band constants 480, 560, 680 and 750. Example in the
                            ' 70–90 band: 900 with 0.5 gives 220 × 0.5 + 680.01 = 790.01, printed
                            ' as 790.
                            If InStr(KabeYoso(i1 + 20, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                                W = Fix((Val(KabeYoso(i1 + 20, 9)) - 480) * Val(KabeYoso(i1 + 20, 7)) + 480.01)
                            ElseIf InStr(KabeYoso(i1 + 20, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                                W = Fix((Val(KabeYoso(i1 + 20, 9)) - 560) * Val(KabeYoso(i1 + 20, 7)) + 560.01)
                            ElseIf InStr(KabeYoso(i1 + 20, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                                W = Fix((Val(KabeYoso(i1 + 20, 9)) - 680) * Val(KabeYoso(i1 + 20, 7)) + 680.01)
                            ElseIf InStr(KabeYoso(i1 + 20, 1), "土塗壁90≦t 筋かい") > 0 Then
                                W = Fix((Val(KabeYoso(i1 + 20, 9)) - 750) * Val(KabeYoso(i1 + 20, 7)) + 750.01)
                            Else
                                ' Other walls: 600 with 0.8 gives 480.01, printed as 480.
                                W = Fix(Val(KabeYoso(i1 + 20, 9)) * Val(KabeYoso(i1 + 20, 7)) + 0.01)
                            End If
                            W = Space(10 - Len(W)) & W
                            s = g.MeasureString(W, Fonto, 5000, sf)
                            pt.X = PLeft + 173 - s.Width
                            pt.Y = InjiTop + 1.3 - s.Height / 2.0
                            g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
                        End If
                        ' Back to 9 pt so later rows print at normal size.
                        FontSc = 9
                        Fonto.Dispose()
                        Fonto = New Font(InsatuFont, FontSc, FontStyle.Regular)
                    Else
                        ' No joint code: strength and stiffness print unreduced in the normal 9 pt
                        ' font.
                        FontSc = 9
                        Fonto.Dispose()
                        Fonto = New Font(InsatuFont, FontSc, FontStyle.Regular)
                        If Val(KabeYoso(i1 + 20, 4)) > 0 Then
                            W = Format(KabeYoso(i1 + 20, 4), "0.00")
                            W = Space(10 - Len(W)) & W
                            s = g.MeasureString(W, Fonto, 5000, sf)
                            pt.X = PLeft + 153 - s.Width
                            pt.Y = InjiTop - s.Height / 2.0
                            g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
                        End If
                        If Val(KabeYoso(i1 + 20, 9)) > 0 Then
                            W = KabeYoso(i1 + 20, 9)
                            W = Space(10 - Len(W)) & W
                            s = g.MeasureString(W, Fonto, 5000, sf)
                            pt.X = PLeft + 173 - s.Width
                            pt.Y = InjiTop - s.Height / 2.0
                            g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
                        End If
                    End If
                End If
            End If
            InjiTop = InjiTop + 2.8
            g.DrawLine(Apen1, PLeft + 15, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 2.8
            If Val(KabeYoso(i1 + 20, 6)) > 0 Then
                ' The inner row uses column 2 for the method, column 5 for strength and column 10
                ' for stiffness, laid out like the outer row.
                W = "内"
                s = g.MeasureString(W, Fonto, 5000, sf)
                pt.X = PLeft + 22.5 - s.Width / 2.0
                pt.Y = InjiTop - s.Height / 2.0
                g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
                W = KabeYoso(i1 + 20, 2)
                pt.X = PLeft + 35
                pt.Y = InjiTop - s.Height / 2.0
                g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
                If Val(KabeYoso(i1 + 20, 5)) > 0 Then
                    W = Format(KabeYoso(i1 + 20, 5), "0.00")
                    W = Space(10 - Len(W)) & W
                    s = g.MeasureString(W, Fonto, 5000, sf)
                    pt.X = PLeft + 153 - s.Width
                    pt.Y = InjiTop - s.Height / 2.0
                    g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
                End If
                If TaiShindan = 2 Then
                    If Val(KabeYoso(i1 + 20, 10)) > 0 Then
                        W = KabeYoso(i1 + 20, 10)
                        W = Space(10 - Len(W)) & W
                        s = g.MeasureString(W, Fonto, 5000, sf)
                        pt.X = PLeft + 173 - s.Width
                        pt.Y = InjiTop - s.Height / 2.0
                        g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
                    End If
                End If
            End If
            ' Two half-steps reach the total sub-row centre. Its upper rule is drawn at the end of
            ' the iteration.
            InjiTop = InjiTop + 2.8
            InjiTop = InjiTop + 2.8
            If Val(KabeYoso(i1 + 20, 6)) > 0 Then
                W = "合計"
                s = g.MeasureString(W, Fonto, 5000, sf)
                ' With KanaKeisanCHK 0, "合計" sits in the position column. Otherwise it moves
                ' beside the value columns at 132.5, a divider at 125 separates it, and the wall
                ' multiplier from column 16 fills the method area.
                If KanaKeisanCHK = 0 Then
                    pt.X = PLeft + 22.5 - s.Width / 2.0
                    pt.Y = InjiTop - s.Height / 2.0
                    g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
                Else
                    pt.X = PLeft + 132.5 - s.Width / 2.0
                    pt.Y = InjiTop - s.Height / 2.0
                    g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)

                    Rect(1) = PLeft + 125
                    Rect(2) = InjiTop - 2.8
                    Rect(3) = PLeft + 125
                    Rect(4) = InjiTop + 2.8
                    g.DrawLine(Apen1, Rect(1), Rect(2), Rect(3), Rect(4))
                    If KabeYoso(i1 + 20, 16) > 0 Then
                        W = "壁倍率= " & Format(KabeYoso(i1 + 20, 16), "0.00")
                        ' Column 17 codes 1, 3, 4, 6, 7 and 9 each add a brace description. Code 0
                        ' and any other value add nothing.
                        If KabeYoso(i1 + 20, 17) = 0 Then
                        ElseIf KabeYoso(i1 + 20, 17) = 1 Then
                            ' ChrW(12288) is the full-width space U+3000, the same separator the
                            ' rows 10–19 table uses.
                            W = W & ChrW(12288) & "30*90 片筋かい"
                        ElseIf KabeYoso(i1 + 20, 17) = 3 Then
                            W = W & ChrW(12288) & "30*90 タスキ掛"
                        ElseIf KabeYoso(i1 + 20, 17) = 4 Then
                            W = W & ChrW(12288) & "45*90 片筋かい"
                        ElseIf KabeYoso(i1 + 20, 17) = 6 Then
                            W = W & ChrW(12288) & "45*90 タスキ掛"
                        ElseIf KabeYoso(i1 + 20, 17) = 7 Then
                            W = W & ChrW(12288) & "90*90 片筋かい"
                        ElseIf KabeYoso(i1 + 20, 17) = 9 Then
                            W = W & ChrW(12288) & "90*90 タスキ掛"
                        End If
                        pt.X = PLeft + 35
                        pt.Y = InjiTop - s.Height / 2.0
                        g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
                    End If

                End If

                ' Grey fill covers the whole total sub-row in the strength column. Text is drawn
                ' afterwards so it stays readable.
                Abrush2.Color = System.Drawing.ColorTranslator.FromOle(RGB(208, 208, 208))
                Rect(1) = PLeft + 140
                Rect(2) = InjiTop - 2.8
                Rect(3) = 20
                Rect(4) = 5.6
                g.FillRectangle(Abrush2, Rect(1), Rect(2), Rect(3), Rect(4))
                If Val(KabeYoso(i1 + 20, 6)) > 0 Then
                    W = Format(KabeYoso(i1 + 20, 6), "0.00")
                    W = Space(10 - Len(W)) & W
                    s = g.MeasureString(W, Fonto, 5000, sf)
                    pt.X = PLeft + 153 - s.Width
                    pt.Y = InjiTop - s.Height / 2.0
                    g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
                End If
                If TaiShindan = 2 Then
                    Abrush2.Color = System.Drawing.ColorTranslator.FromOle(RGB(208, 208, 208))
                    Rect(1) = PLeft + 160
                    Rect(2) = InjiTop - 2.8
                    Rect(3) = 20
                    Rect(4) = 5.6
                    ' The stiffness total cell is shaded only when the stiffness column exists.
                    g.FillRectangle(Abrush2, Rect(1), Rect(2), Rect(3), Rect(4))
                    If Val(KabeYoso(i1 + 20, 11)) > 0 Then
                        W = KabeYoso(i1 + 20, 11)
                        W = Space(10 - Len(W)) & W
                        s = g.MeasureString(W, Fonto, 5000, sf)
                        pt.X = PLeft + 173 - s.Width
                        pt.Y = InjiTop - s.Height / 2.0
                        g.DrawString(W, Fonto, Brushes.Black, pt.X, pt.Y)
                    End If
                End If
            End If
            ' The rule above the total sub-row is drawn after the shading so the fill does not
            ' hide it.
            Rect(1) = PLeft + 15
            Rect(2) = InjiTop - 2.8
            Rect(3) = PLeft + 180
            Rect(4) = InjiTop - 2.8
            g.DrawLine(Apen1, Rect(1), Rect(2), Rect(3), Rect(4))

        Next i1
        ' The bottom border closes the last total sub-row, and InjiTop is left there for the
        ' caller's next output.
        Apen1.Width = 0.3
        InjiTop = InjiTop + 2.8
        g.DrawLine(Apen1, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' Outer verticals use the thicker pen. Column borders at 15, 30, 140 and 160 follow in the
        ' thin pen from InjiWW1 to the bottom.
        g.DrawLine(Apen1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(Apen1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        Apen1.Width = 0.1
        g.DrawLine(Apen1, PLeft + 15, InjiWW1, PLeft + 15, InjiTop)
        g.DrawLine(Apen1, PLeft + 30, InjiWW1, PLeft + 30, InjiTop)
        g.DrawLine(Apen1, PLeft + 140, InjiWW1, PLeft + 140, InjiTop)
        g.DrawLine(Apen1, PLeft + 160, InjiWW1, PLeft + 160, InjiTop)
        ' Drawing objects are released here on success and in ErrPrint on failure.
        Fonto.Dispose()
        Apen1.Dispose()
        Abrush2.Dispose()




        Exit Sub
' On any error, a 72 pt bold silver "Print Error" is printed centred at x = 105 and y = PTop +
' 140. The drawing objects are then released and the method returns normally.
ErrPrint:
        FontSc = 72
        Fonto.Dispose()
        Fonto = New Font("ＭＳ ゴシック", FontSc, FontStyle.Bold)
        W = "Print Error"
        s = g.MeasureString(W, Fonto, 5000, sf)
        pt.X = 105 - s.Width / 2.0
        pt.Y = PTop + 140 - s.Height / 2.0
        g.DrawString(W, Fonto, Brushes.Silver, pt.X, pt.Y)
        Fonto.Dispose()
        Apen1.Dispose()
        Abrush2.Dispose()
    End Sub
End Class
