' Draws the rubber-band preview on the screen for the current drawing or editing mode of
' main_bord. The preview is a single segment, a rectangle, lines to a stored point, or shapes
' built from stored offset points moved to the cursor. DrawRubberLine converts and scales both
' points, then a chain of mode checks either draws at once or jumps to one of several labelled
' blocks, and each block ends with Exit Sub. It reads form-level state (the mode, option flags and
' the stored point arrays) and rescales some of those arrays in place only while KakudaiKaisu is
' 0. Every shape is drawn with ControlPaint reversible calls, so repeating a call with the same
' points and state inverts the same pixels back.
Imports System.Data.OleDb

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' pt1 and pt2 arrive in main_bord client coordinates and are passed ByVal, so the conversion
    ''' and scaling below change only local copies; vPpt holds the two ends of one offset line.
    ''' </summary>
    Private Sub DrawRubberLine(ByVal pt1 As Point, ByVal pt2 As Point)
        Dim rect As Rectangle
        Dim a As Single
        Dim vPpt(1) As Point
        Dim ItG As Integer
        Dim WK1 As Integer
        ' a stays 0 when HyojiKakudairitu is outside 1 to 5, and then every converted point is
        ' multiplied down to (0,0).
        a = 0

        ' The display step maps linearly to a = 1 + (step - 1) x 0.25, so step 3 gives 1.5.
        If HyojiKakudairitu = 1 Then
            a = 1.0
        ElseIf HyojiKakudairitu = 2 Then
            a = 1.25
        ElseIf HyojiKakudairitu = 3 Then
            a = 1.5
        ElseIf HyojiKakudairitu = 4 Then
            a = 1.75
        ElseIf HyojiKakudairitu = 5 Then
            a = 2.0
        End If

        ' ControlPaint reversible methods take screen coordinates, so the conversion has to come
        ' before the scaling.
        pt1 = main_bord.PointToScreen(pt1)
        pt2 = main_bord.PointToScreen(pt2)

        ' Point fields are Integer, so each product is rounded on assignment: X = 101 at a = 1.25
        ' gives 126.25, stored as 126.
        pt1.X = pt1.X * a
        pt1.Y = pt1.Y * a
        pt2.X = pt2.X * a
        pt2.Y = pt2.Y * a

        ' Order matters here: DXF_IdoChk and HojoHensyu override every WorkStyle and draw only the
        ' plain segment, and ToolStrip拡大２ being checked wins over any mode and draws a rectangle.
        If DXF_IdoChk = True Then
            GoTo SENGen
        ElseIf HojoHensyu > 0 Then
            GoTo SENGen
        ElseIf ToolStrip拡大２.Checked = True Then
            GoTo Hukusu_R
        ElseIf WorkStyle = 0 Or WorkStyle = 6 Or (WorkStyle >= 8 And WorkStyle < 18) Or (WorkStyle > 37 And WorkStyle < 48) Or WorkStyle = 20 Or (WorkStyle > 24 And WorkStyle < 31) Or WorkStyle = 34 Or (WorkStyle > 48 And WorkStyle < 69) Or WorkStyle = 37 Or WorkStyle = 69 Or WorkStyle = 111 Then
            ControlPaint.DrawReversibleLine(pt1, pt2, Color.Aqua) '直線
        ElseIf WorkStyle = 7 Then
            ' ptTotyu is scaled only while KakudaiKaisu is 0, and setting the flag to 1 stops
            ' later calls from scaling it again, so 100 at a = 1.5 stays 150 instead of becoming
            ' 225.
            If KakudaiKaisu = 0 Then
                ptTotyu.X = ptTotyu.X * a
                ptTotyu.Y = ptTotyu.Y * a
            End If
            KakudaiKaisu = 1
            GoTo TOTYU_SEN
        ElseIf WorkStyle = 2 Or WorkStyle = 3 Or WorkStyle = 112 Or WorkStyle = 300 Then '矩形 複数矩形
            ' Normalises to a top-left corner with a positive size: pt1 (50,80) and pt2 (20,100)
            ' give X 20, Y 80, Width 30, Height 20.
            If pt1.X < pt2.X Then
                rect.X = pt1.X
            Else
                rect.X = pt2.X
            End If

            If pt1.Y < pt2.Y Then
                rect.Y = pt1.Y
            Else
                rect.Y = pt2.Y
            End If

            rect.Width = Math.Abs(pt1.X - pt2.X)
            rect.Height = Math.Abs(pt1.Y - pt2.Y)
            ' DrawstyleChk chooses a dashed frame over a thick one, and Hukusu_R makes the same
            ' choice.
            If DrawstyleChk = True Then
                ControlPaint.DrawReversibleFrame(rect, Color.Aqua, FrameStyle.Dashed)
            Else
                ControlPaint.DrawReversibleFrame(rect, Color.Aqua, FrameStyle.Thick)
            End If
        ElseIf WorkStyle = 4 Or WorkStyle = 5 Then   '一字複数
            ' In single-item states 0 and 6, eight stored points are scaled when
            ' SutiNyurokuData(16) is 0 and six otherwise, matching the four or three segments that
            ' U_R_SEN draws.
            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then '一文字
                If KakudaiKaisu = 0 Then
                    If SutiNyurokuData(16) = 0 Then
                        For WK1 = 0 To 7
                            ptSakuzu(WK1).X = ptSakuzu(WK1).X * a
                            ptSakuzu(WK1).Y = ptSakuzu(WK1).Y * a
                        Next WK1
                    Else
                        For WK1 = 0 To 5
                            ptSakuzu(WK1).X = ptSakuzu(WK1).X * a
                            ptSakuzu(WK1).Y = ptSakuzu(WK1).Y * a
                        Next WK1
                    End If
                End If
                KakudaiKaisu = 1
                GoTo U_R_SEN
            ElseIf WorkSentakuSyile = 1 Then
                ' While bDown is True the preview is a selection rectangle; otherwise the stored
                ' pairs are scaled once and drawn.
                If bDown = True Then
                    GoTo Hukusu_R
                Else
                    If KakudaiKaisu = 0 Then
                        ' Each data item owns two consecutive points, at indexes ItG*2 and
                        ' ItG*2+1, so ItijiDataCount items cover 2 x ItijiDataCount points.
                        For ItG = 0 To ItijiDataCount - 1
                            ptSakuzu(ItG * 2).X = ptSakuzu(ItG * 2).X * a
                            ptSakuzu(ItG * 2).Y = ptSakuzu(ItG * 2).Y * a
                            ptSakuzu(ItG * 2 + 1).X = ptSakuzu(ItG * 2 + 1).X * a
                            ptSakuzu(ItG * 2 + 1).Y = _
                             ptSakuzu(ItG * 2 + 1).Y * a
                        Next
                    End If
                    KakudaiKaisu = 1

                    ' Above ten items only the cursor segment is drawn, and the per-item shapes of
                    ' K_SEN are skipped.
                    If ItijiDataCount > 10 Then
                        GoTo SENGen
                    Else
                        GoTo K_SEN
                    End If

                End If
            End If
        ElseIf WorkStyle = 18 Then
            ' Both stored points are scaled under the same once-only flag, and then two lines meet
            ' at the cursor.
            If KakudaiKaisu = 0 Then
                ptHukusya1.X = ptHukusya1.X * a
                ptHukusya1.Y = ptHukusya1.Y * a
                ptHukusya2.X = ptHukusya2.X * a
                ptHukusya2.Y = ptHukusya2.Y * a
            End If
            KakudaiKaisu = 1
            ControlPaint.DrawReversibleLine(ptHukusya1, pt2, Color.Aqua)
            ControlPaint.DrawReversibleLine(ptHukusya2, pt2, Color.Aqua)
        ElseIf WorkStyle = 21 Or WorkStyle = 22 Or WorkStyle = 31 Then '正トリミング、正クリエイト
            ' Other selection states of these modes draw nothing and fall through to Exit Sub.
            If WorkSentakuSyile = 5 Or WorkSentakuSyile = 11 Then
                If KakudaiKaisu = 0 Then
                    ptTotyu.X = ptTotyu.X * a
                    ptTotyu.Y = ptTotyu.Y * a
                End If
                KakudaiKaisu = 1
                GoTo TOTYU_SEN
            End If

        ElseIf WorkStyle = 19 Then  '留位置の番号選択
            ' Other selection states of mode 19 likewise draw nothing.
            If WorkSentakuSyile = 3 Then
                GoTo YA_R
            End If
        ElseIf WorkStyle = 35 Then '一文字
            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                ' ptSakuzu holds offsets from the cursor, and adding pt2 places the outline there;
                ' four points give a closed quadrilateral and three a closed triangle, with the
                ' last edge returning to the first point.
                If SutiNyurokuData(16) = 0 Then
                    ptAAA(0) = ptSakuzu(0) + pt2
                    ptAAA(1) = ptSakuzu(1) + pt2
                    ptAAA(2) = ptSakuzu(2) + pt2
                    ptAAA(3) = ptSakuzu(3) + pt2
                    ControlPaint.DrawReversibleLine(ptAAA(0), ptAAA(1), Color.Aqua)
                    ControlPaint.DrawReversibleLine(ptAAA(1), ptAAA(2), Color.Aqua)
                    ControlPaint.DrawReversibleLine(ptAAA(2), ptAAA(3), Color.Aqua)
                    ControlPaint.DrawReversibleLine(ptAAA(3), ptAAA(0), Color.Aqua)
                Else
                    ptAAA(0) = ptSakuzu(0) + pt2
                    ptAAA(1) = ptSakuzu(1) + pt2
                    ptAAA(2) = ptSakuzu(2) + pt2
                    ControlPaint.DrawReversibleLine(ptAAA(0), ptAAA(1), Color.Aqua)
                    ControlPaint.DrawReversibleLine(ptAAA(1), ptAAA(2), Color.Aqua)
                    ControlPaint.DrawReversibleLine(ptAAA(2), ptAAA(0), Color.Aqua)
                End If
            ElseIf WorkSentakuSyile = 1 Then '複数
                ptAAA(0) = ptSakuzu(0) + pt2
                ptAAA(1) = ptSakuzu(1) + pt2
                ' Unless TaiShindanKOHO is 3, the pair is shown as a filled bar with a filled
                ' square at each end; with 3 it is a thick frame 150 units wide spanning the pair,
                ' and all sizes are multiplied by scaleFactor x a.
                If TaiShindanKOHO <> 3 Then
                    If ptAAA(0).X = ptAAA(1).X Then
                        ' The vertical bar is 80 wide, centred on the line, and reaches 80 past
                        ' each point.
                        rect.X = ptAAA(0).X - 40 * scaleFactor * a 'sikaku
                        rect.Y = ptAAA(0).Y - 80 * scaleFactor * a
                        rect.Width = 80 * scaleFactor * a
                        rect.Height = (ptAAA(1).Y - ptAAA(0).Y) + 160 * scaleFactor * a
                        ControlPaint.FillReversibleRectangle(rect, Color.Aqua)
                    ElseIf ptAAA(0).Y = ptAAA(1).Y Then
                        ' The horizontal bar starts 80 to the right of the first point and is 160
                        ' shorter than the span; with scaleFactor and a both 1, points (100,100)
                        ' and (400,100) give a bar from X 180 to 320, meeting end squares that run
                        ' 20-180 and 320-480.
                        rect.X = ptAAA(0).X + 80 * scaleFactor * a 'sikaku
                        rect.Y = ptAAA(0).Y - 40 * scaleFactor * a
                        rect.Width = (ptAAA(1).X - ptAAA(0).X) - 160 * scaleFactor * a
                        rect.Height = 80 * scaleFactor * a
                        ControlPaint.FillReversibleRectangle(rect, Color.Aqua)
                    End If
                    ' Each end square is 160 on a side and centred on its point.
                    rect.X = ptAAA(0).X - 80 * scaleFactor * a 'maru 
                    rect.Y = ptAAA(0).Y - 80 * scaleFactor * a
                    rect.Width = 160 * scaleFactor * a
                    rect.Height = 160 * scaleFactor * a
                    ControlPaint.FillReversibleRectangle(rect, Color.Aqua)
                    rect.X = ptAAA(1).X - 80 * scaleFactor * a 'maru 
                    rect.Y = ptAAA(1).Y - 80 * scaleFactor * a
                    rect.Width = 160 * scaleFactor * a
                    rect.Height = 160 * scaleFactor * a
                    ControlPaint.FillReversibleRectangle(rect, Color.Aqua)
                Else
                    ' The frame is centred across the segment and runs from the first point to the
                    ' second.
                    If ptAAA(0).X = ptAAA(1).X Then
                        rect.X = ptAAA(0).X - 75 * scaleFactor * a   'sikaku
                        rect.Y = ptAAA(0).Y
                        rect.Width = 150 * scaleFactor * a
                        rect.Height = ptAAA(1).Y - ptAAA(0).Y
                        ControlPaint.DrawReversibleFrame(rect, Color.Aqua, FrameStyle.Thick)
                    ElseIf ptAAA(0).Y = ptAAA(1).Y Then
                        rect.X = ptAAA(0).X   'sikaku
                        rect.Y = ptAAA(0).Y - 75 * scaleFactor * a
                        rect.Width = ptAAA(1).X - ptAAA(0).X
                        rect.Height = 150 * scaleFactor * a
                        ControlPaint.DrawReversibleFrame(rect, Color.Aqua, FrameStyle.Thick)
                    End If
                End If
            End If
        ElseIf WorkStyle = 36 Then '三角形
            ' Three offsets moved to the cursor form a closed triangle.
            ptAAA(0) = ptSakuzu(0) + pt2
            ptAAA(1) = ptSakuzu(1) + pt2
            ptAAA(2) = ptSakuzu(2) + pt2
            ControlPaint.DrawReversibleLine(ptAAA(0), ptAAA(1), Color.Aqua) '直線
            ControlPaint.DrawReversibleLine(ptAAA(1), ptAAA(2), Color.Aqua) '直線
            ControlPaint.DrawReversibleLine(ptAAA(2), ptAAA(0), Color.Aqua) '直線
        ElseIf WorkStyle = 32 Then
            ' Mode 32 shows one segment between two stored offsets moved to the cursor.
            ptAAA(0) = ptSakuzu(0) + pt2
            ptAAA(1) = ptSakuzu(1) + pt2
            ControlPaint.DrawReversibleLine(ptAAA(0), ptAAA(1), Color.Aqua) '直線
        ElseIf WorkStyle = 110 Then
            ' Mode 110 splits like the multi-item state above, but without rescaling the stored
            ' points and without the ten-item limit.
            If bDown = True Then
                GoTo Hukusu_R
            Else
                GoTo K_SEN
            End If
        Else
            ' Any unmatched mode jumps to NG_R at the end of the method and draws nothing.
            GoTo NG_R
        End If
        ' This exit keeps the branches that drew directly from falling into the labelled blocks
        ' below.
        Exit Sub

