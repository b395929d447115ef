Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws up to two damper tables onto g, starting at the shared InjiTop cursor and PLeft
    ''' margin. It first runs a usage check that can close the form. Each table section runs only
    ''' when both of its flags are True. Every row advances InjiTop, so whatever is drawn after this
    ''' call continues below the last table. Column x offsets from PLeft are shared by the header,
    ''' the rows and the closing rules: 0–15 legend, 15–60, 60–100 X, 100–140 Y, 140–160 strength,
    ''' 160–180 stiffness.
    ''' </summary>
    Private Sub 壁仕様一覧５(ByVal g As System.Drawing.Graphics)

        Dim Pen As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Brush As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))) '黒を指定
        Dim FontHeight As Single = 9 'フォントの高さを表すfloat値
        Dim MyFont As New System.Drawing.Font(InsatuFont, FontHeight, System.Drawing.FontStyle.Regular)
        Dim InjiLeft As Single '印字左位置
        Dim InjiY As Single '印字上位置
        Dim StrFormat As New System.Drawing.StringFormat()
        Dim StrObj As System.Drawing.SizeF
        ' Only indices 1 to 4 are used, holding x1, y1, x2, y2 for a single DrawLine call.
        Dim Point(4) As Single
        Dim LineStr As String
        Dim s As String = ""
        Dim i As Integer

        ' Any runtime error anywhere below jumps to InsEr0. That includes a bad file line, bad
        ' Base64, a missing registry value that converts badly, or a malformed list entry. InsEr0
        ' then stamps an error mark instead of finishing the tables.
        On Error GoTo InsEr0

        If PTypeChk <> 1 Then

            ' If either helper executable sits next to the application, the check uses the work
            ' file and a running process. Otherwise it falls back to the registry-based path in
            ' the Else branch.
            If (VB.Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "") _
                Or (VB.Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "") Then

                If VB.Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then

                    ' The work file is read as three lines in order: a mode text, the USBID value,
                    ' and a date. The file must have at least three lines, or LineInput fails and
                    ' control goes to InsEr0.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    LineStr = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Dim b As Date
                    ' Under Option Strict Off the third line is converted implicitly to Date. Text
                    ' that is not a date raises an error and ends in InsEr0.
                    b = LineInput(fileNO)
                    FileClose(fileNO)

                    If LineStr = "一般耐震診断" Then

                        Dim Hit As Boolean = False

                        ' Scans all running processes for the matching helper name. The first
                        ' match decides the result, and the loop stops there.
                        For Each p As Process In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk1" Then

                                ' DateDiff with "d" counts calendar-day boundaries, not 24-hour
                                ' spans. Datechk at 09:00 and b at 22:00 on the same day give 0
                                ' and pass. b early on the following day gives 1 and fails, even
                                ' if only an hour apart.
                                If Math.Abs(DateDiff("d", Datechk, b)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                Hit = True
                                Exit For

                            End If
                        Next

                        ' The helper process was not found, so the check fails.
                        If Not Hit Then PTypeChk = 1

                    ElseIf LineStr = "精密耐震診断" Then

                        Dim Hit As Boolean = False

                        For Each p As Process In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk2" Then

                                ' Same same-day rule as the first mode, but this branch sets its
                                ' own distinct pass value.
                                If Math.Abs(DateDiff("d", Datechk, b)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                Hit = True
                                Exit For

                            End If
                        Next

                        ' No matching process was running, so the check fails.
                        If Not Hit Then PTypeChk = 1

                    Else

                        PTypeChk = 1

                    End If

                Else

                    ' The helper executable exists but the work file is missing, so the check
                    ' fails.
                    PTypeChk = 1

                End If

            Else

                'Passwardが入ってる時
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then Me.Close()
                ' The stored setting is Base64 text of UTF-8 bytes. Invalid Base64 throws and goes
                ' to InsEr0.
                Dim bytes As Byte() = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes)

                ' The second setting is optional. An empty value is kept as is and is not decoded.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else

                    bytes = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytes)
                End If

                Dim Kt As String

                ' Time_PASSWORD(0) is built from four settings read in order. Each contributes
                ' Mid(Kt, TegWbb, TegWbb) only when it is exactly four characters long, so TegWbb
                ' is both the start position and the length. With Kt = "ABCD" and TegWbb = 2, the
                ' piece is "BC". A setting of any other length adds nothing.
                Time_PASSWORD(0) = ""
                Kt = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(Kt) = 4 Then
                    Time_PASSWORD(0) = Mid(Kt, TegWbb, TegWbb)
                End If
                Kt = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(Kt) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Kt, TegWbb, TegWbb)
                End If
                Kt = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(Kt) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Kt, TegWbb, TegWbb)
                End If
                Kt = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(Kt) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Kt, TegWbb, TegWbb)
                End If
                Time_PASSWORD(3) = ""

                ' The subkey is opened read-only under the current user. If it does not exist,
                ' OpenSubKey returns Nothing and Time_PASSWORD(3) stays empty.
                Dim myRegistryKey As RegistryKey = Registry.CurrentUser
                myRegistryKey = myRegistryKey.OpenSubKey(abkTaPw)
                If myRegistryKey Is Nothing Then

                Else

                    ' A missing value comes back as Nothing. Len(Nothing) is 0, so it is skipped
                    ' like any value whose length is not four.
                    Kt = myRegistryKey.GetValue("ProNo01")
                    If Len(Kt) = 4 Then
                        Time_PASSWORD(3) = Mid(Kt, TegWbb, TegWbb)
                    End If
                    Kt = myRegistryKey.GetValue("ProNo02")
                    If Len(Kt) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Kt, TegWbb, TegWbb)
                    End If
                    Kt = myRegistryKey.GetValue("ProNo03")
                    If Len(Kt) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Kt, TegWbb, TegWbb)
                    End If
                    Kt = myRegistryKey.GetValue("ProNo04")
                    If Len(Kt) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Kt, TegWbb, TegWbb)
                    End If
                End If

                PTypeChk = 1

                If PASSWORD1 <> "" Then
                    PasswordCHK10()
                End If

            End If

            ' A failed check closes the form before any table is drawn.
            If PTypeChk = 1 Then Me.Close()

        End If

        '制震

        If DanperUMUchk = True Then

            ' First table, the joint-type damper. It has a title row, a two-line header, then two
            ' groups (one unit and two units top and bottom). Each group has three floor lines for
            ' floors 3, 2 and 1.
            If Danper1PrChk = True Then

                FontHeight = 9 'フォントの高さを表すfloat値
                MyFont.Dispose()
                MyFont = New System.Drawing.Font(InsatuFont, FontHeight, System.Drawing.FontStyle.Regular)

                ' Measures a single full-width character to get the row text height. Later label
                ' rows reuse StrObj.Height from the most recent measurement for vertical centring;
                ' with one font every measurement gives the same height.
                W = "＊"
                StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)

                Pen.Width = 0.3
                ' Leaves a gap of 8 above the table. InjiWW1 records the top of the outer frame
                ' for the side borders drawn at the end.
                InjiTop = InjiTop + 8

                InjiWW1 = InjiTop

                g.DrawLine(Pen, PLeft, InjiTop, PLeft + 180, InjiTop)
                InjiTop = InjiTop + 4

                W = "制震金具（仕口タイプ）"
                InjiLeft = PLeft + 15
                ' Text is vertically centred on InjiTop by subtracting half the measured height.
                InjiY = InjiTop - StrObj.Height / 2
                g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                W = DanperName
                InjiLeft = PLeft + 90
                InjiY = InjiTop - StrObj.Height / 2
                g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                Pen.Width = 0.1

                InjiTop = InjiTop + 4
                ' InjiWW2 marks the bottom of the title row. The inner column rules start here, so
                ' the title row spans the full width.
                InjiWW2 = InjiTop

                g.DrawLine(Pen, PLeft, InjiTop, PLeft + 180, InjiTop)
                InjiTop = InjiTop + 4

                W = "凡例"
                StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                ' Header labels are centred on their column: legend at 7.5, count at 37.5, X at
                ' 80, Y at 120, strength at 150, stiffness at 170.
                InjiLeft = PLeft + 7.5 - StrObj.Width / 2
                InjiY = InjiTop - StrObj.Height / 2
                g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                W = "取付個数/記号"
                StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                InjiLeft = PLeft + 37.5 - StrObj.Width / 2
                InjiY = InjiTop - StrObj.Height / 2
                g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                W = "Ｘ方向設置箇所"
                StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                InjiLeft = PLeft + 80 - StrObj.Width / 2
                InjiY = InjiTop - StrObj.Height / 2
                g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                W = "Ｙ方向設置箇所"
                StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                InjiLeft = PLeft + 120 - StrObj.Width / 2
                InjiY = InjiTop - StrObj.Height / 2
                g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                W = "基準耐力"
                StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                InjiLeft = PLeft + 150 - StrObj.Width / 2
                InjiY = InjiTop - 1.5 - StrObj.Height / 2
                g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                ' The stiffness column is filled only when TaiShindan is 2. Its column rule at 160
                ' is still drawn either way.
                If TaiShindan = 2 Then
                    W = "基準剛性"
                    StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                    InjiLeft = PLeft + 170 - StrObj.Width / 2
                    InjiY = InjiTop - 1.5 - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)
                End If


                W = "kN"
                StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                InjiLeft = PLeft + 150 - StrObj.Width / 2
                InjiY = InjiTop + 1.5 - StrObj.Height / 2
                g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                If TaiShindan = 2 Then
                    W = "kN/rad"
                    StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                    InjiLeft = PLeft + 170 - StrObj.Width / 2
                    InjiY = InjiTop + 1.5 - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)
                End If

                InjiTop = InjiTop + 4
                g.DrawLine(Pen, PLeft, InjiTop, PLeft + 180, InjiTop)

                InjiTop = InjiTop + 3

                ' Floor lines print only when the count is positive. A zero or negative count
                ' leaves that line blank but still takes up its height. The second index of DanX
                ' and DanY selects the group: 0 for one unit, 1 for two units.
                If DanX(3, 0) > 0 Then

                    W = "３階："
                    InjiLeft = PLeft + 65
                    InjiY = InjiTop - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                    W = DanX(3, 0)
                    StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                    ' Counts are right-aligned at 90 (X) and 130 (Y) by subtracting the measured
                    ' width. The floor label sits at a fixed 65 or 105.
                    InjiLeft = PLeft + 90 - StrObj.Width
                    InjiY = InjiTop - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                End If

                If DanY(3, 0) > 0 Then

                    W = "３階："
                    InjiLeft = PLeft + 105
                    InjiY = InjiTop - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                    W = DanY(3, 0)
                    StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                    InjiLeft = PLeft + 130 - StrObj.Width
                    InjiY = InjiTop - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                End If

                InjiTop = InjiTop + 3

                ' This thin rule spans only the X and Y columns. It separates floors within a
                ' group while the legend, count and strength cells stay merged across the three
                ' floor lines.
                g.DrawLine(Pen, PLeft + 60, InjiTop, PLeft + 140, InjiTop)

                InjiTop = InjiTop + 3

                Pen.Width = 0.3
                ' Legend mark for one unit: a vertical stroke at x+8 with two diagonals meeting at
                ' x+6, forming an open arrowhead 4 tall.
                g.DrawLine(Pen, PLeft + 8, InjiTop - 2, PLeft + 8, InjiTop + 2)
                g.DrawLine(Pen, PLeft + 6, InjiTop, PLeft + 8, InjiTop - 2)
                g.DrawLine(Pen, PLeft + 6, InjiTop, PLeft + 8, InjiTop + 2)
                Pen.Width = 0.1

                ' The count label and strength are placed on the middle (floor 2) line, so they
                ' sit vertically centred in the three-line group.
                W = "上下１個"
                StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                InjiLeft = PLeft + 37.5 - StrObj.Width / 2
                InjiY = InjiTop - StrObj.Height / 2
                g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                If DanX(2, 0) > 0 Then

                    W = "２階："
                    InjiLeft = PLeft + 65
                    InjiY = InjiTop - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                    W = DanX(2, 0)
                    StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                    InjiLeft = PLeft + 90 - StrObj.Width
                    InjiY = InjiTop - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                End If

                If DanY(2, 0) > 0 Then

                    W = "２階："
                    InjiLeft = PLeft + 105
                    InjiY = InjiTop - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                    W = DanY(2, 0)
                    StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                    InjiLeft = PLeft + 130 - StrObj.Width
                    InjiY = InjiTop - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                End If

                ' Strength is formatted to two decimals, then left-padded with spaces to 10
                ' characters and right-aligned at 153. For example, 3.5 becomes "3.50" with six
                ' spaces in front. A text longer than 10 makes Space get a negative count and
                ' raises an error into InsEr0.
                W = Format(DanperBairitu, "0.00")

                W = Space(10 - Len(W)) & W

                StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                InjiLeft = PLeft + 153 - StrObj.Width
                InjiY = InjiTop - StrObj.Height / 2

                g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                If TaiShindan = 2 Then

                    ' Stiffness is taken without number formatting, so it prints with the default
                    ' string conversion of DanperBairitu1.
                    W = DanperBairitu1

                    W = Space(10 - Len(W)) & W

                    StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                    InjiLeft = PLeft + 173 - StrObj.Width
                    InjiY = InjiTop - StrObj.Height / 2

                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                End If

                InjiTop = InjiTop + 3

                g.DrawLine(Pen, PLeft + 60, InjiTop, PLeft + 140, InjiTop)

                InjiTop = InjiTop + 3

                If DanX(1, 0) > 0 Then

                    W = "１階："
                    InjiLeft = PLeft + 65
                    InjiY = InjiTop - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                    W = DanX(1, 0)
                    StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                    InjiLeft = PLeft + 90 - StrObj.Width
                    InjiY = InjiTop - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                End If

                If DanY(1, 0) > 0 Then

                    W = "１階："
                    InjiLeft = PLeft + 105
                    InjiY = InjiTop - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                    W = DanY(1, 0)
                    StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                    InjiLeft = PLeft + 130 - StrObj.Width
                    InjiY = InjiTop - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                End If

                ' A full-width rule closes the one-unit group before the two-unit group starts.
                InjiTop = InjiTop + 3
                g.DrawLine(Pen, PLeft, InjiTop, PLeft + 180, InjiTop)

                InjiTop = InjiTop + 3

                If DanX(3, 1) > 0 Then

                    W = "３階："
                    InjiLeft = PLeft + 65
                    InjiY = InjiTop - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                    W = DanX(3, 1)
                    StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                    InjiLeft = PLeft + 90 - StrObj.Width
                    InjiY = InjiTop - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                End If

                If DanY(3, 1) > 0 Then

                    W = "３階："
                    InjiLeft = PLeft + 105
                    InjiY = InjiTop - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                    W = DanY(3, 1)
                    StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                    InjiLeft = PLeft + 130 - StrObj.Width
                    InjiY = InjiTop - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                End If

                InjiTop = InjiTop + 3

                g.DrawLine(Pen, PLeft + 60, InjiTop, PLeft + 140, InjiTop)

                InjiTop = InjiTop + 3

                Pen.Width = 0.3
                g.DrawLine(Pen, PLeft + 8, InjiTop - 2, PLeft + 8, InjiTop + 2)
                g.DrawLine(Pen, PLeft + 6, InjiTop, PLeft + 8, InjiTop - 2)
                g.DrawLine(Pen, PLeft + 6, InjiTop, PLeft + 8, InjiTop + 2)

                ' Fills the arrowhead with 10 vertical strokes whose height grows toward x+8, so
                ' the two-unit mark is solid. For example, i = 5 draws at x = PLeft+7 from
                ' InjiTop−1 to InjiTop+1.
                For i = 1 To 10
                    Point(1) = PLeft + 6 + 2 * i / 10
                    Point(2) = InjiTop - 2 * i / 10
                    Point(3) = PLeft + 6 + 2 * i / 10
                    Point(4) = InjiTop + 2 * i / 10
                    g.DrawLine(Pen, Point(1), Point(2), Point(3), Point(4))
                Next i

                Pen.Width = 0.1

                W = "上下２個"
                StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                InjiLeft = PLeft + 37.5 - StrObj.Width / 2
                InjiY = InjiTop - StrObj.Height / 2
                g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                If DanX(2, 1) > 0 Then

                    W = "２階："
                    InjiLeft = PLeft + 65
                    InjiY = InjiTop - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                    W = DanX(2, 1)
                    StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                    InjiLeft = PLeft + 90 - StrObj.Width
                    InjiY = InjiTop - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                End If

                If DanY(2, 1) > 0 Then

                    W = "２階："
                    InjiLeft = PLeft + 105
                    InjiY = InjiTop - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                    W = DanY(2, 1)
                    StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                    InjiLeft = PLeft + 130 - StrObj.Width
                    InjiY = InjiTop - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                End If

                ' For the two-unit group, strength and stiffness are the single-unit values
                ' doubled before padding.
                W = Format(DanperBairitu * 2, "0.00")
                W = Space(10 - Len(W)) & W

                StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                InjiLeft = PLeft + 153 - StrObj.Width
                InjiY = InjiTop - StrObj.Height / 2

                g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                If TaiShindan = 2 Then

                    W = DanperBairitu1 * 2

                    W = Space(10 - Len(W)) & W

                    StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                    InjiLeft = PLeft + 173 - StrObj.Width
                    InjiY = InjiTop - StrObj.Height / 2


                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                End If

                InjiTop = InjiTop + 3

                g.DrawLine(Pen, PLeft + 60, InjiTop, PLeft + 140, InjiTop)

                InjiTop = InjiTop + 3

                If DanX(1, 1) > 0 Then

                    W = "１階："
                    InjiLeft = PLeft + 65
                    InjiY = InjiTop - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                    W = DanX(1, 1)
                    StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                    InjiLeft = PLeft + 90 - StrObj.Width
                    InjiY = InjiTop - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                End If

                If DanY(1, 1) > 0 Then

                    W = "１階："
                    InjiLeft = PLeft + 105
                    InjiY = InjiTop - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                    W = DanY(1, 1)
                    StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                    InjiLeft = PLeft + 130 - StrObj.Width
                    InjiY = InjiTop - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                End If

                Pen.Width = 0.3

                InjiTop = InjiTop + 3
                ' Thick bottom border. The thick side borders run from InjiWW1 so they also frame
                ' the title row.
                g.DrawLine(Pen, PLeft, InjiTop, PLeft + 180, InjiTop)

                g.DrawLine(Pen, PLeft, InjiWW1, PLeft, InjiTop)
                g.DrawLine(Pen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

                Pen.Width = 0.1

                ' Thin column rules start at InjiWW2 and stop at the bottom border. This keeps the
                ' title row undivided.
                g.DrawLine(Pen, PLeft + 15, InjiWW2, PLeft + 15, InjiTop)
                g.DrawLine(Pen, PLeft + 60, InjiWW2, PLeft + 60, InjiTop)
                g.DrawLine(Pen, PLeft + 100, InjiWW2, PLeft + 100, InjiTop)
                g.DrawLine(Pen, PLeft + 140, InjiWW2, PLeft + 140, InjiTop)
                g.DrawLine(Pen, PLeft + 160, InjiWW2, PLeft + 160, InjiTop)


            End If

        End If

        '制震壁２

        If Danper2UMUchk = True Then

            ' Second table, the wall-mounted damper. It lists products from ListBox3, where each
            ' entry is text of the form name;strength;stiffness. The table is padded to a fixed
            ' height of 10 product rows.
            If Danper2PrChk = True Then

                FontHeight = 9 'フォントの高さを表すfloat値
                MyFont.Dispose()
                MyFont = New System.Drawing.Font(InsatuFont, FontHeight, System.Drawing.FontStyle.Regular)

                Pen.Width = 0.3

                ' This table starts 5 below the previous content, a smaller gap than the 8 used by
                ' the first table.
                InjiTop = InjiTop + 5

                InjiWW1 = InjiTop

                g.DrawLine(Pen, PLeft, InjiTop, PLeft + 180, InjiTop)

                InjiTop = InjiTop + 4

                W = "制震金具（壁取付タイプ）"
                StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)

                InjiLeft = PLeft + 15

                InjiY = InjiTop - StrObj.Height / 2

                g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                Pen.Width = 0.1

                InjiTop = InjiTop + 4

                InjiWW2 = InjiTop

                g.DrawLine(Pen, PLeft, InjiTop, PLeft + 180, InjiTop)

                InjiTop = InjiTop + 4

                W = "凡例"
                StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                InjiLeft = PLeft + 7.5 - StrObj.Width / 2
                InjiY = InjiTop - StrObj.Height / 2
                g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                W = "製　品　名"
                StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                ' The product name column has no rule of its own. The header is centred at 77.5,
                ' across the span from 15 to 140.
                InjiLeft = PLeft + 77.5 - StrObj.Width / 2
                InjiY = InjiTop - StrObj.Height / 2
                g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                W = "基準耐力"
                StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                InjiLeft = PLeft + 150 - StrObj.Width / 2
                InjiY = InjiTop - 1.5 - StrObj.Height / 2
                g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                If TaiShindan = 2 Then

                    W = "基準剛性"
                    StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                    InjiLeft = PLeft + 170 - StrObj.Width / 2
                    InjiY = InjiTop - 1.5 - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                End If

                W = "kN/m"
                StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                InjiLeft = PLeft + 150 - StrObj.Width / 2
                InjiY = InjiTop + 1.5 - StrObj.Height / 2
                g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                If TaiShindan = 2 Then

                    W = "kN/rad/m"
                    StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                    InjiLeft = PLeft + 170 - StrObj.Width / 2
                    InjiY = InjiTop + 1.5 - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                End If

                InjiTop = InjiTop + 4
                g.DrawLine(Pen, PLeft, InjiTop, PLeft + 180, InjiTop)

                InjiTop = InjiTop + 3
                Pen.Width = 0.3

                ' Legend mark is a diamond centred at x+7.5, 6 wide and 3 tall, drawn as four
                ' separate strokes.
                Point(1) = PLeft + 4.5
                Point(2) = InjiTop
                Point(3) = PLeft + 7.5
                Point(4) = InjiTop + 1.5

                g.DrawLine(Pen, Point(1), Point(2), Point(3), Point(4))

                Point(1) = PLeft + 4.5
                Point(2) = InjiTop
                Point(3) = PLeft + 7.5
                Point(4) = InjiTop - 1.5

                g.DrawLine(Pen, Point(1), Point(2), Point(3), Point(4))

                Point(1) = PLeft + 10.5
                Point(2) = InjiTop
                Point(3) = PLeft + 7.5
                Point(4) = InjiTop + 1.5

                g.DrawLine(Pen, Point(1), Point(2), Point(3), Point(4))

                Point(1) = PLeft + 10.5
                Point(2) = InjiTop
                Point(3) = PLeft + 7.5
                Point(4) = InjiTop - 1.5

                g.DrawLine(Pen, Point(1), Point(2), Point(3), Point(4))

                ' ListBox3 must hold at least one item. An empty list raises an error and goes to
                ' InsEr0.
                s = ListBox3.Items(0).ToString()

                If InStr(s, ";") > 0 Then

                    ' The text before the first semicolon is the product name, printed at 25. For
                    ' "A;1.2;300", W is "A" and s becomes "1.2;300".
                    W = VB.Left(s, InStr(s, ";") - 1)
                    InjiLeft = PLeft + 25
                    InjiY = InjiTop - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                    s = Mid(s, InStr(s, ";") + 1)

                    ' Val of the middle field is formatted to two decimals, so "1.2" prints as
                    ' "1.20". If the rest has no second semicolon, InStr returns 0 and VB.Left
                    ' gets −1, which raises an error into InsEr0.
                    W = Format(Val(VB.Left(s, InStr(s, ";") - 1)), "0.00")

                    W = Space(10 - Len(W)) & W
                    StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                    InjiLeft = PLeft + 153 - StrObj.Width
                    InjiY = InjiTop - StrObj.Height / 2
                    g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                    If TaiShindan = 2 Then

                        ' Stiffness is everything after the second semicolon, printed as text
                        ' without number formatting. In the example above it is "300".
                        W = Mid(s, InStr(s, ";") + 1)
                        W = Space(10 - Len(W)) & W
                        StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                        InjiLeft = PLeft + 173 - StrObj.Width
                        InjiY = InjiTop - StrObj.Height / 2

                        g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                    End If

                End If

                ' Each further item gets its own row. Its separator starts at 15, so the legend
                ' cell with the diamond stays merged down the whole list. These rows do not check
                ' for a semicolon, so a malformed entry raises an error.
                If ListBox3.Items.Count <> 1 Then

                    For i = 1 To ListBox3.Items.Count - 1

                        InjiTop = InjiTop + 3
                        g.DrawLine(Pen, PLeft + 15, InjiTop, PLeft + 180, InjiTop)

                        InjiTop = InjiTop + 3

                        s = ListBox3.Items(i).ToString()

                        W = VB.Left(s, InStr(s, ";") - 1)
                        InjiLeft = PLeft + 25
                        InjiY = InjiTop - StrObj.Height / 2
                        g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                        s = Mid(s, InStr(s, ";") + 1)

                        W = Format(Val(VB.Left(s, InStr(s, ";") - 1)), "0.00")
                        W = Space(10 - Len(W)) & W
                        StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                        InjiLeft = PLeft + 153 - StrObj.Width
                        InjiY = InjiTop - StrObj.Height / 2
                        g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                        If TaiShindan = 2 Then

                            W = Mid(s, InStr(s, ";") + 1)
                            W = Space(10 - Len(W)) & W
                            StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
                            InjiLeft = PLeft + 173 - StrObj.Width
                            InjiY = InjiTop - StrObj.Height / 2
                            g.DrawString(W, MyFont, System.Drawing.Brushes.Black, InjiLeft, InjiY)

                        End If
                    Next i

                End If

                ' Adds empty ruled rows until 10 rows in total are drawn, so the box has the same
                ' height for 1 to 10 items. With 3 items, 7 empty rows follow. With 10 or more
                ' items, nothing is added.
                If ListBox3.Items.Count < 10 Then
                    For i = 1 To 10 - ListBox3.Items.Count

                        InjiTop = InjiTop + 3
                        g.DrawLine(Pen, PLeft + 15, InjiTop, PLeft + 180, InjiTop)

                        InjiTop = InjiTop + 3

                    Next

                End If


                Pen.Width = 0.3

                ' Bottom margin is 3.5, half a unit more than the usual 3, before the closing
                ' border.
                InjiTop = InjiTop + 3.5

                g.DrawLine(Pen, PLeft, InjiTop, PLeft + 180, InjiTop)

                g.DrawLine(Pen, PLeft, InjiWW1, PLeft, InjiTop)
                g.DrawLine(Pen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

                Pen.Width = 0.1

                ' Only three inner column rules are drawn (legend, strength, stiffness). The name
                ' column spans from 15 to 140.
                g.DrawLine(Pen, PLeft + 15, InjiWW2, PLeft + 15, InjiTop)
                g.DrawLine(Pen, PLeft + 140, InjiWW2, PLeft + 140, InjiTop)
                g.DrawLine(Pen, PLeft + 160, InjiWW2, PLeft + 160, InjiTop)

            End If

        End If

        ' Normal exit frees the drawing objects. Exit Sub keeps control from falling into the
        ' error block below.
        Pen.Dispose()
        Brush.Dispose()
        MyFont.Dispose()
        StrFormat.Dispose()
        Exit Sub

InsEr0:

        ' Error path: draws a large bold grey "Print Error" centred at x = 105 and 140 below PTop,
        ' over whatever was already drawn. It then frees the same objects.
        FontHeight = 72 'フォントの高さを表すfloat値
        MyFont.Dispose()
        MyFont = New System.Drawing.Font("ＭＳ ゴシック", FontHeight, System.Drawing.FontStyle.Bold)

        W = "Print Error"

        StrObj = g.MeasureString(W, MyFont, 5000, StrFormat)
        InjiLeft = 105 - StrObj.Width / 2
        InjiY = PTop + 70 * 2 - StrObj.Height / 2
        g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, InjiLeft, InjiY)
        Pen.Dispose()
        Brush.Dispose()
        MyFont.Dispose()
        StrFormat.Dispose()

    End Sub

End Class
