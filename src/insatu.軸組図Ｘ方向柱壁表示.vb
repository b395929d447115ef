' Draws the X-direction framing elevation onto a Graphics: column outlines, braced spans with
' their labels, and filled wall and column bars for the grid lines that match YTori. A check runs
' first that sets PTypeChk, either from a work file and a running checker process or from stored
' registry values, and closes the form when the result is 1. Drawing then makes three passes, each
' crossing SinData grid lines with every CadData element. Pass one outlines columns and fills and
' labels spans, pass two fills type-8 bars by which storeys have columns at the same point, and
' pass three fills type-9 bars. Storey bands are fixed: storey 1 at Y 500 to 3000, storey 2 at
' 3300 to 6000, storey 3 at 6300 to 9000. The method ends by rescaling and shifting g.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in drawing units: X comes from CadData columns 1 and 3, and Y from the fixed storey
    ''' bands selected by CadData(j, 8). Column elements are 100 units wide, centred on their X, so
    ''' each rectangle starts at X - 50.
    ''' </summary>
    Private Sub 軸組図Ｘ方向柱壁表示(ByVal g As Graphics)
        Dim rec As Rectangle
        Dim Fonts As Font
        Dim myPen As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myHatch As New Drawing2D.HatchBrush(Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, Color.White)
        Dim Mojisize As Single
        Dim i, j, k As Integer
        Dim l As Single
        Dim ASecX() As Single

        ' Mojisize is the font size only when the font is built on the next line. Further down,
        ' the same variable holds the Y position of each label, so the font must be created before
        ' that reuse.
        Mojisize = 800 '現在の文字サイズ
        Fonts = New Font(InsatuFont, Mojisize, FontStyle.Regular) '()内左側はフォント右側は文字の大きさ
        Dim p() As Point = _
         {New Point(-3000, -3000), _
        New Point(-1000, -3000), _
        New Point(-2500, -500)}

        Dim Lin As Integer
        Dim Nikai As Integer

        Dim sf As New System.Drawing.StringFormat()


        Dim sz As SizeF


        Dim Bangou As Integer

        Dim RegW As String


        ' Indices 1 to 4 hold one brace line's x1, y1, x2 and y2.
        ReDim ASecX(4)

        ' The check runs only while PTypeChk is not already 1. Inside it, every path leaves
        ' PTypeChk set, and a result of 1 closes the form.
        If PTypeChk <> 1 Then 'ADD 2018.10.09
            ' When either checker executable sits in the startup folder, the state comes from a
            ' work file and the running processes. Otherwise it is rebuilt from registry settings.
            If Not Dir$(Application.StartupPath & "\Ta5HspCk2.exe") = "" Or Not Dir$(Application.StartupPath & "\Ta5HspCk1.exe") = "" Then 'MineLix.exe TaiSK2.exe ADD 2013.10.12
                ' A missing work file counts as not verified and gives PTypeChk = 1.
                If Dir$(TempPath & "Ta5work.DAT") <> "" Then 'Tai509.DATがなければ確定済と判断。通常はNoと判断。ADD 2016.08.20
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input) 'ADD 2016.08.20
                    '一行入力
                    Dim mode As String
                    Dim Writetime As Date
                    ' The file must hold three lines in this order: mode, USB ID, then write time.
                    ' Writetime is converted from text implicitly, and because On Error Resume
                    ' Next is only set further down, a line that does not convert raises an error
                    ' here.
                    mode = LineInput(fileNO) '起動モードの判断
                    USBID = LineInput(fileNO) 'USBIDの判断
                    Writetime = LineInput(fileNO)


                    FileClose(fileNO) 'ADD　2016.08.20

                    ' The mode picks which checker process must be running and which PTypeChk
                    ' value is set. Any other mode gives 1.
                    If mode = "一般耐震診断" Then
                        Dim List() As System.Diagnostics.Process
                        Dim Proc As System.Diagnostics.Process

                        List = System.Diagnostics.Process.GetProcesses
                        ' The first process with the matching name decides the result. The GoTo
                        ' skips the fallback assignment of 1 that runs when no such process
                        ' exists. The date test passes only when DateDiff's day count between
                        ' Datechk and Writetime is 0.
                        For Each Proc In List
                            If Proc.ProcessName = "Ta5HspCk1" Then
                                If System.Math.Abs(DateAndTime.DateDiff("d", Datechk, Writetime)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If

                                GoTo PROCCHK1
                            End If
                        Next
                        PTypeChk = 1
PROCCHK1:
                    ElseIf mode = "精密耐震診断" Then

                        Dim List() As System.Diagnostics.Process
                        Dim Proc As System.Diagnostics.Process

                        List = System.Diagnostics.Process.GetProcesses
                        ' Same rule as the first mode, with the second checker process and its own
                        ' PTypeChk value.
                        For Each Proc In List
                            If Proc.ProcessName = "Ta5HspCk2" Then
                                If System.Math.Abs(DateAndTime.DateDiff("d", Datechk, Writetime)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo PROCCHK2
                            End If
                        Next
                        PTypeChk = 1
PROCCHK2:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' GetSetting reads the program's stored settings under the current user. The
                ' stored text is Base64, decoded to bytes and then read as UTF-8.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                ' Me.Close does not leave this method, so the steps below still run on the same
                ' values.
                If PASSWORD1 = "" Then Me.Close()
                Dim Word As Byte()
                Word = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(Word)

                ' The second value is optional and is decoded only when present.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    'パスワードを暗号から戻す
                    Word = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(Word)
                End If
                ' Time_PASSWORD(0) is built from four settings in order. A setting adds Mid(RegW,
                ' TegWbb, TegWbb) only when it is exactly 4 characters long; for example, with
                ' TegWbb = 2, a value "WXYZ" adds "XY". Settings of any other length add nothing.
                Time_PASSWORD(0) = ""
                RegW = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(RegW) = 4 Then
                    Time_PASSWORD(0) = Mid(RegW, TegWbb, TegWbb)
                End If
                RegW = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(RegW) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(RegW, TegWbb, TegWbb)
                End If
                RegW = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(RegW) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(RegW, TegWbb, TegWbb)
                End If
                RegW = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(RegW) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(RegW, TegWbb, TegWbb)
                End If

                ' Time_PASSWORD(3) is built the same way from ProNo01 to ProNo04 under the abkTaPw
                ' key of HKEY_CURRENT_USER. A missing key leaves it empty. A missing value comes
                ' back as Nothing, whose Len is 0, so it adds nothing.
                Time_PASSWORD(3) = ""

                Dim PasRegkey As RegistryKey
                Dim PasRegkey2 As RegistryKey

                PasRegkey = Registry.CurrentUser
                PasRegkey2 = PasRegkey.OpenSubKey(abkTaPw)
                If PasRegkey2 Is Nothing Then
                Else
                    RegW = PasRegkey2.GetValue("ProNo01")
                    If Len(RegW) = 4 Then
                        Time_PASSWORD(3) = Mid(RegW, TegWbb, TegWbb)
                    End If
                    RegW = PasRegkey2.GetValue("ProNo02")
                    If Len(RegW) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(RegW, TegWbb, TegWbb)
                    End If
                    RegW = PasRegkey2.GetValue("ProNo03")
                    If Len(RegW) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(RegW, TegWbb, TegWbb)
                    End If
                    RegW = PasRegkey2.GetValue("ProNo04")
                    If Len(RegW) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(RegW, TegWbb, TegWbb)
                    End If

                End If
                ' PTypeChk starts at 1 and stays 1 unless PasswordCHK10 changes it. That call is
                ' made only when the decoded first value is not empty.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK10()
                End If
            End If

            ' Closing does not return from this method, so the drawing passes below still run on
            ' g.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        ' From here on, a runtime error in any statement moves on to the next statement instead of
        ' ending the method. An element with bad data can therefore leave a partly drawn figure.
        On Error Resume Next

        ' Pass one works only when JikuHyoji is 1, and only on grid lines of kind 2 whose column 9
        ' equals YTori. SinData(i, 2) is the line's Y, and an element point is on the line when
        ' its Y lies within plus or minus SakuzuGosa. For example, line Y 3640 with SakuzuGosa 10
        ' accepts 3630 to 3650.
        For i = 1 To SinCount
            If (JikuHyoji = 1 And SinData(i, 0) = 2 And SinData(i, 9) = YTori) Then
                '軸組図
                For j = 1 To LineCount
                    '柱
                    If CadData(j, 0) = 4 Or CadData(j, 0) = 41 Or CadData(j, 0) = 6 Then
                        ' The pen is recreated for each matching element: blue when colour
                        ' printing is checked, black otherwise, always 30 wide.
                        myPen.Dispose()
                        If Checkカラー印刷.Checked = True Then
                            myPen = New System.Drawing.Pen(System.Drawing.Brushes.Blue)
                        Else
                            myPen = New System.Drawing.Pen(System.Drawing.Brushes.Black)
                        End If
                        myPen.Width = 30
                        ' A type-4 member whose two ends both lie on the line runs along it. Both
                        ' end columns are outlined, and the span between them is recorded in
                        ' SujiNagasa1/2 and SujiTakasa1/2, with ItijiHyoji holding the element
                        ' index for the fill and labels below.
                        If CadData(j, 0) = 4 And CadData(j, 2) >= SinData(i, 2) - SakuzuGosa And CadData(j, 2) <= SinData(i, 2) + SakuzuGosa And CadData(j, 4) >= SinData(i, 2) - SakuzuGosa And CadData(j, 4) <= SinData(i, 2) + SakuzuGosa Then
                            If CadData(j, 8) = 1 Then
                                rec.X = Int(Val(CadData(j, 1)) - 50)
                                rec.Y = 500
                                rec.Width = 100
                                rec.Height = 2500
                                g.DrawRectangle(myPen, rec)
                                rec.X = Int(Val(CadData(j, 3)) - 50)
                                rec.Y = 500
                                rec.Width = 100
                                rec.Height = 2500
                                g.DrawRectangle(myPen, rec)
                                SujiNagasa1 = Val(CadData(j, 1))
                                SujiNagasa2 = Val(CadData(j, 3))
                                SujiTakasa1 = 500
                                SujiTakasa2 = 3000
                                ItijiHyoji = j
                                ' SumSyahen is the member length truncated to a whole number. The
                                ' short-span limit is 899 when Miman900Chk is False and 599
                                ' otherwise. A shorter span skips the fill and labels when
                                ' DFRenkabe is False or column 33 is 5. For example, a length of
                                ' 600 is short under the first limit but kept under the second.
                                SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2))
                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = False Then GoTo TUGI
                                        If Val(CadData(j, 33)) = 5 Then GoTo TUGI
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If DFRenkabe = False Then GoTo TUGI
                                        If Val(CadData(j, 33)) = 5 Then GoTo TUGI
                                    End If
                                End If

                            ElseIf CadData(j, 8) = 2 Then

                                rec.X = Int(Val(CadData(j, 1)) - 50)
                                rec.Y = 3300
                                rec.Width = 100
                                rec.Height = 2700

                                g.DrawRectangle(myPen, rec)
                                rec.X = Int(Val(CadData(j, 3)) - 50)
                                rec.Y = 3300
                                rec.Width = 100
                                rec.Height = 2700

                                g.DrawRectangle(myPen, rec)

                                SujiNagasa1 = Val(CadData(j, 1))
                                SujiNagasa2 = Val(CadData(j, 3))
                                SujiTakasa1 = 3300
                                SujiTakasa2 = 6000
                                ItijiHyoji = j
                                SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2))

                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = False Then GoTo TUGI
                                        If Val(CadData(j, 33)) = 5 Then GoTo TUGI
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If DFRenkabe = False Then GoTo TUGI
                                        If Val(CadData(j, 33)) = 5 Then GoTo TUGI
                                    End If
                                End If

                            ElseIf CadData(j, 8) = 3 Then
                                rec.X = Int(Val(CadData(j, 1)) - 50)
                                rec.Y = 6300
                                rec.Width = 100
                                rec.Height = 2700
                                g.DrawRectangle(myPen, rec)
                                rec.X = Int(Val(CadData(j, 3)) - 50)
                                rec.Y = 6300
                                rec.Width = 100
                                rec.Height = 2700
                                g.DrawRectangle(myPen, rec)
                                SujiNagasa1 = Val(CadData(j, 1))
                                SujiNagasa2 = Val(CadData(j, 3))
                                SujiTakasa1 = 6300
                                SujiTakasa2 = 9000
                                ItijiHyoji = j
                                SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2))
                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = False Then GoTo TUGI
                                        If Val(CadData(j, 33)) = 5 Then GoTo TUGI
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If DFRenkabe = False Then GoTo TUGI
                                        If Val(CadData(j, 33)) = 5 Then GoTo TUGI
                                    End If
                                End If
                            End If
                            ' A positive column 20 skips the fill and labels for this span,
                            ' leaving only the column outlines.
                            If CadData(j, 20) > 0 Then GoTo TUGI


                            '通り芯から離れている柱は☆無視 '20071024
                            If CadData(ItijiHyoji, 10) = 0 Then
                            Else
                                myBrush.Dispose()
                                myBrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(208, 208, 208)))
                                ' The grey fill spans the inner faces of the two columns and is
                                ' inset 50 from the storey band. For example, storey 1 with x1 = 0
                                ' and x2 = 910 gives X 50, width |50 - 860| = 810, Y 550 and
                                ' height |550 - 2950| = 2400.
                                rec.X = Int(SujiNagasa1 + 50)
                                rec.Y = Int(SujiTakasa1 + 50)
                                rec.Width = Int(Math.Abs(SujiNagasa1 + 50 - (SujiNagasa2 - 50)))
                                rec.Height = Int(Math.Abs(SujiTakasa1 + 50 - (SujiTakasa2 - 50)))
                                g.FillRectangle(myBrush, rec)

                                ' After flipping Y, a point (x, -y) lands where (x, y) did before.
                                ' The label is therefore drawn at the negated position, which
                                ' keeps it on the span while its glyphs are not mirrored. The
                                ' second flip restores the transform. The brush reuses its object,
                                ' switched to black for text.
                                g.ScaleTransform(1, -1) '上下逆転
                                myBrush.Color = Color.Black

                                W = Format(CadData(ItijiHyoji, 10), "0.00")

                                sz = g.MeasureString(W, Fonts, 2000, sf)

                                ' The label is centred on the span. For example, span X 0 to 910
                                ' with a measured width of 1200 gives l = 455 - 600 = -145. The Y
                                ' term centres the text height on the storey's midpoint.
                                l = (SujiNagasa1 + SujiNagasa2) / 2 - sz.Width / 2
                                Mojisize = (-(SujiTakasa1 + SujiTakasa2)) / 2 - sz.Height / 2
                                g.DrawString(W, Fonts, myBrush, l, Mojisize)
                                g.ScaleTransform(1, -1) '上下逆転
                                ' Braces use a thinner black pen, 10 wide, whatever the
                                ' colour-print setting.
                                myPen.Color = Color.Black
                                myPen.Width = 10

                                ' Column 13 picks the brace. With 0, no brace and no section label
                                ' are drawn. Codes 1, 4 and 7 draw the diagonal from the bottom
                                ' inner corner to the top inner corner, codes 2, 5 and 8 draw the
                                ' opposite diagonal, and codes 3, 6 and 9 draw both. Codes 1 to 3
                                ' label "30*90", 4 to 6 "45*90", and 7 to 9 "90*90". Any other
                                ' value draws no line and leaves W holding the number text.
                                Select Case CadData(ItijiHyoji, 13)

                                    Case 0
                                        GoTo TUGI
                                    Case 1
                                        ASecX(1) = Int(SujiNagasa1 + 50)
                                        ASecX(2) = Int(SujiTakasa1)
                                        ASecX(3) = Int(SujiNagasa2 - 50)
                                        ASecX(4) = Int(SujiTakasa2)
                                        g.DrawLine(myPen, _
                                                           ASecX(1), ASecX(2), _
                                                           ASecX(3), ASecX(4))
                                        W = "30*90"
                                    Case 2
                                        ASecX(1) = Int(SujiNagasa1 + 50)
                                        ASecX(2) = Int(SujiTakasa2)
                                        ASecX(3) = Int(SujiNagasa2 - 50)
                                        ASecX(4) = Int(SujiTakasa1)
                                        g.DrawLine(myPen, _
                                                           ASecX(1), ASecX(2), _
                                                           ASecX(3), ASecX(4))
                                        W = "30*90"
                                    Case 3
                                        ASecX(1) = Int(SujiNagasa1 + 50)
                                        ASecX(2) = Int(SujiTakasa1)
                                        ASecX(3) = Int(SujiNagasa2 - 50)
                                        ASecX(4) = Int(SujiTakasa2)
                                        g.DrawLine(myPen, _
                                                           ASecX(1), ASecX(2), _
                                                           ASecX(3), ASecX(4))
                                        ASecX(1) = Int(SujiNagasa1 + 50)
                                        ASecX(2) = Int(SujiTakasa2)
                                        ASecX(3) = Int(SujiNagasa2 - 50)
                                        ASecX(4) = Int(SujiTakasa1)
                                        g.DrawLine(myPen, _
                                                           ASecX(1), ASecX(2), _
                                                           ASecX(3), ASecX(4))
                                        W = "30*90"

                                    Case 4
                                        ASecX(1) = Int(SujiNagasa1 + 50)
                                        ASecX(2) = Int(SujiTakasa1)
                                        ASecX(3) = Int(SujiNagasa2 - 50)
                                        ASecX(4) = Int(SujiTakasa2)
                                        g.DrawLine(myPen, _
                                                           ASecX(1), ASecX(2), _
                                                           ASecX(3), ASecX(4))
                                        W = "45*90"
                                    Case 5
                                        ASecX(1) = Int(SujiNagasa1 + 50)
                                        ASecX(2) = Int(SujiTakasa2)
                                        ASecX(3) = Int(SujiNagasa2 - 50)
                                        ASecX(4) = Int(SujiTakasa1)
                                        g.DrawLine(myPen, _
                                                           ASecX(1), ASecX(2), _
                                                           ASecX(3), ASecX(4))
                                        W = "45*90"
                                    Case 6
                                        ASecX(1) = Int(SujiNagasa1 + 50)
                                        ASecX(2) = Int(SujiTakasa1)
                                        ASecX(3) = Int(SujiNagasa2 - 50)
                                        ASecX(4) = Int(SujiTakasa2)
                                        g.DrawLine(myPen, _
                                                           ASecX(1), ASecX(2), _
                                                           ASecX(3), ASecX(4))
                                        ASecX(1) = Int(SujiNagasa1 + 50)
                                        ASecX(2) = Int(SujiTakasa2)
                                        ASecX(3) = Int(SujiNagasa2 - 50)
                                        ASecX(4) = Int(SujiTakasa1)
                                        g.DrawLine(myPen, _
                                                           ASecX(1), ASecX(2), _
                                                           ASecX(3), ASecX(4))
                                        W = "45*90"
                                    Case 7
                                        ASecX(1) = Int(SujiNagasa1 + 50)
                                        ASecX(2) = Int(SujiTakasa1)
                                        ASecX(3) = Int(SujiNagasa2 - 50)
                                        ASecX(4) = Int(SujiTakasa2)
                                        g.DrawLine(myPen, _
                                                           ASecX(1), ASecX(2), _
                                                           ASecX(3), ASecX(4))

                                        W = "90*90"
                                    Case 8
                                        ASecX(1) = Int(SujiNagasa1 + 50)
                                        ASecX(2) = Int(SujiTakasa2)
                                        ASecX(3) = Int(SujiNagasa2 - 50)
                                        ASecX(4) = Int(SujiTakasa1)
                                        g.DrawLine(myPen, _
                                                           ASecX(1), ASecX(2), _
                                                           ASecX(3), ASecX(4))
                                        W = "90*90"
                                    Case 9
                                        ASecX(1) = Int(SujiNagasa1 + 50)
                                        ASecX(2) = Int(SujiTakasa1)
                                        ASecX(3) = Int(SujiNagasa2 - 50)
                                        ASecX(4) = Int(SujiTakasa2)
                                        g.DrawLine(myPen, _
                                                           ASecX(1), ASecX(2), _
                                                           ASecX(3), ASecX(4))
                                        ASecX(1) = Int(SujiNagasa1 + 50)
                                        ASecX(2) = Int(SujiTakasa2)
                                        ASecX(3) = Int(SujiNagasa2 - 50)
                                        ASecX(4) = Int(SujiTakasa1)
                                        g.DrawLine(myPen, _
                                                           ASecX(1), ASecX(2), _
                                                           ASecX(3), ASecX(4))
                                        W = "90*90"
                                End Select
                                ' The section label uses the same flip pair, but its Y adds half
                                ' the height instead of subtracting it. It therefore sits directly
                                ' below the centred number, toward lower Y, and the two labels
                                ' stack without overlapping.
                                g.ScaleTransform(1, -1) '上下逆転

                                sz = g.MeasureString(W, Fonts, 2000, sf)

                                l = (SujiNagasa1 + SujiNagasa2) / 2 - sz.Width / 2
                                Mojisize = (-(SujiTakasa1 + SujiTakasa2)) / 2 + sz.Height / 2
                                g.DrawString(W, Fonts, myBrush, l, Mojisize)

                                g.ScaleTransform(1, -1) '上下逆転

                            End If

                        ElseIf (CadData(j, 0) = 4 Or CadData(j, 0) = 41 Or CadData(j, 0) = 6) And CadData(j, 2) >= SinData(i, 2) - SakuzuGosa And CadData(j, 2) <= SinData(i, 2) + SakuzuGosa Then
                            myPen.Dispose()

                            If Checkカラー印刷.Checked = True Then
                                myPen = New System.Drawing.Pen(System.Drawing.Brushes.Blue)
                            Else
                                myPen = New System.Drawing.Pen(System.Drawing.Brushes.Black)
                            End If
                            myPen.Width = 30
                            If CadData(j, 8) = 1 Then
                                rec.X = Int(Val(CadData(j, 1)) - 50)
                                rec.Y = 500
                                rec.Width = 100
                                rec.Height = 2500
                                g.DrawRectangle(myPen, rec)
                            ElseIf CadData(j, 8) = 2 Then
                                rec.X = Int(Val(CadData(j, 1)) - 50)
                                rec.Y = 3300
                                rec.Width = 100
                                rec.Height = 2700
                                g.DrawRectangle(myPen, rec)

                            ElseIf CadData(j, 8) = 3 Then
                                rec.X = Int(Val(CadData(j, 1)) - 50)
                                rec.Y = 6300
                                rec.Width = 100
                                rec.Height = 2700
                                g.DrawRectangle(myPen, rec)

                            End If

                        ElseIf (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And CadData(j, 4) >= SinData(i, 2) - SakuzuGosa And CadData(j, 4) <= SinData(i, 2) + SakuzuGosa Then
                            myPen.Dispose()

                            If Checkカラー印刷.Checked = True Then
                                myPen = New System.Drawing.Pen(System.Drawing.Brushes.Blue)
                            Else
                                myPen = New System.Drawing.Pen(System.Drawing.Brushes.Black)
                            End If
                            myPen.Width = 30
                            If CadData(j, 8) = 1 Then
                                rec.X = Int(Val(CadData(j, 3)) - 50)
                                rec.Y = 500
                                rec.Width = 100
                                rec.Height = 2500
                                g.DrawRectangle(myPen, rec)
                            ElseIf CadData(j, 8) = 2 Then
                                rec.X = Int(Val(CadData(j, 3)) - 50)
                                rec.Y = 3300
                                rec.Width = 100
                                rec.Height = 2700
                                g.DrawRectangle(myPen, rec)

                            ElseIf CadData(j, 8) = 3 Then
                                rec.X = Int(Val(CadData(j, 3)) - 50)
                                rec.Y = 6300
                                rec.Width = 100
                                rec.Height = 2700
                                g.DrawRectangle(myPen, rec)

                            End If
                        End If

TUGI:
                    End If
                Next

            End If

        Next

        ' Pass two handles type-8 elements whose start point lies on the line. For each one, every
        ' element is scanned for a column of type 4 or 41 (either end) or type 6 (start) at the
        ' same X and Y within SakuzuGosa. Matches set Lin for storey 1, Nikai for storey 2 and
        ' Bangou for storey 3. The flags are reset only per type-8 element, so any one match sets
        ' a flag.
        myPen.Width = 30
        For i = 1 To SinCount
            If (JikuHyoji = 1 And SinData(i, 0) = 2 And SinData(i, 9) = YTori) Then
                '軸組図
                For j = 1 To LineCount
                    If CadData(j, 0) = 8 And CadData(j, 2) >= SinData(i, 2) - SakuzuGosa And CadData(j, 2) <= SinData(i, 2) + SakuzuGosa Then
                        Lin = 0
                        Nikai = 0
                        Bangou = 0
                        For k = 1 To LineCount

                            If CadData(k, 8) = 1 And (CadData(k, 0) = 4 Or _
                            CadData(k, 0) = 41) _
                            And CadData(k, 1) >= CadData(j, 1) - SakuzuGosa And CadData(k, 1) <= CadData(j, 1) + SakuzuGosa _
                            And CadData(k, 2) >= CadData(j, 2) - SakuzuGosa And CadData(k, 2) <= CadData(j, 2) + SakuzuGosa Then
                                Lin = 1
                            ElseIf CadData(k, 8) = 1 And _
                            (CadData(k, 0) = 4 Or CadData(k, 0) = 41) _
                             And CadData(k, 3) >= CadData(j, 1) - SakuzuGosa And CadData(k, 3) <= CadData(j, 1) + SakuzuGosa _
                             And CadData(k, 4) >= CadData(j, 2) - SakuzuGosa And CadData(k, 4) <= CadData(j, 2) + SakuzuGosa Then
                                Lin = 1

                            ElseIf CadData(k, 8) = 1 And CadData(k, 0) = 6 _
                            And CadData(k, 1) >= CadData(j, 1) - SakuzuGosa And CadData(k, 1) <= CadData(j, 1) + SakuzuGosa _
                            And CadData(k, 2) >= CadData(j, 2) - SakuzuGosa And CadData(k, 2) <= CadData(j, 2) + SakuzuGosa Then
                                Lin = 1

                            End If
                            If CadData(k, 8) = 2 And (CadData(k, 0) = 4 Or CadData(k, 0) = 41) _
                            And CadData(k, 1) >= CadData(j, 1) - SakuzuGosa And CadData(k, 1) <= CadData(j, 1) + SakuzuGosa _
                           And CadData(k, 2) >= CadData(j, 2) - SakuzuGosa And CadData(k, 2) <= CadData(j, 2) + SakuzuGosa Then
                                Nikai = 1
                            ElseIf CadData(k, 8) = 2 And (CadData(k, 0) = 4 Or CadData(k, 0) = 41) _
                             And CadData(k, 3) >= CadData(j, 1) - SakuzuGosa And CadData(k, 3) <= CadData(j, 1) + SakuzuGosa _
                             And CadData(k, 4) >= CadData(j, 2) - SakuzuGosa And CadData(k, 4) <= CadData(j, 2) + SakuzuGosa Then
                                Nikai = 1

                            ElseIf CadData(k, 8) = 2 And CadData(k, 0) = 6 _
                                   And CadData(k, 1) >= CadData(j, 1) - SakuzuGosa And CadData(k, 1) <= CadData(j, 1) + SakuzuGosa _
                                   And CadData(k, 2) >= CadData(j, 2) - SakuzuGosa And CadData(k, 2) <= CadData(j, 2) + SakuzuGosa Then
                                Nikai = 1
                            End If
                            If CadData(k, 8) = 3 And (CadData(k, 0) = 4 Or CadData(k, 0) = 41) _
                            And CadData(k, 1) >= CadData(j, 1) - SakuzuGosa And CadData(k, 1) <= CadData(j, 1) + SakuzuGosa _
                            And CadData(k, 2) >= CadData(j, 2) - SakuzuGosa And CadData(k, 2) <= CadData(j, 2) + SakuzuGosa Then


                                Bangou = 1
                            ElseIf CadData(k, 8) = 3 And (CadData(k, 0) = 4 Or CadData(k, 0) = 41) _
                             And CadData(k, 3) >= CadData(j, 1) - SakuzuGosa And CadData(k, 3) <= CadData(j, 1) + SakuzuGosa _
                             And CadData(k, 4) >= CadData(j, 2) - SakuzuGosa And CadData(k, 4) <= CadData(j, 2) + SakuzuGosa Then
                                Bangou = 1

                            ElseIf CadData(k, 8) = 3 And CadData(k, 0) = 6 _
                                   And CadData(k, 1) >= CadData(j, 1) - SakuzuGosa And CadData(k, 1) <= CadData(j, 1) + SakuzuGosa _
                                   And CadData(k, 2) >= CadData(j, 2) - SakuzuGosa And CadData(k, 2) <= CadData(j, 2) + SakuzuGosa Then
                                Bangou = 1

                            End If

                        Next

                        ' With Kaidate 1 only Lin and Nikai count; with Kaidate 2 all three flags
                        ' count. Each listed combination fills a 100-wide bar centred on the
                        ' element X over the covered storeys. For example, X 1820 with both
                        ' storeys set gives rectangle X 1770, Y 500, height 5500, reaching Y 6000.
                        ' Combinations not listed, such as no flags set, draw nothing.
                        If Kaidate = 1 And Lin = 1 And Nikai = 1 Then
                            ' ↑↑↑1階も2階も耐震壁の場合

                            If Checkカラー印刷.Checked = True Then
                                myBrush = New SolidBrush(Color.Red)
                            Else
                                myBrush = New SolidBrush(Color.Black)
                            End If

                            rec.X = Int(Val(CadData(j, 1)) - 50)
                            rec.Y = 500
                            rec.Width = 100
                            rec.Height = 5500

                            g.FillRectangle(myBrush, rec)

                        ElseIf Kaidate = 1 And Lin = 0 And Nikai = 1 Then
                            ' ↑↑↑2階のみ耐震壁

                            If Checkカラー印刷.Checked = True Then
                                myBrush = New SolidBrush(Color.Red)
                            Else
                                myBrush = New SolidBrush(Color.Black)
                            End If

                            rec.X = Int(Val(CadData(j, 1)) - 50)
                            rec.Y = 3000
                            rec.Width = 100
                            rec.Height = 3000

                            g.FillRectangle(myBrush, rec)

                        ElseIf Kaidate = 1 And Lin = 1 And Nikai = 0 Then
                            ' ↑↑↑1階が耐震壁

                            If Checkカラー印刷.Checked = True Then
                                myBrush = New SolidBrush(Color.Red)
                            Else
                                myBrush = New SolidBrush(Color.Black)
                            End If

                            rec.X = Int(Val(CadData(j, 1)) - 50)
                            rec.Y = 500
                            rec.Width = 100
                            rec.Height = 2800

                            g.FillRectangle(myBrush, rec)


                        ElseIf Kaidate = 2 And Lin = 1 And Nikai = 1 And Bangou = 1 Then
                            ' ↑↑↑すべてが耐震壁

                            If Checkカラー印刷.Checked = True Then
                                myBrush = New SolidBrush(Color.Red)
                            Else
                                myBrush = New SolidBrush(Color.Black)
                            End If

                            rec.X = Int(Val(CadData(j, 1)) - 50)
                            rec.Y = 500
                            rec.Width = 100
                            rec.Height = 8500

                            g.FillRectangle(myBrush, rec)

                        ElseIf Kaidate = 2 And Lin = 0 And Nikai = 1 And Bangou = 1 Then
                            ' ↑↑↑2階立の上が耐震壁/下の階が非耐震壁

                            If Checkカラー印刷.Checked = True Then
                                myBrush = New SolidBrush(Color.Red)
                            Else
                                myBrush = New SolidBrush(Color.Black)
                            End If

                            rec.X = Int(Val(CadData(j, 1)) - 50)
                            rec.Y = 3000
                            rec.Width = 100
                            rec.Height = 6000

                            g.FillRectangle(myBrush, rec)

                        ElseIf Kaidate = 2 And Lin = 1 And Nikai = 1 And Bangou = 0 Then
                            ' ↑↑↑2階立の上が非耐震壁/下の階が耐震壁
                            If Checkカラー印刷.Checked = True Then
                                myBrush = New SolidBrush(Color.Red)
                            Else
                                myBrush = New SolidBrush(Color.Black)
                            End If

                            rec.X = Int(Val(CadData(j, 1)) - 50)
                            rec.Y = 500
                            rec.Width = 100
                            rec.Height = 5500

                            g.FillRectangle(myBrush, rec)

                        ElseIf Kaidate = 2 And Lin = 1 And Nikai = 0 And Bangou = 1 Then
                            ' ↑↑↑1階と3階が耐震壁

                            If Checkカラー印刷.Checked = True Then
                                myBrush = New SolidBrush(Color.Red)
                            Else
                                myBrush = New SolidBrush(Color.Black)
                            End If

                            rec.X = Int(Val(CadData(j, 1)) - 50)
                            rec.Y = 500
                            rec.Width = 100
                            rec.Height = 2800

                            g.FillRectangle(myBrush, rec)

                            rec.X = Int(Val(CadData(j, 1)) - 50)
                            rec.Y = 6000
                            rec.Width = 100
                            rec.Height = 3000

                            g.FillRectangle(myBrush, rec)


                        End If
                    End If

                Next

            End If

        Next


        ' Pass three fills type-9 elements whose start point lies on the line. Each bar is 100
        ' wide at the start X, over the storey band from column 8: blue-violet when colour
        ' printing is checked, grey otherwise. Other storey values draw nothing.
        myPen.Width = 30
        For i = 1 To SinCount
            If (JikuHyoji = 1 And SinData(i, 0) = 2 And SinData(i, 9) = YTori) Then
                '軸組図
                For j = 1 To LineCount
                    If CadData(j, 0) = 9 And CadData(j, 8) = 1 And CadData(j, 2) >= SinData(i, 2) - SakuzuGosa And CadData(j, 2) <= SinData(i, 2) + SakuzuGosa Then

                        If Checkカラー印刷.Checked = True Then
                            myBrush = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                        Else
                            myBrush = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(128, 128, 128)))
                        End If

                        rec.X = Int(Val(CadData(j, 1)) - 50)
                        rec.Y = 500
                        rec.Width = 100
                        rec.Height = 2500

                        g.FillRectangle(myBrush, rec)


                    ElseIf CadData(j, 0) = 9 And CadData(j, 8) = 2 And CadData(j, 2) >= SinData(i, 2) - SakuzuGosa And CadData(j, 2) <= SinData(i, 2) + SakuzuGosa Then

                        If Checkカラー印刷.Checked = True Then
                            myBrush = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))

                        Else
                            myBrush = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(128, 128, 128)))

                        End If

                        rec.X = Int(Val(CadData(j, 1)) - 50)
                        rec.Y = 3300
                        rec.Width = 100
                        rec.Height = 2700

                        g.FillRectangle(myBrush, rec)

                    ElseIf CadData(j, 0) = 9 And CadData(j, 8) = 3 And CadData(j, 2) >= SinData(i, 2) - SakuzuGosa And CadData(j, 2) <= SinData(i, 2) + SakuzuGosa Then

                        If Checkカラー印刷.Checked = True Then
                            myBrush = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                        Else
                            myBrush = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(128, 128, 128)))

                        End If

                        rec.X = Int(Val(CadData(j, 1) - 50))
                        rec.Y = 6300
                        rec.Width = 100
                        rec.Height = 2700

                        g.FillRectangle(myBrush, rec)

                    End If

                Next

            End If

        Next
        myPen.Dispose()
        myBrush.Dispose()
        myHatch.Dispose()
        '2006/04/04 MOD START
        g.ScaleTransform(1 / GridBairitu, -1 / GridBairitu)

        ' The vertical shift depends on the print settings. With SmollPrint 1 it is 50 when
        ' SyuturyokuHoko is 1 and 185 otherwise; without SmollPrint it is 85, always plus PTop.
        ' For example, PrWidth 800, PTop 20 and no SmollPrint give a shift of (-400, -105).
        If SmollPrint = 1 Then
            If SyuturyokuHoko = 1 Then
                g.TranslateTransform(-PrWidth / 2, -50 - PTop)
            Else
                g.TranslateTransform(-PrWidth / 2, -185 - PTop)
            End If
        Else
            g.TranslateTransform(-PrWidth / 2, -85 - PTop)
        End If
        '2006/04/04 MOD START
        System.Threading.Thread.Sleep(100)
        System.Windows.Forms.Application.DoEvents()

    End Sub


End Class
