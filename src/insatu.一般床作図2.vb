' Prints the floor areas of the current storey onto a Graphics surface in three passes over the
' shared CadData rows, all filtered by column 8 equal to MMkai and grouped by column 9.
' Axis-aligned rectangles (type 2, column 11 zero) come first, then four-point polygons (type 2,
' column 11 nonzero), then triangles (type 5), which is the only pass that writes back into
' CadData. Before drawing, a check of PTypeChk, helper processes, a work file and stored settings
' decides whether the form closes. Each pass runs only when PTypeChk is in the accepted set or its
' own PrintkakuninChk value matches. Each drawn shape gets a white fill, a 20-unit outline, an
' optional hatch and a centred room name.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pens, brushes and fonts are recreated per shape, and the previous object is disposed each
    ''' time before it is replaced so that GDI handles do not pile up across many rooms.
    ''' </summary>
    Private Sub 一般床作図2(ByVal g As System.Drawing.Graphics)

        '***************************************************************
        '*   一般床　　　　　　　　　　　　　床の作図　　　　　　      *
        '***************************************************************

        Dim PENP As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' Reused as the room-name text brush. In the rectangle pass it ends up blue or black,
        ' matching the outline.
        Dim PG1 As New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))  'Filling color
        ' Diagonal black-on-white hatch laid over rooms whose name column holds "Bal" while
        ' BalPriChk is False.
        Dim HatchBrush1 As New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.ForwardDiagonal, System.Drawing.Color.Black, System.Drawing.Color.White)

        ' Only a starting value. Each pass recomputes FSize from GridBairitu before the label font
        ' is built.
        Dim FSize As Single = 9
        Dim FONTY2 As Font = New Font(InsatuFont, FSize, FontStyle.Regular)

        Dim p As Rectangle
        Dim x1 As Single
        Dim y1 As Single
        Dim ii As Integer
        Dim HJC As Integer
        Dim HJC2 As Integer
        Dim TIPS7 As String
        Dim TIME_N As Date
        Dim TIME_CHK3 As String

        ' Default StringFormat, used only to measure label text so it can be centred.
        Dim FONTType As New System.Drawing.StringFormat

        Dim FONTHani As SizeF
        Dim PJC As Integer = 0

        Dim Ipro1 As System.Diagnostics.Process
        Dim Ipro2 As System.Diagnostics.Process
        Dim byData() As Byte
        Dim Key As Microsoft.Win32.RegistryKey
        Dim AA_Point As Point
        Dim BB_Point As Point
        Dim CC_Point As Point

        Dim ai As Integer()
        Dim AllPro As System.Diagnostics.Process()
        Dim jj1 As Integer
        Dim AllPro2 As System.Diagnostics.Process()
        Dim jj2 As Integer

        ' Placeholder points. The array is ReDim'ed to four or three vertices before any polygon
        ' is drawn.
        Dim PG2_POINT() As Point = {New Point(-3000, -3000), New Point(-1000, -3000), New Point(-2500, -500)}
        ' d and h hold the integer-truncated X and Y of each vertex; index 3 is used only by the
        ' quadrilateral pass.
        Dim d(3) As Single
        Dim h(3) As Single

        ' Any runtime error, such as a bad Base64 string or a missing registry value, makes
        ' execution continue at the next statement instead of aborting the print.
        On Error Resume Next

        'Check if the SP was not used.
        If PTypeChk <> 1 Then

            ' This branch is taken when either helper executable sits beside the application.
            ' Otherwise the check falls back to stored settings and the registry.
            If Dir$(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir$(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then

                ' Without the work file PTypeChk stays 1, so the form is closed by the check
                ' below.
                If Dir$(TempPath & "Ta5work.DAT") = "" Then
                    PTypeChk = 1
                Else
                    ' The work file is read as three lines in fixed order: a diagnosis-type label,
                    ' then USBID, then a date stored into TIME_N.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    TIPS7 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    TIME_N = LineInput(fileNO)
                    ' FileClose takes an array of file numbers, so the single handle is wrapped in
                    ' a one-element array.
                    ReDim ai(0)
                    ai(0) = fileNO
                    FileClose(ai)
                    If TIPS7 = "一般耐震診断" Then

                        ' PTypeChk is first set to 1. It is raised only if the matching helper
                        ' process is found and the dates agree.
                        AllPro = Process.GetProcesses()
                        PTypeChk = 1

                        For jj1 = 0 To AllPro.Length - 1
                            Ipro1 = AllPro(jj1)

                            If Ipro1.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff in days below 1 in absolute value means Datechk and
                                ' TIME_N fall on the same calendar day. A one-day gap leaves
                                ' PTypeChk at 1.
                                If Math.Abs(DateDiff("d", Datechk, TIME_N)) < 1 Then
                                    PTypeChk = 859746220
                                End If
                                ' The scan stops at the first process with the matching name,
                                ' whatever the date test gave.
                                Exit For
                            End If
                        Next   'jj1
                    ElseIf TIPS7 = "精密耐震診断" Then

                        AllPro2 = Process.GetProcesses()
                        PTypeChk = 1

                        For jj2 = 0 To AllPro2.Length - 1
                            Ipro2 = AllPro2(jj2)
                            If Ipro2.ProcessName = "Ta5HspCk2" Then

                                If Math.Abs(DateDiff("d", Datechk, TIME_N)) < 1 Then
                                    PTypeChk = 859746225
                                End If
                                Exit For
                            End If
                        Next   'jj2
                    Else
                        ' Any other label in the work file leaves PTypeChk at 1.
                        PTypeChk = 1
                    End If
                End If
            Else
                ' An empty stored value closes the form. Because of On Error Resume Next, the
                ' decode steps that follow still run.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")

                If PASSWORD1 = "" Then
                    Close()
                End If
                ' Stored values are Base64-encoded UTF-8 text and are decoded back to strings
                ' here.
                byData = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(byData)
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    byData = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(byData)
                End If
                Time_PASSWORD(0) = ""
                TIME_CHK3 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                ' Only settings exactly four characters long contribute. Mid takes TegWbb
                ' characters starting at position TegWbb, and the pieces from the four settings
                ' are appended in order.
                If Len(TIME_CHK3) = 4 Then
                    Time_PASSWORD(0) = Mid(TIME_CHK3, TegWbb, TegWbb)
                End If
                TIME_CHK3 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(TIME_CHK3) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TIME_CHK3, TegWbb, TegWbb)
                End If
                TIME_CHK3 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(TIME_CHK3) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TIME_CHK3, TegWbb, TegWbb)
                End If
                TIME_CHK3 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(TIME_CHK3) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TIME_CHK3, TegWbb, TegWbb)
                End If

                Time_PASSWORD(3) = ""
                ' Time_PASSWORD(3) is built the same way from four values under the abkTaPw key of
                ' the current user. It stays empty when that key is absent.
                Key = Microsoft.Win32.Registry.CurrentUser
                Key = Key.OpenSubKey(abkTaPw)
                If Key Is Nothing Then
                Else
                    TIME_CHK3 = Key.GetValue("ProNo01")
                    If Len(TIME_CHK3) = 4 Then
                        Time_PASSWORD(3) = Mid(TIME_CHK3, TegWbb, TegWbb)
                    End If
                    TIME_CHK3 = Key.GetValue("ProNo02")
                    If Len(TIME_CHK3) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TIME_CHK3, TegWbb, TegWbb)
                    End If
                    TIME_CHK3 = Key.GetValue("ProNo03")
                    If Len(TIME_CHK3) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TIME_CHK3, TegWbb, TegWbb)
                    End If
                    TIME_CHK3 = Key.GetValue("ProNo04")
                    If Len(TIME_CHK3) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TIME_CHK3, TegWbb, TegWbb)
                    End If
                End If
                ' PTypeChk is reset to 1 so that the close check below fires unless PasswordCHK10,
                ' called only for a non-empty PASSWORD1, leaves a different value.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK10()
                End If
            End If
            If PTypeChk = 1 Then
                Close()
            End If
        End If

        ' VB's And binds tighter than Or, and the parentheses group the last two values, so
        ' TaiShindan = 1 is required only for those two. The first two values pass on their own.
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then

        Else
            ' Outside the accepted set, the whole method stops unless Siyoban5 is non-empty and
            ' PrintkakuninChk9 equals 42.
            If Siyoban5 = "" Or PrintkakuninChk9 <> 42 Then Exit Sub
        End If

        ' Both the rectangle and polygon passes sit inside this test. With no lines or no type-2
        ' groups, control goes straight to the triangle pass.
        If LineCount <> 0 And Kaku4Count <> 0 Then

            For ii = 1 To Kaku4Count

                ' PJC counts the matching rows of group ii. Only the first four take part, because
                ' counts of five or more fall through every branch of this pass.
                PJC = 0
                For HJC = 1 To LineCount

                    ' Rectangle rows are type 2 with column 11 equal to 0. Columns 1 to 4 hold the
                    ' two endpoints of one edge.
                    If CadData(HJC, 9) = ii And CadData(HJC, 8) = MMkai And CadData(HJC, 0) = 2 And CadData(HJC, 11) = 0 Then
                        PJC = PJC + 1
                        If PJC = 1 Then
                            ' The first edge seeds the bounding box with its endpoints sorted. For
                            ' example, (100,200)-(50,300) gives wxx1=50, wxx2=100, wyy1=200,
                            ' wyy2=300.
                            If CadData(HJC, 1) <= CadData(HJC, 3) Then
                                wxx1 = CadData(HJC, 1)
                                wxx2 = CadData(HJC, 3)
                            Else
                                wxx2 = CadData(HJC, 1)
                                wxx1 = CadData(HJC, 3)
                            End If
                            If CadData(HJC, 2) <= CadData(HJC, 4) Then
                                wyy1 = CadData(HJC, 2)
                                wyy2 = CadData(HJC, 4)
                            Else
                                wyy2 = CadData(HJC, 2)
                                wyy1 = CadData(HJC, 4)
                            End If

                        ElseIf PJC = 2 Or PJC = 3 Or PJC = 4 Then
                            ' Edges two to four only widen the box, so the result is the min/max
                            ' of all eight endpoint coordinates whatever their order.
                            If CadData(HJC, 1) <= CadData(HJC, 3) Then
                                If wxx1 > CadData(HJC, 1) Then
                                    wxx1 = CadData(HJC, 1)
                                End If
                                If wxx2 < CadData(HJC, 3) Then
                                    wxx2 = CadData(HJC, 3)
                                End If
                            Else
                                If wxx1 > CadData(HJC, 3) Then
                                    wxx1 = CadData(HJC, 3)
                                End If
                                If wxx2 < CadData(HJC, 1) Then
                                    wxx2 = CadData(HJC, 1)
                                End If
                            End If
                            If CadData(HJC, 2) <= CadData(HJC, 4) Then
                                If wyy1 > CadData(HJC, 2) Then
                                    wyy1 = CadData(HJC, 2)
                                End If
                                If wyy2 < CadData(HJC, 4) Then
                                    wyy2 = CadData(HJC, 4)
                                End If
                            Else
                                If wyy1 > CadData(HJC, 4) Then
                                    wyy1 = CadData(HJC, 4)
                                End If
                                If wyy2 < CadData(HJC, 2) Then
                                    wyy2 = CadData(HJC, 2)
                                End If
                            End If
                            ' The rectangle is drawn once the fourth edge has extended the box.
                            ' Val parses the stored coordinate text, and Int truncates it to whole
                            ' units.
                            If PJC = 4 Then
                                p.X = Int(Val(wxx1))
                                p.Y = Int(Val(wyy1))
                                p.Width = Int(Math.Abs(Val(wxx1) - Val(wxx2)))
                                p.Height = Int(Math.Abs(Val(wyy1) - Val(wyy2)))
                                PG1.Dispose()
                                PG1 = New System.Drawing.SolidBrush(System.Drawing.Color.White)
                                ' The white fill is skipped when GRIDinsatuCHK is set, so grid
                                ' lines beneath stay visible.
                                If GRIDinsatuCHK Then Else g.FillRectangle(PG1, p)
                                If Checkカラー印刷.Checked = True Then
                                    ' The hatch is drawn before the outline, so the outline stays
                                    ' on top.
                                    If CadData(HJC, 5) = "Bal" And BalPriChk = False Then
                                        HatchBrush1.Dispose()
                                        HatchBrush1 = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.ForwardDiagonal, System.Drawing.Color.Black, System.Drawing.Color.White)
                                        g.FillRectangle(HatchBrush1, p)
                                    End If
                                    PG1.Dispose()
                                    ' In colour mode PG1 becomes the same blue as the outline, and
                                    ' the room name drawn later uses it.
                                    PG1 = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                                    PENP.Dispose()
                                    PENP = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                                    PENP.Width = 20
                                    g.DrawRectangle(PENP, p) '青い色
                                Else
                                    If CadData(HJC, 5) = "Bal" And BalPriChk = False Then
                                        HatchBrush1.Dispose()
                                        HatchBrush1 = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.ForwardDiagonal, System.Drawing.Color.Black, System.Drawing.Color.White)
                                        g.FillRectangle(HatchBrush1, p)
                                    End If
                                    PG1.Dispose()
                                    PG1 = New System.Drawing.SolidBrush(System.Drawing.Color.Black)
                                    PENP.Dispose()
                                    PENP = New Pen(Brushes.Black)  '黒い色
                                    PENP.Width = 20
                                    g.DrawRectangle(PENP, p) '黒い色
                                End If

                                ' Label size shrinks with the grid scale. For example, GridBairitu
                                ' 1 gives 800/2 = 400, and with HeimenBairitu 1.4 that becomes
                                ' Fix(285.7) = 285.
                                FSize = 800 / (1 + GridBairitu)

                                If HeimenBairitu = 1.4 Then
                                    FSize = Fix(FSize / 1.4)
                                End If

                                FONTY2.Dispose()
                                ' When the print font setting is the Gothic face, its proportional
                                ' Gothic variant is used. Any other setting uses the proportional
                                ' Mincho face.
                                If InsatuFont = "ＭＳ ゴシック" Then
                                    FONTY2 = New Font("ＭＳ Ｐゴシック", FSize, FontStyle.Regular)
                                Else
                                    FONTY2 = New Font("ＭＳ Ｐ明朝", FSize, FontStyle.Regular)
                                End If
                                ' A value of 1 in column 14 suppresses the room name for this
                                ' shape.
                                If CadData(HJC, 14) <> 1 Then
                                    ' Flipping Y makes text render upright on the flipped drawing
                                    ' surface, which is why the label's Y is negated below.
                                    g.ScaleTransform(1.0F, -1.0F)   '単位の変更()
                                    If Check室名表示.Checked Then
                                        W = CadData(HJC, 5)
                                        FONTHani = g.MeasureString(W, FONTY2, 2000, FONTType)
                                        ' The label is centred on the box: for X from 50 to 100
                                        ' the centre is Int(75) minus half the measured text
                                        ' width.
                                        x1 = (Int((Val(wxx1) + Val(wxx2)) / 2.0#)) - (FONTHani.Width / 2)
                                        y1 = -(Int((Val(wyy1) + Val(wyy2)) / 2.0#)) - (FONTHani.Height / 2)
                                        g.DrawString(W, FONTY2, PG1, x1, y1)
                                    End If

                                    ' The second flip undoes the first, so later shapes are drawn
                                    ' in the original orientation. Both flips must stay paired.
                                    g.ScaleTransform(1.0F, -1.0F)

                                End If
                            End If
                        End If
                    End If
                Next
            Next

            '---Insert 床ハッチ　plane插入-----------------------

            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then

            Else
                ' This second gate also ends the method, so a failed PrintkakuninChk8 test skips
                ' the triangle pass as well.
                If Siyoban5 = "" Or PrintkakuninChk8 <> 19 Then Exit Sub
            End If

            For ii = 1 To Kaku4Count

                PJC = 0
                For HJC = 1 To LineCount

                    ' Polygon rows are type 2 with column 11 nonzero. Only the start point
                    ' (columns 1 and 2) of each of four edges is used as a vertex, in row order.
                    If CadData(HJC, 9) = ii And CadData(HJC, 8) = MMkai And CadData(HJC, 0) = 2 And CadData(HJC, 11) <> 0 Then
                        PJC = PJC + 1
                        If PJC = 1 Then
                            ' aaaX(4)/aaaY(4) keep a copy of the first vertex, but only indices 0
                            ' to 3 are drawn. YukaZahyo keeps the same points for label placement.
                            aaaX(0) = CadData(HJC, 1)
                            aaaY(0) = CadData(HJC, 2)
                            aaaX(4) = CadData(HJC, 1)
                            aaaY(4) = CadData(HJC, 2)
                            YukaZahyo(0, 0) = CadData(HJC, 1)
                            YukaZahyo(0, 1) = CadData(HJC, 2)
                        ElseIf PJC = 2 Then
                            aaaX(1) = CadData(HJC, 1)
                            aaaY(1) = CadData(HJC, 2)
                            YukaZahyo(1, 0) = CadData(HJC, 1)
                            YukaZahyo(1, 1) = CadData(HJC, 2)
                        ElseIf PJC = 3 Then
                            aaaX(2) = CadData(HJC, 1)
                            aaaY(2) = CadData(HJC, 2)
                            YukaZahyo(2, 0) = CadData(HJC, 1)
                            YukaZahyo(2, 1) = CadData(HJC, 2)
                        Else
                            If PJC = 4 Then
                                aaaX(3) = CadData(HJC, 1)
                                aaaY(3) = CadData(HJC, 2)
                                YukaZahyo(3, 0) = CadData(HJC, 1)
                                YukaZahyo(3, 1) = CadData(HJC, 2)
                            End If

                            For HJC2 = 0 To 3
                                d(HJC2) = Int(Val(aaaX(HJC2)))
                                h(HJC2) = Int(Val(aaaY(HJC2)))
                            Next

                            PG1.Dispose()
                            PENP.Dispose()
                            'ｶﾗｰ印刷
                            If Checkカラー印刷.Checked = True Then
                                PG1 = New System.Drawing.SolidBrush(System.Drawing.Color.White)
                                PENP = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                            Else
                                '白黒
                                PG1 = New System.Drawing.SolidBrush(Color.White)
                                PENP = New Pen(Brushes.Black)
                            End If
                            PENP.Width = 20
                            PENP.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
                            ' ReDim discards the earlier contents and leaves exactly four
                            ' vertices, so FillPolygon closes the shape from vertex 3 back to
                            ' vertex 0.
                            ReDim PG2_POINT(3)
                            AA_Point = New Point(d(0), h(0))
                            BB_Point = New Point(d(1), h(1))
                            CC_Point = New Point(d(2), h(2))
                            Dim DD_Point As Point = New Point(d(3), h(3))
                            PG2_POINT(0) = New Point(d(0), h(0))
                            PG2_POINT(1) = New Point(d(1), h(1))
                            PG2_POINT(2) = New Point(d(2), h(2))
                            PG2_POINT(3) = New Point(d(3), h(3))

                            If GRIDinsatuCHK = False Then
                                g.FillPolygon(PG1, PG2_POINT)
                            End If
                            ' As in the rectangle pass, the hatch goes between the white fill and
                            ' the outline.
                            If CadData(HJC, 5) = "Bal" And BalPriChk = False Then
                                HatchBrush1.Dispose()
                                HatchBrush1 = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.ForwardDiagonal, System.Drawing.Color.Black, System.Drawing.Color.White)
                                g.FillPolygon(HatchBrush1, PG2_POINT)
                            End If

                            g.DrawPolygon(PENP, PG2_POINT)
                            FSize = 800 / (1 + GridBairitu)

                            If HeimenBairitu = 1.4 Then
                                FSize = Fix(FSize / 1.4)
                            End If

                            FONTY2.Dispose()
                            If InsatuFont = "ＭＳ ゴシック" Then
                                FONTY2 = New Font("ＭＳ Ｐゴシック", FSize, FontStyle.Regular)
                            Else
                                FONTY2 = New Font("ＭＳ Ｐ明朝", FSize, FontStyle.Regular)
                            End If
                            If CadData(HJC, 14) <> 1 Then '--------------------------------1ならば室名表示ＯＮのため非表示
                                g.ScaleTransform(1.0F, -1.0F)   '単位の変更()
                                If Check室名表示.Checked Then
                                    W = CadData(HJC, 5)
                                    FONTHani = g.MeasureString(W, FONTY2, 2000, FONTType)
                                    ' The label is centred on the midpoint of the diagonal from
                                    ' vertex 0 to vertex 2. For example, (0,0) and (400,300) give
                                    ' (200,150) before subtracting half the text size.
                                    x1 = (Int((Val(YukaZahyo(0, 0)) + Val(YukaZahyo(2, 0))) / 2.0#)) - (FONTHani.Width / 2)
                                    y1 = -(Int((Val(YukaZahyo(0, 1)) + Val(YukaZahyo(2, 1))) / 2.0#)) - (FONTHani.Height / 2)
                                    g.DrawString(W, FONTY2, PG1, x1, y1)
                                End If
                                g.ScaleTransform(1.0F, -1.0F)

                            End If

                        End If
                    End If
                Next
            Next
        End If

        If PTypeChk = 859746225 Or PTypeChk = 759746315 Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then

        Else
            ' Outside the accepted PTypeChk set, the triangle pass runs only when PrintkakuninChk6
            ' equals 63.
            If Siyoban5 = "" Or PrintkakuninChk6 <> 63 Then Exit Sub
        End If

        If LineCount <= 0 Then GoTo STP1
        If Kaku3Count <= 0 Then GoTo STP1

        For ii = 1 To Kaku3Count
            PJC = 0
            For HJC = 1 To LineCount

                ' Triangle rows are type 5. Only the start point of each row is used, and the
                ' group number ii runs up to Kaku3Count.
                If CadData(HJC, 9) = ii And CadData(HJC, 8) = MMkai And CadData(HJC, 0) = 5 Then

                    PJC = PJC + 1

                    If PJC = 1 Then

                        aaaX(0) = CadData(HJC, 1)
                        aaaY(0) = CadData(HJC, 2)
                        aaaX(3) = CadData(HJC, 1)
                        aaaY(3) = CadData(HJC, 2)

                        ' Every matched triangle row has columns 7 and 10 overwritten with 7 and
                        ' 8. These are lasting changes to the shared CadData that other code sees
                        ' afterwards.
                        CadData(HJC, 7) = 7
                        CadData(HJC, 10) = 8

                    ElseIf PJC = 2 Then

                        aaaX(1) = CadData(HJC, 1)
                        aaaY(1) = CadData(HJC, 2)
                        CadData(HJC, 7) = 7
                        CadData(HJC, 10) = 8

                    Else
                        If PJC = 3 Then
                            aaaX(2) = CadData(HJC, 1)
                            aaaY(2) = CadData(HJC, 2)
                        End If

                        CadData(HJC, 7) = 7
                        CadData(HJC, 10) = 8

                        W = CadData(HJC, 5)
                        ' The suppression flag for this triangle comes from column 14 of the third
                        ' (or later) row and is kept in the shared SitumeiHyoji.
                        SitumeiHyoji = CadData(HJC, 14)
                        '-------------------
                        For HJC2 = 0 To 2
                            d(HJC2) = Int(Val(aaaX(HJC2)))
                            h(HJC2) = Int(Val(aaaY(HJC2)))
                        Next

                        PG1.Dispose()
                        PENP.Dispose()
                        If Checkカラー印刷.Checked = True Then

                            PG1 = New System.Drawing.SolidBrush(System.Drawing.Color.White)
                            PENP = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))

                        Else
                            PG1 = New System.Drawing.SolidBrush(Color.White)
                            PENP = New Pen(Brushes.Black)

                        End If
                        PENP.Width = 20
                        PENP.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
                        '*******
                        ReDim PG2_POINT(2)
                        AA_Point = New Point(d(0), h(0))
                        BB_Point = New Point(d(1), h(1))
                        CC_Point = New Point(d(2), h(2))
                        PG2_POINT(0) = New Point(d(0), h(0))
                        PG2_POINT(1) = New Point(d(1), h(1))
                        PG2_POINT(2) = New Point(d(2), h(2))

                        If GRIDinsatuCHK = False Then
                            g.FillPolygon(PG1, PG2_POINT)
                        End If
                        If CadData(HJC, 5) = "Bal" And BalPriChk = False Then
                            HatchBrush1.Dispose()
                            HatchBrush1 = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.ForwardDiagonal, System.Drawing.Color.Black, System.Drawing.Color.White)
                            g.FillPolygon(HatchBrush1, PG2_POINT)
                        End If

                        g.DrawPolygon(PENP, PG2_POINT)
                        FSize = 800 / (1 + GridBairitu)

                        If HeimenBairitu = 1.4 Then
                            FSize = Fix(FSize / 1.4)
                        End If

                        FONTY2.Dispose()
                        If InsatuFont = "ＭＳ ゴシック" Then
                            FONTY2 = New Font("ＭＳ Ｐゴシック", FSize, FontStyle.Regular)
                        Else
                            FONTY2 = New Font("ＭＳ Ｐ明朝", FSize, FontStyle.Regular)
                        End If
                        If SitumeiHyoji <> 1 Then '--------------------------------1ならば室名表示ＯＮのため非表示
                            g.ScaleTransform(1.0F, -1.0F)   '単位の変更()
                            If Check室名表示.Checked Then
                                W = CadData(HJC, 5)
                                FONTHani = g.MeasureString(W, FONTY2, 2000, FONTType)
                                ' The label is centred on the triangle's centroid. For example,
                                ' vertices (0,0), (300,0) and (0,300) give (100,100).
                                x1 = (Int((Val(aaaX(0)) + Val(aaaX(1)) + Val(aaaX(2))) / 3.0#)) - (FONTHani.Width / 2)
                                y1 = -(Int((Val(aaaY(0)) + Val(aaaY(1)) + Val(aaaY(2))) / 3.0#)) - (FONTHani.Height / 2)
                                g.DrawString(W, FONTY2, PG1, x1, y1)
                            End If
                            g.ScaleTransform(1.0F, -1.0F)
                        End If
                    End If
                End If
            Next
        Next
' Target of the early exits taken when there are no lines or no type-5 groups.
STP1:

    End Sub
End Class
