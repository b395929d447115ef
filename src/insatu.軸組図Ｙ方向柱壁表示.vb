' Draws the Y-direction framing elevation for the grid line matching XTori onto a print Graphics
' whose world space has Y growing upward. It first runs a licence gate that can close the form,
' then makes three passes over the shared CadData rows filtered by the SinData grid lines and the
' SakuzuGosa tolerance. The first pass draws wall-end column outlines, with grey fills, value
' labels and brace diagonals. The second pass draws solid columns whose height depends on which
' storeys have walls at the column point, and the third draws floor beam markers. At the end it
' applies a scale by 1/GridBairitu with a Y flip plus a negative offset, so the incoming transform
' is expected to carry the matching scale and shift.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '軸組図Ｙ方向柱壁表示
    Private Sub 軸組図Ｙ方向柱壁表示(ByVal g As System.Drawing.Graphics)

        ' brush1 and Pen1 are disposed and recreated many times below; after each pass they hold
        ' whichever instance was made last, and that is the one disposed at the end.
        Dim brush1 As System.Drawing.SolidBrush
        Dim hatch1 As System.Drawing.Drawing2D.HatchBrush
        Dim Pen1 As System.Drawing.Pen
        Dim fnt As System.Drawing.Font
        Dim WTP As String
        Dim RegWTP As String
        Dim Title1 As String
        Dim kousinnen As Date
        ' Holds one brace line at a time as x1, y1, x2, y2 in elements 1 to 4.
        Dim pointsF() As Single
        Dim fontsz As Single
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        ' iy is the inner scan index used when a column row looks for walls that meet it.
        Dim iy As Integer


        Pen1 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        brush1 = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        hatch1 = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, Color.White)


        ' Text goes through the same world transform as the geometry, whose storey bands run from
        ' 500 to 9000, so this size is in that scaled space rather than in page points.
        fontsz = 800.0
        fnt = New System.Drawing.Font(InsatuFont, fontsz, FontStyle.Regular)

        Dim rec As System.Drawing.Rectangle

        Dim sf As New System.Drawing.StringFormat
        Dim siz As System.Drawing.SizeF

        Dim Dotx As Single
        Dim Doty As Single

        Dim p() As Point = {New Point(-3000, -3000), New Point(-1000, -3000),
                               New Point(-2500, -500)}

        Dim pccnt As Integer

        ' Only indices 1 to 4 are written; element 0 stays unused.
        ReDim pointsF(4)

        WTP = ""

        ' The gate runs only when PTypeChk is not already 1. Each branch sets PTypeChk, and if it
        ' ends as 1 the form is closed before any drawing.
        If PTypeChk <> 1 Then
            ' If either helper executable sits in the startup folder, the check reads the work
            ' file and looks at running processes. Otherwise it reads the stored registry
            ' settings.
            If Dir$(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir$(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                ' A missing work file counts as a failed check.
                If Dir$(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)

                    ' The work file must hold three lines in this order: a title, the USBID value,
                    ' and a date. CDate throws on a line that is not a date, and no error handler
                    ' is active yet, so the exception leaves this method.
                    Title1 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    kousinnen = CDate(LineInput(fileNO))

                    FileClose(fileNO)

                    ' The title decides which helper process must be running. Any other title
                    ' fails.
                    If Title1 = "一般耐震診断" Then
                        For Each hProc As Process In Process.GetProcesses()
                            If hProc.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries crossed. A
                                ' value below 1 therefore means Datechk and the file date fall on
                                ' the same calendar day, whatever their times; the next day gives
                                ' 1 and fails.
                                If Math.Abs(DateDiff("d", Datechk, kousinnen)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                ' Leaves the process scan at the first matching process and skips
                                ' the fallback assignment below.
                                GoTo PswCHK
                            End If
                        Next
                        ' Reached only when no process with the required name was found.
                        PTypeChk = 1
PswCHK:
                    ElseIf Title1 = "精密耐震診断" Then
                        For Each hProc As Process In Process.GetProcesses()
                            If hProc.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, kousinnen)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo PswCHK2
                            End If
                        Next
                        PTypeChk = 1
PswCHK2:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If

            Else
                ' The stored value is Base64 text of UTF-8 bytes, decoded two lines down. Close
                ' does not exit this method, so the steps below still run even when the value is
                ' empty; decoding an empty string yields an empty string.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(System.Convert.FromBase64String(PASSWORD1))
                ' The second setting is optional and is decoded only when present.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                If PASSWORD3 = "" Then
                Else
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(System.Convert.FromBase64String(PASSWORD3))
                End If

                ' Builds a string from four settings. Each value contributes Mid$(value, TegWbb,
                ' TegWbb) only when it is exactly four characters long. For example, with TegWbb =
                ' 2, "abcd" adds "bc"; values of any other length add nothing.
                Time_PASSWORD(0) = ""
                RegWTP = GetSetting("MineLix", "Settei", "Ktsc01")
                If Len(RegWTP) = 4 Then Time_PASSWORD(0) = Mid$(RegWTP, TegWbb, TegWbb)
                RegWTP = GetSetting("MineLix", "Settei", "Ktsc02")
                If Len(RegWTP) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(RegWTP, TegWbb, TegWbb)
                RegWTP = GetSetting("MineLix", "Settei", "Ktsc03")
                If Len(RegWTP) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(RegWTP, TegWbb, TegWbb)
                RegWTP = GetSetting("MineLix", "Settei", "Ktsc04")
                If Len(RegWTP) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(RegWTP, TegWbb, TegWbb)

                ' Same assembly from four values under the HKCU subkey named by abkTaPw. A missing
                ' subkey leaves the result empty, and a missing value reads as Nothing, whose Len
                ' is 0, so it is skipped.
                Time_PASSWORD(3) = ""
                Dim Regkey As Microsoft.Win32.RegistryKey
                Regkey = Microsoft.Win32.Registry.CurrentUser
                Regkey = Regkey.OpenSubKey(abkTaPw)
                If Regkey Is Nothing Then
                Else
                    RegWTP = Regkey.GetValue("ProNo01")
                    If Len(RegWTP) = 4 Then Time_PASSWORD(3) = Mid$(RegWTP, TegWbb, TegWbb)
                    RegWTP = Regkey.GetValue("ProNo02")
                    If Len(RegWTP) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(RegWTP, TegWbb, TegWbb)
                    RegWTP = Regkey.GetValue("ProNo03")
                    If Len(RegWTP) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(RegWTP, TegWbb, TegWbb)
                    RegWTP = Regkey.GetValue("ProNo04")
                    If Len(RegWTP) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(RegWTP, TegWbb, TegWbb)
                End If

                ' Starts from the failing value; PasswordCHK10 is called only when a first
                ' password was found.
                PTypeChk = 1

                If PASSWORD1 <> "" Then
                    PasswordCHK10()
                End If
            End If
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        ' From here on any failing statement, such as an out-of-range CadData index, is skipped
        ' and the next one runs. A bad row can therefore leave a partly drawn shape instead of
        ' stopping the printout.
        On Error Resume Next
        '軸組図表示
        For j = 1 To SinCount
            If JikuHyoji = 2 And SinData(j, 0) = 1 And SinData(j, 9) = XTori Then
                For i = 1 To LineCount
                    ' Only row kinds 4, 41 and 6 are handled in this pass.
                    If CadData(i, 0) = 4 Or CadData(i, 0) = 41 Or CadData(i, 0) = 6 Then
                        ' A kind-4 row whose two X coordinates (columns 1 and 3) both lie within
                        ' SakuzuGosa of the grid line's X runs along the line. Its Y coordinates
                        ' (columns 2 and 4) then become horizontal positions on the elevation. For
                        ' example, with a line at 3640 and a tolerance of 10, both X values must
                        ' lie in 3630..3650.
                        If CadData(i, 0) = 4 And CadData(i, 1) >= SinData(j, 1) - SakuzuGosa And
                           CadData(i, 1) <= SinData(j, 1) + SakuzuGosa And
                           CadData(i, 3) >= SinData(j, 1) - SakuzuGosa And
                           CadData(i, 3) <= SinData(j, 1) + SakuzuGosa Then
                            ' The previous pen is disposed before a new one replaces it, so each
                            ' match does not leave a GDI object behind. The pen is blue for colour
                            ' printing and black otherwise.
                            Pen1.Dispose()
                            If Checkカラー印刷.Checked = True Then
                                Pen1 = New System.Drawing.Pen(Brushes.Blue)
                            Else
                                Pen1 = New System.Drawing.Pen(Brushes.Black)
                            End If
                            Pen1.Width = 30.0
                            ' Column 8 selects the storey band: 1 draws from y 500 to 3000, 2 from
                            ' 3300 to 6000, and 3 from 6300 to 9000. A 100-wide outline is centred
                            ' on each end's Y coordinate.
                            If CadData(i, 8) = 1 Then
                                rec.X = Int(Val(CadData(i, 2)) - 50)
                                rec.Y = 500
                                rec.Width = 100
                                rec.Height = 2500
                                g.DrawRectangle(Pen1, rec)
                                rec.X = Int(Val(CadData(i, 4)) - 50)
                                rec.Y = 500
                                rec.Width = 100
                                rec.Height = 2500
                                g.DrawRectangle(Pen1, rec)
                                ' Keeps the wall span and band for the fill, label and braces
                                ' drawn after the storey branches, and remembers the row in
                                ' ItijiHyoji.
                                SujiNagasa1 = Val(CadData(i, 2))
                                SujiNagasa2 = Val(CadData(i, 4))
                                SujiTakasa1 = 500
                                SujiTakasa2 = 3000
                                ItijiHyoji = i
                                ' Plan length of the wall from its endpoints. For example, (0,0)
                                ' to (0,910) gives Sqrt(910^2) = 910.
                                SumSyahen = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))
                                ' Short walls keep only their column outlines. The limit is 899
                                ' normally and 599 when Miman900Chk is set. With DFRenkabe set, a
                                ' short wall is skipped only if column 33 is 5; without it, every
                                ' short wall is skipped. A 605-long wall is skipped at the 899
                                ' limit (DFRenkabe off) but drawn at the 599 limit.
                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = True Then
                                            If Val(CadData(i, 33)) = 5 Then
                                                Continue For
                                            End If
                                        Else
                                            Continue For
                                        End If
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If DFRenkabe = True Then
                                            If Val(CadData(i, 33)) = 5 Then
                                                Continue For
                                            End If
                                        Else
                                            Continue For
                                        End If
                                    End If
                                End If
                            ElseIf CadData(i, 8) = 2 Then
                                rec.X = Int(Val(CadData(i, 2)) - 50)
                                rec.Y = 3300
                                rec.Width = 100
                                rec.Height = 2700
                                g.DrawRectangle(Pen1, rec)
                                rec.X = Int(Val(CadData(i, 4)) - 50)
                                rec.Y = 3300
                                rec.Width = 100
                                rec.Height = 2700
                                g.DrawRectangle(Pen1, rec)
                                SujiNagasa1 = Val(CadData(i, 2))
                                SujiNagasa2 = Val(CadData(i, 4))
                                SujiTakasa1 = 3300
                                SujiTakasa2 = 6000
                                ItijiHyoji = i
                                SumSyahen = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))
                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = True Then
                                            If Val(CadData(i, 33)) = 5 Then
                                                Continue For
                                            End If
                                        Else
                                            Continue For
                                        End If
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If DFRenkabe = True Then
                                            If Val(CadData(i, 33)) = 5 Then
                                                Continue For
                                            End If
                                        Else
                                            Continue For
                                        End If
                                    End If
                                End If
                            ElseIf CadData(i, 8) = 3 Then
                                rec.X = Int(Val(CadData(i, 2)) - 50)
                                rec.Y = 6300
                                rec.Width = 100
                                rec.Height = 2700
                                g.DrawRectangle(Pen1, rec)
                                rec.X = Int(Val(CadData(i, 4)) - 50)
                                rec.Y = 6300
                                rec.Width = 100
                                rec.Height = 2700
                                g.DrawRectangle(Pen1, rec)
                                SujiNagasa1 = Val(CadData(i, 2))
                                SujiNagasa2 = Val(CadData(i, 4))
                                SujiTakasa1 = 6300
                                SujiTakasa2 = 9000
                                ItijiHyoji = i
                                SumSyahen = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))
                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = True Then
                                            If Val(CadData(i, 33)) = 5 Then
                                                Continue For
                                            End If
                                        Else
                                            Continue For
                                        End If
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If DFRenkabe = True Then
                                            If Val(CadData(i, 33)) = 5 Then
                                                Continue For
                                            End If
                                        Else
                                            Continue For
                                        End If
                                    End If
                                End If
                            End If
                            ' Rows with a positive column 20 stop after their column outlines.
                            If CadData(i, 20) > 0 Then Continue For

                            Pen1.Width = 50
                            ' A zero in column 10 means no fill, value label or brace for this
                            ' wall.
                            If CadData(ItijiHyoji, 10) = 0 Then
                            Else
                                brush1.Dispose()
                                ' Fills between the inner faces of the two 100-wide columns, inset
                                ' 50 on every side. For example, a span of 0..910 on storey 1
                                ' gives X 50, Y 550, width |50 - 860| = 810 and height |550 -
                                ' 2950| = 2400.
                                brush1 = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(208, 208, 208)))

                                rec.X = Int(SujiNagasa1 + 50)
                                rec.Y = Int(SujiTakasa1 + 50)
                                rec.Width = Int(Math.Abs((SujiNagasa1 + 50) - (SujiNagasa2 - 50)))
                                rec.Height = Int(Math.Abs((SujiTakasa1 + 50) - (SujiTakasa2 - 50)))
                                g.FillRectangle(brush1, rec)
                                ' Flipping Y makes the text upright. Y positions are then negated,
                                ' which is why Doty starts from minus the band midpoint. The
                                ' second flip after drawing restores the geometry's orientation.
                                g.ScaleTransform(1.0!, -1.0!)
                                ' The same brush object is recoloured to black for the text rather
                                ' than recreated.
                                brush1.Color = Color.Black
                                ' Column 10 is formatted with two decimals, so 2.5 prints as
                                ' "2.50". The label is centred on the midpoint of the span and
                                ' band.
                                W = Format(CadData(ItijiHyoji, 10), "0.00")
                                siz = g.MeasureString(W, fnt, 2000, sf)
                                Dotx = (SujiNagasa1 + SujiNagasa2) / 2 - (siz.Width / 2)
                                Doty = -(SujiTakasa1 + SujiTakasa2) / 2 - (siz.Height / 2)
                                g.DrawString(W, fnt, brush1, Dotx, Doty)
                                g.ScaleTransform(1.0!, -1.0!)

                                Pen1.Color = Color.Black
                                Pen1.Width = 10.0
                                ' Column 13 selects the brace. Codes 1, 4 and 7 draw the diagonal
                                ' from the lower left to the upper right; 2, 5 and 8 draw the
                                ' other diagonal; 3, 6 and 9 draw both. The diagonals run between
                                ' the inner column faces over the full band height.
                                If CadData(ItijiHyoji, 13) = 0 Then
                                Else
                                    ' The section text is "30*90" for codes 1 to 3, "45*90" for 4
                                    ' to 6 and "90*90" for 7 to 9. Any other non-zero code draws
                                    ' no line, and W still holds the formatted value, which is
                                    ' then drawn again in the second position.
                                    Select Case CadData(ItijiHyoji, 13)
                                        Case 1
                                            pointsF(1) = Int(SujiNagasa1 + 50)
                                            pointsF(2) = Int(SujiTakasa1)
                                            pointsF(3) = Int(SujiNagasa2 - 50)
                                            pointsF(4) = Int(SujiTakasa2)
                                            g.DrawLine(Pen1, pointsF(1), pointsF(2), pointsF(3), pointsF(4))
                                            W = "30*90"
                                        Case 2
                                            pointsF(1) = Int(SujiNagasa1 + 50)
                                            pointsF(2) = Int(SujiTakasa2)
                                            pointsF(3) = Int(SujiNagasa2 - 50)
                                            pointsF(4) = Int(SujiTakasa1)
                                            g.DrawLine(Pen1, pointsF(1), pointsF(2), pointsF(3), pointsF(4))
                                            W = "30*90"
                                        Case 3
                                            pointsF(1) = Int(SujiNagasa1 + 50)
                                            pointsF(2) = Int(SujiTakasa1)
                                            pointsF(3) = Int(SujiNagasa2 - 50)
                                            pointsF(4) = Int(SujiTakasa2)
                                            g.DrawLine(Pen1, pointsF(1), pointsF(2), pointsF(3), pointsF(4))
                                            pointsF(1) = Int(SujiNagasa1 + 50)
                                            pointsF(2) = Int(SujiTakasa2)
                                            pointsF(3) = Int(SujiNagasa2 - 50)
                                            pointsF(4) = Int(SujiTakasa1)
                                            g.DrawLine(Pen1, pointsF(1), pointsF(2), pointsF(3), pointsF(4))
                                            W = "30*90"
                                        Case 4
                                            pointsF(1) = Int(SujiNagasa1 + 50)
                                            pointsF(2) = Int(SujiTakasa1)
                                            pointsF(3) = Int(SujiNagasa2 - 50)
                                            pointsF(4) = Int(SujiTakasa2)
                                            g.DrawLine(Pen1, pointsF(1), pointsF(2), pointsF(3), pointsF(4))
                                            W = "45*90"
                                        Case 5
                                            pointsF(1) = Int(SujiNagasa1 + 50)
                                            pointsF(2) = Int(SujiTakasa2)
                                            pointsF(3) = Int(SujiNagasa2 - 50)
                                            pointsF(4) = Int(SujiTakasa1)
                                            g.DrawLine(Pen1, pointsF(1), pointsF(2), pointsF(3), pointsF(4))
                                            W = "45*90"
                                        Case 6
                                            pointsF(1) = Int(SujiNagasa1 + 50)
                                            pointsF(2) = Int(SujiTakasa1)
                                            pointsF(3) = Int(SujiNagasa2 - 50)
                                            pointsF(4) = Int(SujiTakasa2)
                                            g.DrawLine(Pen1, pointsF(1), pointsF(2), pointsF(3), pointsF(4))
                                            pointsF(1) = Int(SujiNagasa1 + 50)
                                            pointsF(2) = Int(SujiTakasa2)
                                            pointsF(3) = Int(SujiNagasa2 - 50)
                                            pointsF(4) = Int(SujiTakasa1)
                                            g.DrawLine(Pen1, pointsF(1), pointsF(2), pointsF(3), pointsF(4))
                                            W = "45*90"
                                        Case 7
                                            pointsF(1) = Int(SujiNagasa1 + 50)
                                            pointsF(2) = Int(SujiTakasa1)
                                            pointsF(3) = Int(SujiNagasa2 - 50)
                                            pointsF(4) = Int(SujiTakasa2)
                                            g.DrawLine(Pen1, pointsF(1), pointsF(2), pointsF(3), pointsF(4))
                                            W = "90*90"
                                        Case 8
                                            pointsF(1) = Int(SujiNagasa1 + 50)
                                            pointsF(2) = Int(SujiTakasa2)
                                            pointsF(3) = Int(SujiNagasa2 - 50)
                                            pointsF(4) = Int(SujiTakasa1)
                                            g.DrawLine(Pen1, pointsF(1), pointsF(2), pointsF(3), pointsF(4))
                                            W = "90*90"
                                        Case 9
                                            pointsF(1) = Int(SujiNagasa1 + 50)
                                            pointsF(2) = Int(SujiTakasa1)
                                            pointsF(3) = Int(SujiNagasa2 - 50)
                                            pointsF(4) = Int(SujiTakasa2)
                                            g.DrawLine(Pen1, pointsF(1), pointsF(2), pointsF(3), pointsF(4))
                                            pointsF(1) = Int(SujiNagasa1 + 50)
                                            pointsF(2) = Int(SujiTakasa2)
                                            pointsF(3) = Int(SujiNagasa2 - 50)
                                            pointsF(4) = Int(SujiTakasa1)
                                            g.DrawLine(Pen1, pointsF(1), pointsF(2), pointsF(3), pointsF(4))
                                            W = "90*90"
                                    End Select
                                    g.ScaleTransform(1.0!, -1.0!)
                                    siz = g.MeasureString(W, fnt, 2000, sf)
                                    Dotx = (SujiNagasa1 + SujiNagasa2) / 2 - (siz.Width / 2)
                                    ' Adding the text height instead of subtracting it puts the
                                    ' top of this text where the value label ends, so it prints
                                    ' directly beneath that label in the flipped space.
                                    Doty = -(SujiTakasa1 + SujiTakasa2) / 2 + (siz.Height / 2)
                                    g.DrawString(W, fnt, brush1, Dotx, Doty)
                                    g.ScaleTransform(1.0!, -1.0!)
                                End If
                            End If
                        ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41 Or CadData(i, 0) = 6) And
                           CadData(i, 1) >= SinData(j, 1) - SakuzuGosa And
                           CadData(i, 1) <= SinData(j, 1) + SakuzuGosa Then

                            Pen1.Dispose()
                            If Checkカラー印刷.Checked = True Then
                                Pen1 = New System.Drawing.Pen(Brushes.Blue)
                            Else
                                Pen1 = New System.Drawing.Pen(Brushes.Black)
                            End If
                            Pen1.Width = 30.0
                            If CadData(i, 8) = 1 Then
                                rec.X = Int(Val(CadData(i, 2)) - 50)
                                rec.Y = 500
                                rec.Width = 100
                                rec.Height = 2500
                                g.DrawRectangle(Pen1, rec)
                            ElseIf CadData(i, 8) = 2 Then
                                rec.X = Int(Val(CadData(i, 2)) - 50)
                                rec.Y = 3300
                                rec.Width = 100
                                rec.Height = 2700
                                g.DrawRectangle(Pen1, rec)
                            ElseIf CadData(i, 8) = 3 Then
                                rec.X = Int(Val(CadData(i, 2)) - 50)
                                rec.Y = 6300
                                rec.Width = 100
                                rec.Height = 2700
                                g.DrawRectangle(Pen1, rec)
                            End If
                        ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And
                           CadData(i, 3) >= SinData(j, 1) - SakuzuGosa And
                           CadData(i, 3) <= SinData(j, 1) + SakuzuGosa Then

                            Pen1.Dispose()
                            If Checkカラー印刷.Checked = True Then
                                Pen1 = New System.Drawing.Pen(Brushes.Blue)
                            Else
                                Pen1 = New System.Drawing.Pen(Brushes.Black)
                            End If
                            Pen1.Width = 30.0
                            If CadData(i, 8) = 1 Then
                                rec.X = Int(Val(CadData(i, 4)) - 50)
                                rec.Y = 500
                                rec.Width = 100
                                rec.Height = 2500
                                g.DrawRectangle(Pen1, rec)
                            ElseIf CadData(i, 8) = 2 Then
                                rec.X = Int(Val(CadData(i, 4)) - 50)
                                rec.Y = 3300
                                rec.Width = 100
                                rec.Height = 2700
                                g.DrawRectangle(Pen1, rec)
                            ElseIf CadData(i, 8) = 3 Then
                                rec.X = Int(Val(CadData(i, 4)) - 50)
                                rec.Y = 6300
                                rec.Width = 100
                                rec.Height = 2700
                                g.DrawRectangle(Pen1, rec)
                            End If
                        End If
                    End If
                Next i
            End If
        Next j
        Pen1.Width = 30.0
        ' Second pass: kind-8 rows on the grid line are solid columns. Each one scans every row
        ' for walls on storeys 1, 2 and 3 that meet its point (columns 1 and 2) within tolerance,
        ' and sets k, l and pccnt for those storeys.
        For j = 1 To SinCount
            If JikuHyoji = 2 And SinData(j, 0) = 1 And SinData(j, 9) = XTori Then
                For i = 1 To LineCount
                    If CadData(i, 0) = 8 And CadData(i, 1) >= SinData(j, 1) - SakuzuGosa And
                       CadData(i, 1) <= SinData(j, 1) + SakuzuGosa Then

                        ' The flags are reset for each column, so they only reflect walls at this
                        ' column's own point.
                        k = 0 : l = 0 : pccnt = 0
                        For iy = 1 To LineCount

                            ' Kinds 4 and 41 count when either endpoint meets the column; kind 6
                            ' counts only through its start point.
                            If CadData(iy, 8) = 1 And (CadData(iy, 0) = 4 Or
                                       CadData(iy, 0) = 41) And CadData(iy, 1) >= CadData(i, 1) - SakuzuGosa And
                                     CadData(iy, 1) <= CadData(i, 1) + SakuzuGosa And
                                     CadData(iy, 2) >= CadData(i, 2) - SakuzuGosa And
                                     CadData(iy, 2) <= CadData(i, 2) + SakuzuGosa Then
                                k = 1
                            ElseIf CadData(iy, 8) = 1 And (CadData(iy, 0) = 4 Or
                                           CadData(iy, 0) = 41) And CadData(iy, 3) >= CadData(i, 1) - SakuzuGosa And
                                         CadData(iy, 3) <= CadData(i, 1) + SakuzuGosa And
                                         CadData(iy, 4) >= CadData(i, 2) - SakuzuGosa And
                                         CadData(iy, 4) <= CadData(i, 2) + SakuzuGosa Then
                                k = 1
                            ElseIf CadData(iy, 8) = 1 And CadData(iy, 0) = 6 And CadData(iy, 1) >=
                                CadData(i, 1) - SakuzuGosa And
                                CadData(iy, 1) <= CadData(i, 1) + SakuzuGosa And
                                CadData(iy, 2) >= CadData(i, 2) - SakuzuGosa And
                                CadData(iy, 2) <= CadData(i, 2) + SakuzuGosa Then
                                k = 1
                            End If

                            If CadData(iy, 8) = 2 And (CadData(iy, 0) = 4 Or
                                       CadData(iy, 0) = 41) And CadData(iy, 1) >= CadData(i, 1) - SakuzuGosa And
                                     CadData(iy, 1) <= CadData(i, 1) + SakuzuGosa And
                                     CadData(iy, 2) >= CadData(i, 2) - SakuzuGosa And
                                     CadData(iy, 2) <= CadData(i, 2) + SakuzuGosa Then
                                l = 1
                            ElseIf CadData(iy, 8) = 2 And (CadData(iy, 0) = 4 Or
                                           CadData(iy, 0) = 41) And CadData(iy, 3) >= CadData(i, 1) - SakuzuGosa And
                                         CadData(iy, 3) <= CadData(i, 1) + SakuzuGosa And
                                         CadData(iy, 4) >= CadData(i, 2) - SakuzuGosa And
                                         CadData(iy, 4) <= CadData(i, 2) + SakuzuGosa Then
                                l = 1
                            ElseIf CadData(iy, 8) = 2 And (CadData(iy, 0) = 6) And CadData(iy, 1) >=
                                CadData(i, 1) - SakuzuGosa And
                                CadData(iy, 1) <= CadData(i, 1) + SakuzuGosa And
                                CadData(iy, 2) >= CadData(i, 2) - SakuzuGosa And
                                CadData(iy, 2) <= CadData(i, 2) + SakuzuGosa Then
                                l = 1
                            End If

                            If CadData(iy, 8) = 3 And (CadData(iy, 0) = 4 Or
                                       CadData(iy, 0) = 41) And CadData(iy, 1) >= CadData(i, 1) - SakuzuGosa And
                                     CadData(iy, 1) <= CadData(i, 1) + SakuzuGosa And
                                     CadData(iy, 2) >= CadData(i, 2) - SakuzuGosa And
                                     CadData(iy, 2) <= CadData(i, 2) + SakuzuGosa Then
                                pccnt = 1
                            ElseIf CadData(iy, 8) = 3 And (CadData(iy, 0) = 4 Or
                                           CadData(iy, 0) = 41) And CadData(iy, 3) >= CadData(i, 1) - SakuzuGosa And
                                         CadData(iy, 3) <= CadData(i, 1) + SakuzuGosa And
                                         CadData(iy, 4) >= CadData(i, 2) - SakuzuGosa And
                                         CadData(iy, 4) <= CadData(i, 2) + SakuzuGosa Then
                                pccnt = 1
                            ElseIf CadData(iy, 8) = 3 And (CadData(iy, 0) = 6) And CadData(iy, 1) >=
                                CadData(i, 1) - SakuzuGosa And
                                CadData(iy, 1) <= CadData(i, 1) + SakuzuGosa And
                                CadData(iy, 2) >= CadData(i, 2) - SakuzuGosa And
                                CadData(iy, 2) <= CadData(i, 2) + SakuzuGosa Then
                                pccnt = 1
                            End If
                        Next iy

                        ' Kaidate with the storey flags picks the filled height. For Kaidate 1:
                        ' storeys 1 and 2 give 500..6000, only 2 gives 3000..6000, and only 1
                        ' gives 500..3300. For Kaidate 2: all three give 500..9000, storeys 2 and
                        ' 3 give 3000..9000, storeys 1 and 2 give 500..6000, and storeys 1 and 3
                        ' give two pieces, 500..3300 and 6000..9000. Any other combination draws
                        ' nothing. The fill is red for colour printing and black otherwise.
                        If Kaidate = 1 And k = 1 And l = 1 Then
                            brush1.Dispose()
                            If Checkカラー印刷.Checked = True Then
                                brush1 = New System.Drawing.SolidBrush(Color.Red)
                            Else
                                brush1 = New System.Drawing.SolidBrush(Color.Black)
                            End If
                            rec.X = Int(Val(CadData(i, 2)) - 50)
                            rec.Y = 500
                            rec.Width = 100
                            rec.Height = 5500
                            g.FillRectangle(brush1, rec)
                        ElseIf Kaidate = 1 And k = 0 And l = 1 Then
                            brush1.Dispose()
                            If Checkカラー印刷.Checked = True Then
                                brush1 = New System.Drawing.SolidBrush(Color.Red)
                            Else
                                brush1 = New System.Drawing.SolidBrush(Color.Black)
                            End If
                            rec.X = Int(Val(CadData(i, 2)) - 50)
                            rec.Y = 3000
                            rec.Width = 100
                            rec.Height = 3000
                            g.FillRectangle(brush1, rec)
                        ElseIf Kaidate = 1 And k = 1 And l = 0 Then
                            brush1.Dispose()
                            If Checkカラー印刷.Checked = True Then
                                brush1 = New System.Drawing.SolidBrush(Color.Red)
                            Else
                                brush1 = New System.Drawing.SolidBrush(Color.Black)
                            End If
                            rec.X = Int(CadData(i, 2) - 50)
                            rec.Y = 500
                            rec.Width = 100
                            rec.Height = 2800
                            g.FillRectangle(brush1, rec)
                        ElseIf Kaidate = 2 And k = 1 And l = 1 And pccnt = 1 Then
                            brush1.Dispose()
                            If Checkカラー印刷.Checked = True Then
                                brush1 = New System.Drawing.SolidBrush(Color.Red)
                            Else
                                brush1 = New System.Drawing.SolidBrush(Color.Black)
                            End If
                            rec.X = Int(Val(CadData(i, 2)) - 50)
                            rec.Y = 500
                            rec.Width = 100
                            rec.Height = 8500
                            g.FillRectangle(brush1, rec)
                        ElseIf Kaidate = 2 And k = 0 And l = 1 And pccnt = 1 Then
                            brush1.Dispose()
                            If Checkカラー印刷.Checked = True Then
                                brush1 = New System.Drawing.SolidBrush(Color.Red)
                            Else
                                brush1 = New System.Drawing.SolidBrush(Color.Black)
                            End If
                            rec.X = Int(Val(CadData(i, 2)) - 50)
                            rec.Y = 3000
                            rec.Width = 100
                            rec.Height = 6000
                            g.FillRectangle(brush1, rec)
                        ElseIf Kaidate = 2 And k = 1 And l = 1 And pccnt = 0 Then
                            brush1.Dispose()
                            If Checkカラー印刷.Checked = True Then
                                brush1 = New System.Drawing.SolidBrush(Color.Red)
                            Else
                                brush1 = New System.Drawing.SolidBrush(Color.Black)
                            End If
                            rec.X = Int(Val(CadData(i, 2)) - 50)
                            rec.Y = 500
                            rec.Width = 100
                            rec.Height = 5500
                            g.FillRectangle(brush1, rec)
                        ElseIf Kaidate = 2 And k = 1 And l = 0 And pccnt = 1 Then
                            brush1.Dispose()
                            If Checkカラー印刷.Checked = True Then
                                brush1 = New System.Drawing.SolidBrush(Color.Red)
                            Else
                                brush1 = New System.Drawing.SolidBrush(Color.Black)
                            End If
                            rec.X = Int(Val(CadData(i, 2)) - 50)
                            rec.Y = 500
                            rec.Width = 100
                            rec.Height = 2800
                            g.FillRectangle(brush1, rec)
                            rec.X = Int(Val(CadData(i, 2)) - 50)
                            rec.Y = 6000
                            rec.Width = 100
                            rec.Height = 3000
                            g.FillRectangle(brush1, rec)
                        End If
                    End If
                Next i
            End If
        Next j
        Pen1.Width = 30.0

        '床梁表示
        For j = 1 To SinCount
            If JikuHyoji = 2 And SinData(j, 0) = 1 And SinData(j, 9) = XTori Then
                For i = 1 To LineCount
                    If CadData(i, 0) = 9 And CadData(i, 8) = 1 And CadData(i, 1) >=
                        SinData(j, 1) - SakuzuGosa And CadData(i, 1) <= SinData(j, 1) + SakuzuGosa Then
                        brush1.Dispose()
                        If Checkカラー印刷.Checked = True Then
                            ' The bar is blue-violet for colour printing and mid grey otherwise.
                            brush1 = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                        Else
                            brush1 = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(128, 128, 128)))
                        End If

                        rec.X = Int(Val(CadData(i, 2)) - 50)
                        rec.Y = 500
                        rec.Width = 100
                        rec.Height = 2500
                        g.FillRectangle(brush1, rec)

                    ElseIf CadData(i, 0) = 9 And CadData(i, 8) = 2 And CadData(i, 1) >=
                           SinData(j, 1) - SakuzuGosa And CadData(i, 1) <= SinData(j, 1) + SakuzuGosa Then
                        brush1.Dispose()
                        If Checkカラー印刷.Checked = True Then
                            brush1 = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                        Else
                            brush1 = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(128, 128, 128)))
                        End If

                        rec.X = Int(Val(CadData(i, 2)) - 50)
                        rec.Y = 3300
                        rec.Width = 100
                        rec.Height = 2700
                        g.FillRectangle(brush1, rec)

                    ElseIf CadData(i, 0) = 9 And CadData(i, 8) = 3 And CadData(i, 1) >=
                           SinData(j, 1) - SakuzuGosa And CadData(i, 1) <= SinData(j, 1) + SakuzuGosa Then
                        brush1.Dispose()
                        If Checkカラー印刷.Checked = True Then
                            brush1 = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                        Else
                            brush1 = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(128, 128, 128)))
                        End If

                        rec.X = Int(Val(CadData(i, 2)) - 50)
                        rec.Y = 6300
                        rec.Width = 100
                        rec.Height = 2700
                        g.FillRectangle(brush1, rec)
                    End If
                Next i
            End If
        Next j
        ' Disposes the last brush, pen, hatch and font made in this method.
        brush1.Dispose()
        hatch1.Dispose()
        fnt.Dispose()
        Pen1.Dispose()

        ' Applies the reverse of a GridBairitu scale with flipped Y. The translation below applies
        ' a negative offset of half of PrWidth plus a vertical margin and PTop.
        g.ScaleTransform(CSng(1 / GridBairitu), CSng(-1 / GridBairitu))

        ' The margin is 50 or 185 for small prints, chosen by SyuturyokuHoko, and 85 otherwise.
        If SmollPrint = 1 Then
            If SyuturyokuHoko = 1 Then
                g.TranslateTransform(-PrWidth / 2, -50 - PTop)
            Else
                g.TranslateTransform(-PrWidth / 2, -185 - PTop)
            End If
        Else
            g.TranslateTransform(-PrWidth / 2, -85 - PTop)
        End If
        ' Pauses 100 ms and then lets the UI thread handle queued window messages before
        ' returning.
        System.Threading.Thread.Sleep(100)
        System.Windows.Forms.Application.DoEvents()
    End Sub

End Class