Hukusu_R:
        ' Uses the same corner normalisation as the rectangle modes, so a drag in any direction
        ' gives a positive width and height.
        If pt1.X < pt2.X Then     '複数矩形
            rect.X = pt1.X
        Else
            rect.X = pt2.X
        End If

        If pt1.Y < pt2.Y Then
            rect.Y = pt1.Y
        Else
            rect.Y = pt2.Y
        End If

        rect.Width = Math.Abs(pt1.X - pt2.X)
        rect.Height = Math.Abs(pt1.Y - pt2.Y)

        If DrawstyleChk = True Then
            ControlPaint.DrawReversibleFrame(rect, Color.Aqua, FrameStyle.Dashed)
        Else
            ControlPaint.DrawReversibleFrame(rect, Color.Aqua, FrameStyle.Thick)
        End If
        Exit Sub


TOTYU_SEN:
        '直線 丸かく
        ControlPaint.DrawReversibleLine(pt1, pt2, Color.Aqua) '直線
        ' With Sankaku = 1, a second line from ptTotyu to the cursor forms two sides of a triangle
        ' together with pt1.
        If Sankaku = 1 Then
            ControlPaint.DrawReversibleLine(ptTotyu, pt2, Color.Aqua)
        End If
        Exit Sub


YA_R:
        ptAAA(0) = ptSakuzu(0) + pt2
        ' A filled square 160 on a side is centred on the first stored offset moved to the cursor.
        rect.X = ptAAA(0).X - 80 * scaleFactor * a   'sikaku
        rect.Y = ptAAA(0).Y - 80 * scaleFactor * a
        rect.Width = 160 * scaleFactor * a
        rect.Height = 160 * scaleFactor * a
        ControlPaint.FillReversibleRectangle(rect, Color.Aqua)
        Exit Sub

