Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '一般床作図
    Private Sub 一般床作図(ByVal g As System.Drawing.Graphics)
        ' Draws three kinds of areas for the current floor MMkai from the shared CadData table,
        ' with rows 1 to LineCount and column 9 matched to a group index k. The kinds are
        ' rectangles (kind 2, column 11 = 0), quadrilaterals (kind 2, column 11 ≠ 0) and triangles
        ' (kind 5); each is filled white, optionally hatched, outlined and labelled. Before each
        ' kind a gate checks PTypeChk, or the Siyoban5 and PrintkakuninChk values left by
        ' ヘッダー直下壁作図, and exits when neither holds.
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        ' myPen, mybrush and myFont are swapped many times inside the loops, and each swap
        ' disposes the previous object first.
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim mybrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' This diagonal black-on-white hatch is applied over areas whose label column holds "Bal"
        ' when BalPriChk is False.
        Dim Heimenbrush As New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, Color.White)
        Dim iFontSize As Single = 9
        Dim myFont As New System.Drawing.Font(Module1.InsatuFont, iFontSize, System.Drawing.FontStyle.Regular)
        Dim atpl() As Point
        Dim sx() As Single
        Dim sy() As Single
        Dim wWk As String
        Dim YukaRect As New Rectangle
        Dim wPos1 As Single
        Dim wPos2 As Single
        Dim wSF As New System.Drawing.StringFormat
        Dim wSize As SizeF
        Dim KaisouMei As String
        Dim p1 As System.Diagnostics.Process
        Dim p2 As System.Diagnostics.Process
        Dim DateP1 As DateTime

        ReDim atpl(2)
        ' This placeholder triangle lies far outside the drawing area. Every drawing step ReDims
        ' atpl and fills it with real points before use.
        atpl(0) = New Point(-3000, -3000)                                   '位置バランス用の三角形作成
        atpl(1) = New Point(-1000, -3000)
        atpl(2) = New Point(-2500, -500)
        ReDim sx(3)
        ReDim sy(3)
        ' From here on, a runtime error anywhere in the method, such as a bad Base64 value or an
        ' unconvertible work-file date, moves on to the next statement instead of propagating.
        On Error Resume Next
        '診断ソフトチェック
        If PTypeChk <> 1 Then
            ' This mirrors the helper-process check in ヘッダー直下壁作図, except that PTypeChk is preset
            ' to 1 before each scan and the loop stops with Exit For at the first matching
            ' process.
            If Dir(Application.StartupPath + "\Ta5HspCk2.exe") <> "" _
                Or Dir(Application.StartupPath + "\Ta5HspCk1.exe") <> "" Then
                If Dir(TempPath + "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath + "Ta5work.DAT", OpenMode.Input)
                    KaisouMei = LineInput(fileNO)                       '階層名チェック
                    USBID = LineInput(fileNO)
                    ' The date line is converted implicitly on assignment. If that fails, the
                    ' error is skipped and DateP1 keeps its previous value for the same-day test.
                    DateP1 = LineInput(fileNO)
                    FileClose(fileNO)
                    If KaisouMei = "一般耐震診断" Then
                        PTypeChk = 1
                        For Each p1 In System.Diagnostics.Process.GetProcesses()
                            If (p1.ProcessName = "Ta5HspCk1") Then     '該当するプロセス名
                                '一等地チェック
                                If Math.Abs(DateDiff("d", Datechk, DateP1)) < 1 Then
                                    PTypeChk = 859746220
                                Else

                                    PTypeChk = 1
                                End If
                                Exit For
                            End If
                        Next
                    ElseIf KaisouMei = "精密耐震診断" Then
                        PTypeChk = 1
                        For Each p2 In System.Diagnostics.Process.GetProcesses()
                            If (p2.ProcessName = "Ta5HspCk2") Then     '該当するプロセス名
                                '一等地チェック
                                If Math.Abs(DateDiff("d", Datechk, DateP1)) < 1 Then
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
                Else                                                    'Ta5work.DATが存在しない
                    PTypeChk = 1
                End If
            Else                                                        '耐震診断ソフト１・２が存在しない
                ' ''まずレジストリに読み込み要求
                Module1.PASSWORD1 = Interaction.GetSetting(Module1.RG1REED, Module1.RG2REED, Module1.RG3REED)
                If Module1.PASSWORD1 = "" Then
                    Me.Close() 'キャンセルの場合はメインを終了
                End If
                ' ''複合化
                Dim resbt() As Byte = Convert.FromBase64String(Module1.PASSWORD1)
                Module1.PASSWORD1 = System.Text.Encoding.UTF8.GetString(resbt)
                Module1.PASSWORD3 = Interaction.GetSetting(Module1.RG1REED, Module1.RG2REED, Module1.RG4REED)
                If Module1.PASSWORD3 = "" Then
                Else
                    resbt = System.Convert.FromBase64String(Module1.PASSWORD3)
                    Module1.PASSWORD3 = System.Text.Encoding.UTF8.GetString(resbt)
                End If
                ' This builds the same four-piece values as the header routine: only
                ' four-character settings count, each contributing Mid(value, TegWbb, TegWbb).
                Time_PASSWORD(0) = ""
                wWk = Interaction.GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(wWk) = 4 Then
                    Time_PASSWORD(0) = Mid(wWk, TegWbb, TegWbb)
                End If
                wWk = Interaction.GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(wWk) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(wWk, TegWbb, TegWbb)
                End If
                wWk = Interaction.GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(wWk) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(wWk, TegWbb, TegWbb)
                End If
                wWk = Interaction.GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(wWk) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(wWk, TegWbb, TegWbb)
                End If

                Time_PASSWORD(3) = ""
                Dim objkey = Microsoft.Win32.Registry.CurrentUser
                objkey = objkey.OpenSubKey(abkTaPw)
                If objkey Is Nothing Then
                Else
                    wWk = objkey.GetValue("ProNo01")
                    If Len(wWk) = 4 Then
                        Time_PASSWORD(3) = Mid(wWk, TegWbb, TegWbb)
                    End If
                    wWk = objkey.GetValue("ProNo02")
                    If Len(wWk) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(wWk, TegWbb, TegWbb)
                    End If
                    wWk = objkey.GetValue("ProNo03")
                    If Len(wWk) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(wWk, TegWbb, TegWbb)
                    End If
                    wWk = objkey.GetValue("ProNo04")
                    If Len(wWk) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(wWk, TegWbb, TegWbb)
                    End If
                End If
                ' PTypeChk is forced to 1 first, so the registry path stays at 1 unless
                ' PasswordCHK10 changes it.
                PTypeChk = 1
                If Module1.PASSWORD1 <> "" Then
                    Call PasswordCHK10()
                End If
            End If
            ' Unlike the header routine, this one requests the form close whenever the check ends
            ' at 1. Close does not leave the method, so the gate below still decides whether
            ' anything is drawn.
            If PTypeChk = 1 Then
                Me.Close() 'キャンセルの場合はメインを終了
            Else
            End If
        End If

        ' Accepted codes draw everything. Otherwise drawing continues only when the header
        ' routine's watermark branch set Siyoban5 and PrintkakuninChk9 = 42. The And/Or precedence
        ' matches ヘッダー直下壁作図: the last two codes also need TaiShindan = 1.
        If PTypeChk = 859746225 Or PTypeChk = 759746315 _
            Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then                     '１・２・３・４・５階
        ElseIf Siyoban5 = "" Or PrintkakuninChk9 <> 42 Then
            Exit Sub
        End If


        ' For each rectangle group k, every line is scanned and j counts the matching segments.
        ' Only the first four matches shape the bounding box, and the drawing happens on the
        ' fourth; a group with fewer than four matches draws nothing.
        If LineCount <> 0 And Kaku4Count <> 0 Then
            For k = 1 To Kaku4Count
                j = 0
                For i = 1 To LineCount
                    If CadData(i, 9) = k And CadData(i, 8) = MMkai _
                        And CadData(i, 0) = 2 And CadData(i, 11) = 0 Then
                        j = j + 1
                        If j = 1 Then
                            ' The first segment initialises the box with endpoints ordered, so
                            ' that wxx1 ≤ wxx2 and wyy1 ≤ wyy2, whatever direction the segment was
                            ' drawn in.
                            If CadData(i, 1) <= CadData(i, 3) Then
                                wxx1 = CadData(i, 1)
                                wxx2 = CadData(i, 3)
                            Else
                                wxx2 = CadData(i, 1)
                                wxx1 = CadData(i, 3)
                            End If
                            If CadData(i, 2) <= CadData(i, 4) Then
                                wyy1 = CadData(i, 2)
                                wyy2 = CadData(i, 4)
                            Else
                                wyy2 = CadData(i, 2)
                                wyy1 = CadData(i, 4)

                            End If
                        ElseIf j = 2 Or j = 3 Or j = 4 Then
                            ' Segments two to four only widen the box. For example, (0,0)-(900,0),
                            ' (900,0)-(900,600), (900,600)-(0,600) and (0,600)-(0,0) give wxx1 0,
                            ' wxx2 900, wyy1 0 and wyy2 600.
                            If CadData(i, 1) <= CadData(i, 3) Then
                                If (wxx1 > CadData(i, 1)) Then wxx1 = CadData(i, 1)
                                If (wxx2 < CadData(i, 3)) Then wxx2 = CadData(i, 3)
                            Else
                                If (wxx1 > CadData(i, 3)) Then wxx1 = CadData(i, 3)
                                If (wxx2 < CadData(i, 1)) Then wxx2 = CadData(i, 1)
                            End If
                            If CadData(i, 2) <= CadData(i, 4) Then
                                If (wyy1 > CadData(i, 2)) Then wyy1 = CadData(i, 2)
                                If (wyy2 < CadData(i, 4)) Then wyy2 = CadData(i, 4)
                            Else
                                If (wyy1 > CadData(i, 4)) Then wyy1 = CadData(i, 4)
                                If (wyy2 < CadData(i, 2)) Then wyy2 = CadData(i, 2)
                            End If

                            If j = 4 Then
                                ' Coordinates are truncated to integers for the Rectangle, so the
                                ' example box becomes X 0, Y 0, Width 900, Height 600.
                                YukaRect.X = Int(Val(wxx1))
                                YukaRect.Y = Int(Val(wyy1))
                                YukaRect.Width = Int(System.Math.Abs(Val(wxx1) - Val(wxx2)))
                                YukaRect.Height = Int(System.Math.Abs(Val(wyy1) - Val(wyy2)))
                                'キャンセル指定ならば面積が白の面積を上書きする。
                                mybrush.Dispose()
                                mybrush = New SolidBrush(Color.White)
                                ' The white fill covers anything already drawn under the area;
                                ' when GRIDinsatuCHK is True, the fill is skipped and what lies
                                ' below stays visible.
                                If GRIDinsatuCHK = True Then

                                Else
                                    g.FillRectangle(mybrush, YukaRect)
                                End If

                                mybrush.Dispose()
                                myPen.Dispose()
                                ' Colour printing uses RGB(51, 0, 204) for the outline and label,
                                ' and monochrome uses black. The hatch is painted before the
                                ' 20-wide outline, so the outline stays on top.
                                If Checkカラー印刷.Checked = True Then
                                    If CadData(i, 5) = "Bal" And BalPriChk = False Then
                                        Heimenbrush.Dispose()
                                        Heimenbrush = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, Color.White)
                                        g.FillRectangle(Heimenbrush, YukaRect)
                                    End If
                                    mybrush = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                                    myPen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                                    myPen.Width = 20.0F
                                    g.DrawRectangle(myPen, YukaRect)
                                Else
                                    If CadData(i, 5) = "Bal" And BalPriChk = False Then
                                        Heimenbrush.Dispose()
                                        Heimenbrush = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, Color.White)
                                        g.FillRectangle(Heimenbrush, YukaRect)
                                    End If
                                    mybrush = New SolidBrush(Color.Black)
                                    myPen = New Pen(Brushes.Black)
                                    myPen.Width = 20.0F
                                    g.DrawRectangle(myPen, YukaRect)
                                End If

                                ' The label size shrinks as GridBairitu grows. For example,
                                ' GridBairitu 1 gives 800 / 2 = 400, and under HeimenBairitu 1.4
                                ' this becomes Fix(285.7) = 285.
                                iFontSize = 800 / (1 + GridBairitu)
                                If HeimenBairitu = 1.4 Then
                                    iFontSize = Fix(iFontSize / 1.4)
                                End If
                                myFont.Dispose()
                                If InsatuFont = "ＭＳ ゴシック" Then
                                    myFont = New System.Drawing.Font("ＭＳ Ｐゴシック", iFontSize, System.Drawing.FontStyle.Regular)
                                Else
                                    myFont = New System.Drawing.Font("ＭＳ Ｐ明朝", iFontSize, System.Drawing.FontStyle.Regular)
                                End If
                                ' A column 14 value of 1 hides the label. The y-axis is flipped
                                ' around DrawString and restored afterwards, so the label's y is
                                ' negated: the example box centre (450, 300) is drawn at (450,
                                ' -300), less half the measured text size.
                                If CadData(i, 14) <> 1 Then
                                    g.ScaleTransform(1, -1)
                                    W = CadData(i, 5)
                                    wSize = g.MeasureString(W, myFont, 2000, wSF)
                                    wPos1 = Int((Val(wxx1) + Val(wxx2)) / 2) - wSize.Width / 2
                                    wPos2 = -Int((Val(wyy1) + Val(wyy2)) / 2) - wSize.Height / 2
                                    g.DrawString(W, myFont, mybrush, wPos1, wPos2)
                                    g.ScaleTransform(1, -1)
                                End If
                            End If
                        End If
                    End If
                Next
            Next k
            ' The quadrilateral gate needs an accepted code or PrintkakuninChk0 = 64. Exiting here
            ' also skips the triangle section below.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 _
                Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then                     '１・２・３・４・５階
            ElseIf Siyoban5 = "" Or PrintkakuninChk0 <> 64 Then
                Exit Sub
            End If
            ' Each quadrilateral takes the start point of each of its first four matching
            ' segments, so segment order in CadData defines the corner order. The shared aaaX/aaaY
            ' and YukaZahyo arrays are overwritten for every group.
            For k = 1 To Kaku4Count
                j = 0
                For i = 1 To LineCount
                    If CadData(i, 9) = k And CadData(i, 8) = MMkai _
                        And CadData(i, 0) = 2 And CadData(i, 11) <> 0 Then
                        j = j + 1
                        If j = 1 Then
                            aaaX(0) = CadData(i, 1)
                            aaaY(0) = CadData(i, 2)
                            aaaX(4) = CadData(i, 1)
                            aaaY(4) = CadData(i, 2)

                            YukaZahyo(0, 0) = CadData(i, 1)
                            YukaZahyo(0, 1) = CadData(i, 2)
                        ElseIf j = 2 Then
                            aaaX(1) = CadData(i, 1)
                            aaaY(1) = CadData(i, 2)

                            YukaZahyo(1, 0) = CadData(i, 1)
                            YukaZahyo(1, 1) = CadData(i, 2)

                        ElseIf j = 3 Then
                            aaaX(2) = CadData(i, 1)
                            aaaY(2) = CadData(i, 2)

                            YukaZahyo(2, 0) = CadData(i, 1)
                            YukaZahyo(2, 1) = CadData(i, 2)
                        Else
                            ' The fourth corner is recorded and the shape is drawn in this branch.
                            If j = 4 Then
                                aaaX(3) = CadData(i, 1)
                                aaaY(3) = CadData(i, 2)
                                YukaZahyo(3, 0) = CadData(i, 1)
                                YukaZahyo(3, 1) = CadData(i, 2)
                            End If
                            ' STEP2　各点からデバイス座標に変換（画面座標自体またはその倍率）
                            For jj = 0 To 3
                                ' Corners are truncated to integers before building the Point
                                ' array.
                                sx(jj) = Int(Val(aaaX(jj)))
                                sy(jj) = Int(Val(aaaY(jj)))
                            Next
                            mybrush.Dispose()
                            myPen.Dispose()
                            If Checkカラー印刷.Checked = True Then
                                mybrush = New SolidBrush(Color.White)
                                myPen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                            Else
                                mybrush = New SolidBrush(Color.White)
                                myPen = New Pen(Brushes.Black)
                            End If
                            myPen.Width = 20.0F
                            myPen.DashStyle = Drawing2D.DashStyle.Solid

                            ReDim atpl(3)
                            atpl(0) = New Point(sx(0), sy(0))
                            atpl(1) = New Point(sx(1), sy(1))
                            atpl(2) = New Point(sx(2), sy(2))
                            atpl(3) = New Point(sx(3), sy(3))
                            'キャンセル指定ならば面積が白の面積を上書きする。
                            If GRIDinsatuCHK = True Then
                            Else
                                ' As for rectangles, GRIDinsatuCHK decides whether the white fill
                                ' hides what is underneath.
                                g.FillPolygon(mybrush, atpl)
                            End If

                            If CadData(i, 5) = "Bal" And BalPriChk = False Then
                                Heimenbrush.Dispose()
                                Heimenbrush = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, Color.White)
                                g.FillPolygon(Heimenbrush, atpl)
                            End If
                            g.DrawPolygon(myPen, atpl)

                            mybrush.Dispose()
                            myPen.Dispose()
                            If Checkカラー印刷.Checked = True Then
                                mybrush = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                                myPen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                            Else
                                mybrush = New SolidBrush(Color.Black)
                                myPen = New Pen(Brushes.Black)
                            End If

                            iFontSize = 800 / (1 + GridBairitu)
                            If HeimenBairitu = 1.4 Then
                                iFontSize = Fix(iFontSize / 1.4)
                            End If
                            myFont.Dispose()
                            If InsatuFont = "ＭＳ ゴシック" Then
                                myFont = New System.Drawing.Font("ＭＳ Ｐゴシック", iFontSize, System.Drawing.FontStyle.Regular)
                            Else
                                myFont = New System.Drawing.Font("ＭＳ Ｐ明朝", iFontSize, System.Drawing.FontStyle.Regular)
                            End If
                            If CadData(i, 14) <> 1 Then
                                g.ScaleTransform(1, -1)
                                W = CadData(i, 5)
                                wSize = g.MeasureString(W, myFont, 2000, wSF)
                                ' The label is centred on the midpoint of corners 0 and 2. For
                                ' example, corners (0,0) and (900,600) give the centre (450, 300),
                                ' drawn at y -300 under the flip.
                                wPos1 = Int((Val(YukaZahyo(0, 0)) + Val(YukaZahyo(2, 0))) / 2) - wSize.Width / 2
                                wPos2 = -Int((Val(YukaZahyo(0, 1)) + Val(YukaZahyo(2, 1))) / 2) - wSize.Height / 2
                                g.DrawString(W, myFont, mybrush, wPos1, wPos2)
                                g.ScaleTransform(1, -1)
                            End If

                        End If
                    End If
                Next
            Next k

        End If
        '間仕切壁
        If PTypeChk = 859746225 Or PTypeChk = 759746315 _
            Or (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then                     '１・２・３・４・５階
        ElseIf Siyoban5 = "" Or PrintkakuninChk7 <> 57 Then
            ' The triangle gate needs an accepted code or PrintkakuninChk7 = 57. It is checked
            ' even when no rectangles or quadrilaterals exist.
            Exit Sub
        End If

        ' Triangle groups run up to Kaku3Count and match kind 5 lines on the current floor. The
        ' start points of the first three matches become the corners.
        If LineCount > 0 And Kaku3Count > 0 Then
            For k = 1 To Kaku3Count
                j = 0
                For i = 1 To LineCount
                    If CadData(i, 9) = k And CadData(i, 8) = MMkai _
                        And CadData(i, 0) = 5 Then
                        j = j + 1
                        If j = 1 Then
                            aaaX(0) = CadData(i, 1)
                            aaaY(0) = CadData(i, 2)
                            aaaX(3) = CadData(i, 1)
                            aaaY(3) = CadData(i, 2)
                            ' Each matched kind 5 line has CadData columns 7 and 10 overwritten
                            ' with 7 and 8. This changes the shared table for any routine that
                            ' reads it afterwards.
                            CadData(i, 7) = 7
                            CadData(i, 10) = 8
                        ElseIf j = 2 Then
                            aaaX(1) = CadData(i, 1)
                            aaaY(1) = CadData(i, 2)
                            CadData(i, 7) = 7
                            CadData(i, 10) = 8
                        Else
                            If j = 3 Then
                                aaaX(2) = CadData(i, 1)
                                aaaY(2) = CadData(i, 2)
                            End If
                            CadData(i, 7) = 7
                            CadData(i, 10) = 8

                            W = CadData(i, 5)

                            ' The label-hide flag from column 14 is kept in the shared
                            ' SitumeiHyoji rather than read again from CadData.
                            SitumeiHyoji = CadData(i, 14)

                            ' STEP2　各点からデバイス座標に変換（画面座標自体またはその倍率）
                            For jj = 0 To 2
                                ' Only three corners are converted here, and the Point array is
                                ' resized to three elements before drawing.
                                sx(jj) = Int(Val(aaaX(jj)))
                                sy(jj) = Int(Val(aaaY(jj)))
                            Next

                            mybrush.Dispose()
                            myPen.Dispose()
                            If Checkカラー印刷.Checked = True Then
                                mybrush = New SolidBrush(Color.White)
                                myPen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                            Else
                                mybrush = New SolidBrush(Color.White)
                                myPen = New Pen(Brushes.Black)
                            End If
                            myPen.Width = 20.0F
                            myPen.DashStyle = Drawing2D.DashStyle.Solid

                            ReDim atpl(2)
                            atpl(0) = New Point(sx(0), sy(0))
                            atpl(1) = New Point(sx(1), sy(1))
                            atpl(2) = New Point(sx(2), sy(2))
                            'キャンセル指定ならば面積が白の面積を上書きする。
                            If GRIDinsatuCHK = True Then
                            Else
                                g.FillPolygon(mybrush, atpl)
                            End If


                            If CadData(i, 5) = "Bal" And BalPriChk = False Then
                                Heimenbrush.Dispose()
                                Heimenbrush = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, Color.White)
                                g.FillPolygon(Heimenbrush, atpl)
                            End If
                            g.DrawPolygon(myPen, atpl)

                            mybrush.Dispose()
                            myPen.Dispose()
                            If Checkカラー印刷.Checked = True Then
                                mybrush = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                                myPen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                            Else
                                mybrush = New SolidBrush(Color.Black)
                                myPen = New Pen(Brushes.Black)
                            End If

                            iFontSize = 800 / (1 + GridBairitu)
                            If HeimenBairitu = 1.4 Then
                                iFontSize = Fix(iFontSize / 1.4)
                            End If
                            myFont.Dispose()
                            If InsatuFont = "ＭＳ ゴシック" Then
                                myFont = New System.Drawing.Font("ＭＳ Ｐゴシック", iFontSize, System.Drawing.FontStyle.Regular)
                            Else
                                myFont = New System.Drawing.Font("ＭＳ Ｐ明朝", iFontSize, System.Drawing.FontStyle.Regular)
                            End If
                            If SitumeiHyoji <> 1 Then
                                g.ScaleTransform(1, -1)
                                W = CadData(i, 5)
                                wSize = g.MeasureString(W, myFont, 2000, wSF)
                                ' The label is centred on the triangle's centroid, with Int
                                ' truncation. For example, corners (0,0), (300,0) and (0,600) give
                                ' (100, 200), drawn at y -200 under the flip.
                                wPos1 = Int((Val(aaaX(0)) + Val(aaaX(1)) + Val(aaaX(2))) / 3) - wSize.Width / 2
                                wPos2 = -Int((Val(aaaY(0)) + Val(aaaY(1)) + Val(aaaY(2))) / 3) - wSize.Height / 2
                                g.DrawString(W, myFont, mybrush, wPos1, wPos2)
                                g.ScaleTransform(1, -1)
                            End If

                        End If
                    End If
                Next
            Next k

        End If

    End Sub

End Class