SENGen:
        ' This plain segment serves the two override flags and the multi-item state above ten
        ' items.
        ControlPaint.DrawReversibleLine(pt1, pt2, Color.Aqua) '直線
        Exit Sub

U_R_SEN:
        ControlPaint.DrawReversibleLine(pt1, pt2, Color.Aqua)
        ' The offsets are taken in pairs (0-1, 2-3, and so on) as separate segments, not as a
        ' connected outline, so eight points give four segments and six give three.
        If SutiNyurokuData(16) = 0 Then
            ptAAA(0) = ptSakuzu(0) + pt2
            ptAAA(1) = ptSakuzu(1) + pt2
            ptAAA(2) = ptSakuzu(2) + pt2
            ptAAA(3) = ptSakuzu(3) + pt2
            ptAAA(4) = ptSakuzu(4) + pt2
            ptAAA(5) = ptSakuzu(5) + pt2
            ptAAA(6) = ptSakuzu(6) + pt2
            ptAAA(7) = ptSakuzu(7) + pt2
            ControlPaint.DrawReversibleLine(ptAAA(0), ptAAA(1), Color.Aqua)
            ControlPaint.DrawReversibleLine(ptAAA(2), ptAAA(3), Color.Aqua)
            ControlPaint.DrawReversibleLine(ptAAA(4), ptAAA(5), Color.Aqua)
            ControlPaint.DrawReversibleLine(ptAAA(6), ptAAA(7), Color.Aqua)

        Else
            ptAAA(0) = ptSakuzu(0) + pt2
            ptAAA(1) = ptSakuzu(1) + pt2
            ptAAA(2) = ptSakuzu(2) + pt2
            ptAAA(3) = ptSakuzu(3) + pt2
            ptAAA(4) = ptSakuzu(4) + pt2
            ptAAA(5) = ptSakuzu(5) + pt2
            ControlPaint.DrawReversibleLine(ptAAA(0), ptAAA(1), Color.Aqua)
            ControlPaint.DrawReversibleLine(ptAAA(2), ptAAA(3), Color.Aqua)
            ControlPaint.DrawReversibleLine(ptAAA(4), ptAAA(5), Color.Aqua)
        End If
        Exit Sub

K_SEN:
        ' The cursor segment is drawn first, then each item's pair moved to the cursor.
        ControlPaint.DrawReversibleLine(pt1, pt2, Color.Aqua) '直線
        If TaiShindanKOHO <> 3 Then
            For ItG = 0 To ItijiDataCount - 1
                ptAAA(ItG * 2) = ptSakuzu(ItG * 2) + pt2
                ptAAA(ItG * 2 + 1) = ptSakuzu(ItG * 2 + 1) + pt2

                ' ItijiData rows are read from 1 while pairs count from 0, so item ItG uses row
                ' ItG+1; a value of 1 in column 0 draws the pair as a bare line.
                If (ItijiData(ItG + 1, 0) = 1) Then
                    ControlPaint.DrawReversibleLine(ptAAA(ItG * 2), ptAAA(ItG * 2 + 1), Color.Aqua)
                Else
                    ' Axis-aligned pairs get the same filled bar as mode 35; only pairs that
                    ' differ in both X and Y reach the diagonal branch, so the length used there
                    ' is never zero.
                    If ptAAA(ItG * 2).X = ptAAA(ItG * 2 + 1).X Then
                        rect.X = ptAAA(ItG * 2).X - 40 * scaleFactor * a 'sikaku
                        rect.Y = ptAAA(ItG * 2).Y - 80 * scaleFactor * a
                        rect.Width = 80 * scaleFactor * a
                        rect.Height = (ptAAA(ItG * 2 + 1).Y - ptAAA(ItG * 2).Y) + 160 * scaleFactor * a
                        ControlPaint.FillReversibleRectangle(rect, Color.Aqua)
                    ElseIf ptAAA(ItG * 2).Y = ptAAA(ItG * 2 + 1).Y Then
                        rect.X = ptAAA(ItG * 2).X + 80 * scaleFactor * a 'sikaku
                        rect.Y = ptAAA(ItG * 2).Y - 40 * scaleFactor * a
                        rect.Width = (ptAAA(ItG * 2 + 1).X - ptAAA(ItG * 2).X) - 160 * scaleFactor * a
                        rect.Height = 80 * scaleFactor * a
                        ControlPaint.FillReversibleRectangle(rect, Color.Aqua)
                    Else
                        ' These are declared As Object, so the arithmetic below is resolved at run
                        ' time.
                        Dim ED_DX1, ED_DY1, KyoriD As Object
                        ED_DX1 = ptAAA(ItG * 2).X - ptAAA(ItG * 2 + 1).X
                        ED_DY1 = ptAAA(ItG * 2).Y - ptAAA(ItG * 2 + 1).Y

                        ' KyoriD = 40 / length, so (ED_DY1, -ED_DX1) x KyoriD is perpendicular to
                        ' the pair and 40 long before scaling; points (0,0) and (30,40) give
                        ' ED_DX1 -30, ED_DY1 -40, length 50, KyoriD 0.8 and an offset of (-32,24).
                        KyoriD = 40 / Math.Sqrt(ED_DX1 ^ 2 + ED_DY1 ^ 2)
                        ' The pair is shifted one way for one side here, and the opposite shift
                        ' below draws the other side, so at scale 1 the two parallel lines are 80
                        ' apart.
                        vPpt(0).X = ptAAA(ItG * 2).X + (ED_DY1 * KyoriD * scaleFactor * a)
                        vPpt(0).Y = ptAAA(ItG * 2).Y - (ED_DX1 * KyoriD * scaleFactor * a)
                        vPpt(1).X = ptAAA(ItG * 2 + 1).X + (ED_DY1 * KyoriD * scaleFactor * a)
                        vPpt(1).Y = ptAAA(ItG * 2 + 1).Y - (ED_DX1 * KyoriD * scaleFactor * a)
                        ControlPaint.DrawReversibleLine(vPpt(0), vPpt(1), Color.Aqua)
                        vPpt(0).X = ptAAA(ItG * 2).X - (ED_DY1 * KyoriD * scaleFactor * a)
                        vPpt(0).Y = ptAAA(ItG * 2).Y + (ED_DX1 * KyoriD * scaleFactor * a)
                        vPpt(1).X = ptAAA(ItG * 2 + 1).X - (ED_DY1 * KyoriD * scaleFactor * a)
                        vPpt(1).Y = ptAAA(ItG * 2 + 1).Y + (ED_DX1 * KyoriD * scaleFactor * a)
                        ControlPaint.DrawReversibleLine(vPpt(0), vPpt(1), Color.Aqua)
                    End If
                End If
            Next
        Else
            ' With TaiShindanKOHO equal to 3 the same item rules apply, but the shapes are
            ' outlines 150 wide instead of filled ones.
            For ItG = 0 To ItijiDataCount - 1
                ptAAA(ItG * 2) = ptSakuzu(ItG * 2) + pt2
                ptAAA(ItG * 2 + 1) = ptSakuzu(ItG * 2 + 1) + pt2
                If (ItijiData(ItG + 1, 0) = 1) Then
                    ControlPaint.DrawReversibleLine(ptAAA(ItG * 2), ptAAA(ItG * 2 + 1), Color.Aqua)
                ElseIf ptAAA(ItG * 2).X = ptAAA(ItG * 2 + 1).X Then
                    ' The vertical frame is centred on the line and spans exactly from the first
                    ' point to the second.
                    rect.X = ptAAA(ItG * 2).X - 75 * scaleFactor * a   'sikaku
                    rect.Y = ptAAA(ItG * 2).Y
                    rect.Width = 150 * scaleFactor * a
                    rect.Height = ptAAA(ItG * 2 + 1).Y - ptAAA(ItG * 2).Y
                    ControlPaint.DrawReversibleFrame(rect, Color.Aqua, FrameStyle.Thick)
                ElseIf ptAAA(ItG * 2).Y = ptAAA(ItG * 2 + 1).Y Then
                    rect.X = ptAAA(ItG * 2).X   'sikaku
                    rect.Y = ptAAA(ItG * 2).Y - 75 * scaleFactor * a
                    rect.Width = ptAAA(ItG * 2 + 1).X - ptAAA(ItG * 2).X
                    rect.Height = 150 * scaleFactor * a
                    ControlPaint.DrawReversibleFrame(rect, Color.Aqua, FrameStyle.Thick)
                Else
                    Dim ED_DX1, ED_DY1, KyoriE As Object

                    ED_DX1 = ptAAA(ItG * 2).X - ptAAA(ItG * 2 + 1).X
                    ED_DY1 = ptAAA(ItG * 2).Y - ptAAA(ItG * 2 + 1).Y

                    ' This uses the same perpendicular construction as above, with a half-width of
                    ' 75.
                    KyoriE = 75 / Math.Sqrt(ED_DX1 ^ 2 + ED_DY1 ^ 2)
                    vPpt(0).X = ptAAA(ItG * 2).X + (ED_DY1 * KyoriE * scaleFactor * a)
                    vPpt(0).Y = ptAAA(ItG * 2).Y - (ED_DX1 * KyoriE * scaleFactor * a)
                    vPpt(1).X = ptAAA(ItG * 2 + 1).X + (ED_DY1 * KyoriE * scaleFactor * a)
                    vPpt(1).Y = ptAAA(ItG * 2 + 1).Y - (ED_DX1 * KyoriE * scaleFactor * a)
                    ControlPaint.DrawReversibleLine(vPpt(0), vPpt(1), Color.Aqua)
                    vPpt(0).X = ptAAA(ItG * 2).X - (ED_DY1 * KyoriE * scaleFactor * a)
                    vPpt(0).Y = ptAAA(ItG * 2).Y + (ED_DX1 * KyoriE * scaleFactor * a)
                    vPpt(1).X = ptAAA(ItG * 2 + 1).X - (ED_DY1 * KyoriE * scaleFactor * a)
                    vPpt(1).Y = ptAAA(ItG * 2 + 1).Y + (ED_DX1 * KyoriE * scaleFactor * a)
                    ControlPaint.DrawReversibleLine(vPpt(0), vPpt(1), Color.Aqua)
                    ' End caps across each point close the two parallel sides into a rectangular
                    ' outline.
                    vPpt(0).X = ptAAA(ItG * 2).X + (ED_DY1 * KyoriE * scaleFactor * a)
                    vPpt(0).Y = ptAAA(ItG * 2).Y - (ED_DX1 * KyoriE * scaleFactor * a)
                    vPpt(1).X = ptAAA(ItG * 2).X - (ED_DY1 * KyoriE * scaleFactor * a)
                    vPpt(1).Y = ptAAA(ItG * 2).Y + (ED_DX1 * KyoriE * scaleFactor * a)
                    ControlPaint.DrawReversibleLine(vPpt(0), vPpt(1), Color.Aqua)
                    vPpt(0).X = ptAAA(ItG * 2 + 1).X + (ED_DY1 * KyoriE * scaleFactor * a)
                    vPpt(0).Y = ptAAA(ItG * 2 + 1).Y - (ED_DX1 * KyoriE * scaleFactor * a)
                    vPpt(1).X = ptAAA(ItG * 2 + 1).X - (ED_DY1 * KyoriE * scaleFactor * a)
                    vPpt(1).Y = ptAAA(ItG * 2 + 1).Y + (ED_DX1 * KyoriE * scaleFactor * a)
                    ControlPaint.DrawReversibleLine(vPpt(0), vPpt(1), Color.Aqua)
                End If
            Next
        End If
        Exit Sub

' NG_R is the jump target for unmatched modes and ends the method without drawing.
NG_R:

    End Sub

End Class
