' Handles key presses on the drawing board of the maincad form. Arrow keys pan the view, Page Up,
' Page Down and Home change or reset the display factor, Escape steps back, and F1 to F7 pick the
' point-input mode. Panning and zooming update the shared view state (GentenX, GentenY,
' scaleFactor, w and h) and then move the in-progress points (ptStart, ptTotyu, ptHukusya1,
' ptHukusya2 and ptSakuzu) so they stay on the same drawing positions. Only these view changes
' reach the shared tail, which redraws the board with GamenSaihyoji and then redraws the pending
' cursor lines. SakuzuModosu undoes the division of ptSakuzu when a zoom step is refused.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------
    '   機能      : キーイベント(main_bordコントロール)
    '   返り値    : なし
    '   機能説明  : 移動・表示倍率変更
    '------------------------------------------------------------------------
    Private Sub main_bord_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles main_bord.KeyDown
        Dim i As Integer
        ' Holds the factor as it was on entry, so a zoom step that leaves the allowed range can be
        ' put back exactly.
        Dim HyojiBaiSave As Double
        ' Drawing coordinate under ptStart, captured before any view change so ptStart can be
        ' placed back on the same point afterwards.
        Dim HyoujiX, HyoujiY As Single
        ' Drawing coordinates of the board's top-left corner; a drawing point (X, Y) appears at
        ' pixel ((X - SikiX) * scaleFactor, (SikiY - Y) * scaleFactor).
        Dim SikiX, SikiY As Integer

        HyojiBaiSave = scaleFactor
        '座標の取得
        HyoujiX = 0
        HyoujiY = 0

        ' Left edge is half the visible width left of centre, shifted by GentenX widths; with w =
        ' 20000, GentenX = 0 gives -10000 and GentenX = 0.1 gives -12000.
        SikiX = Int((-w) / 2 - w * GentenX)
        ' Drawing Y grows upward, so the top edge is half the height above centre plus GentenY
        ' heights; h = 20000 and GentenY = 0 give 10000.
        SikiY = Int(h / 2 + h * GentenY)

        ' Inverse of the pixel mapping; with scaleFactor 0.03, ptStart.X = 300 and SikiX = -10000,
        ' HyoujiX = 10000 - 10000 = 0.
        HyoujiX = (ptStart.X / scaleFactor) + SikiX
        ' Pixel Y grows downward, hence the negation; ptStart.Y = 300 with SikiY = 10000 gives
        ' HyoujiY = -10000 + 10000 = 0.
        HyoujiY = (-(ptStart.Y) / scaleFactor) + SikiY

        ' In the clear-drawing mode, a zoom key divides ptSakuzu by the old factor before
        ' scaleFactor changes. The zoom branches then multiply by the new factor, and SakuzuModosu
        ' multiplies back if the step is refused. Points 0 and 1 always take part, point 2 unless
        ' SutiNyurokuDataCount is 2, and point 3 unless it is 2 or 3.
        If WorkStyle = 35 And drawFlag And (eventArgs.KeyCode = System.Windows.Forms.Keys.PageUp Or eventArgs.KeyCode = System.Windows.Forms.Keys.PageDown Or eventArgs.KeyCode = System.Windows.Forms.Keys.Home) Then '　図面クリア
            ptSakuzu(0).X = ptSakuzu(0).X / scaleFactor
            ptSakuzu(0).Y = ptSakuzu(0).Y / scaleFactor
            ptSakuzu(1).X = ptSakuzu(1).X / scaleFactor
            ptSakuzu(1).Y = ptSakuzu(1).Y / scaleFactor
            If SutiNyurokuDataCount <> 2 Then
                ptSakuzu(2).X = ptSakuzu(2).X / scaleFactor
                ptSakuzu(2).Y = ptSakuzu(2).Y / scaleFactor
                If SutiNyurokuDataCount <> 3 Then
                    ptSakuzu(3).X = ptSakuzu(3).X / scaleFactor
                    ptSakuzu(3).Y = ptSakuzu(3).Y / scaleFactor
                End If
            End If
        End If

        ' Only the arrow keys, an accepted Page Up or Page Down, and Home fall through to the
        ' redraw after this block; every other key exits inside it.
        Select Case eventArgs.KeyCode
            Case System.Windows.Forms.Keys.Up ' ↑キーが押されたとき
                ' Vertical panning is ignored while JikuHyoji is set; the Left and Right cases
                ' have no such check.
                If JikuHyoji Then Exit Sub
                ' IdoKakuninCHK reverses the pan direction: with it set Up raises GentenY, without
                ' it Up lowers GentenY, and Down does the opposite in each case.
                If IdoKakuninCHK Then
                    ' One step moves the view by a tenth of the visible height.
                    GentenY = GentenY + 0.1
                    ' h is recomputed from the current board height so the limit test uses the
                    ' board's present size.
                    h = Int(main_bord.Height / scaleFactor)
                    ' Keeps the top edge at or below 60000. With h = 20000, GentenY = 2.5 gives
                    ' exactly 60000 and is kept, while 2.6 gives 62000, so the step is undone and
                    ' the handler exits without redrawing.
                    If Int(h / 2 + h * GentenY) > 60000 Then GentenY = GentenY - 0.1 : Exit Sub
                    If drawFlag Then
                        ' Raising GentenY raises SikiY by h * 0.1, so a fixed drawing point's
                        ' pixel Y grows by about Height * 0.1. Adding that amount keeps the
                        ' in-progress points on their drawing positions.
                        ptStart.Y = ptStart.Y + (main_bord.Height * 0.1)
                        ptTotyu.Y = ptTotyu.Y + (main_bord.Height * 0.1)
                        ptHukusya1.Y = ptHukusya1.Y + (main_bord.Height * 0.1)
                        ptHukusya2.Y = ptHukusya2.Y + (main_bord.Height * 0.1)
                    End If
                Else
                    GentenY = GentenY - 0.1
                    h = Int(main_bord.Height / scaleFactor)
                    ' The bottom edge is the top edge minus h, that is -h / 2 + h * GentenY, and
                    ' it is kept at or above -60000.
                    If Int(-h / 2 + h * GentenY) < -60000 Then GentenY = GentenY + 0.1 : Exit Sub
                    If drawFlag Then
                        ' Lowering GentenY moves every drawing point up on screen by a tenth of
                        ' the board height, so the points follow.
                        ptStart.Y = ptStart.Y - (main_bord.Height * 0.1)
                        ptTotyu.Y = ptTotyu.Y - (main_bord.Height * 0.1)
                        ptHukusya1.Y = ptHukusya1.Y - (main_bord.Height * 0.1)
                        ptHukusya2.Y = ptHukusya2.Y - (main_bord.Height * 0.1)
                    End If
                End If
            Case System.Windows.Forms.Keys.Down ' ↓キーが押されたとき
                If JikuHyoji Then Exit Sub
                If IdoKakuninCHK Then
                    ' Down uses the same two limit tests as Up with the directions swapped; keep
                    ' the four vertical branches consistent when changing the step or the limit.
                    GentenY = GentenY - 0.1
                    h = Int(main_bord.Height / scaleFactor)
                    If Int(-h / 2 + h * GentenY) < -60000 Then GentenY = GentenY + 0.1 : Exit Sub
                    If drawFlag Then
                        ptStart.Y = ptStart.Y - (main_bord.Height * 0.1)
                        ptTotyu.Y = ptTotyu.Y - (main_bord.Height * 0.1)
                        ptHukusya1.Y = ptHukusya1.Y - (main_bord.Height * 0.1)
                        ptHukusya2.Y = ptHukusya2.Y - (main_bord.Height * 0.1)
                    End If
                Else
                    GentenY = GentenY + 0.1
                    h = Int(main_bord.Height / scaleFactor)
                    If Int(h / 2 + h * GentenY) > 60000 Then GentenY = GentenY - 0.1 : Exit Sub
                    If drawFlag Then
                        ptStart.Y = ptStart.Y + (main_bord.Height * 0.1)
                        ptTotyu.Y = ptTotyu.Y + (main_bord.Height * 0.1)
                        ptHukusya1.Y = ptHukusya1.Y + (main_bord.Height * 0.1)
                        ptHukusya2.Y = ptHukusya2.Y + (main_bord.Height * 0.1)
                    End If
                End If
            Case System.Windows.Forms.Keys.Left ' ←キーが押されたとき
                If IdoKakuninCHK Then
                    ' Raising GentenX lowers SikiX by w * 0.1, so a fixed drawing point's pixel X
                    ' grows by about Width * 0.1, which is what the point shifts below add.
                    GentenX = GentenX + 0.1
                    w = Int(main_bord.Width / scaleFactor)
                    ' The left edge, -w / 2 - w * GentenX, is kept at or above -60000; a step past
                    ' it is undone with no redraw.
                    If Int(-w / 2 - w * GentenX) < -60000 Then GentenX = GentenX - 0.1 : Exit Sub
                    If drawFlag Then
                        ptStart.X = ptStart.X + (main_bord.Width * 0.1)
                        ptTotyu.X = ptTotyu.X + (main_bord.Width * 0.1)
                        ptHukusya1.X = ptHukusya1.X + (main_bord.Width * 0.1)
                        ptHukusya2.X = ptHukusya2.X + (main_bord.Width * 0.1)
                    End If
                Else
                    ' Opposite direction: the view's right edge moves right and the points shift
                    ' left on screen.
                    GentenX = GentenX - 0.1
                    w = Int(main_bord.Width / scaleFactor)
                    ' The right edge is SikiX + w = w / 2 - w * GentenX and is kept at or below
                    ' 60000; with w = 20000 that allows GentenX down to -2.5.
                    If Int(w / 2 - w * GentenX) > 60000 Then GentenX = GentenX + 0.1 : Exit Sub
                    If drawFlag Then
                        ptStart.X = ptStart.X - (main_bord.Width * 0.1)
                        ptTotyu.X = ptTotyu.X - (main_bord.Width * 0.1)
                        ptHukusya1.X = ptHukusya1.X - (main_bord.Width * 0.1)
                        ptHukusya2.X = ptHukusya2.X - (main_bord.Width * 0.1)
                    End If
                End If
            Case System.Windows.Forms.Keys.Right ' →キーが押されたとき
                If IdoKakuninCHK Then
                    ' Right mirrors Left: with IdoKakuninCHK set it lowers GentenX, otherwise it
                    ' raises it, each with the matching edge test.
                    GentenX = GentenX - 0.1
                    w = Int(main_bord.Width / scaleFactor)
                    If Int(w / 2 - w * GentenX) > 60000 Then GentenX = GentenX + 0.1 : Exit Sub
                    If drawFlag Then
                        ptStart.X = ptStart.X - (main_bord.Width * 0.1)
                        ptTotyu.X = ptTotyu.X - (main_bord.Width * 0.1)
                        ptHukusya1.X = ptHukusya1.X - (main_bord.Width * 0.1)
                        ptHukusya2.X = ptHukusya2.X - (main_bord.Width * 0.1)
                    End If
                Else
                    GentenX = GentenX + 0.1
                    w = Int(main_bord.Width / scaleFactor)
                    If Int(-w / 2 - w * GentenX) < -60000 Then GentenX = GentenX - 0.1 : Exit Sub
                    If drawFlag Then
                        ptStart.X = ptStart.X + (main_bord.Width * 0.1)
                        ptTotyu.X = ptTotyu.X + (main_bord.Width * 0.1)
                        ptHukusya1.X = ptHukusya1.X + (main_bord.Width * 0.1)
                        ptHukusya2.X = ptHukusya2.X + (main_bord.Width * 0.1)
                    End If
                End If
            ' With IdoKakuninCHK set, Page Down lowers the factor by 0.005 per press and Page Up
            ' raises it; without it the two keys swap.
            Case System.Windows.Forms.Keys.PageDown ' PAGE DOWNキーが押されたとき
                If IdoKakuninCHK Then
                    scaleFactor = scaleFactor - 0.005! '倍率を下げる
                    ' The factor must stay within 0.01 to 0.08. From 0.012 a step down gives
                    ' 0.007, so the saved factor is restored, ptSakuzu is rescaled, and the
                    ' handler exits with no redraw.
                    If scaleFactor < 0.01 Then scaleFactor = HyojiBaiSave : SakuzuModosu() : Exit Sub
                Else
                    scaleFactor = scaleFactor + 0.005! '倍率を上げる
                    If scaleFactor > 0.08 Then scaleFactor = HyojiBaiSave : SakuzuModosu() : Exit Sub
                End If
                ' Without drawFlag only the factor changes; no in-progress points are moved.
                If drawFlag Then
                    w = main_bord.Width
                    h = main_bord.Height
                    ' Visible drawing extent at the new factor; a 600-pixel height at 0.03 gives h
                    ' = 20000.
                    w = Int(w / scaleFactor) '全体の座標のwidth
                    h = Int(h / scaleFactor) '全体の座標のheight
                    ' GentenX and GentenY are unchanged, so the view centre stays fixed while its
                    ' extent grows or shrinks around it.
                    SikiX = Int((-w) / 2 - w * GentenX)
                    SikiY = Int(h / 2 + h * GentenY) '座標式再取得

                    ' Triangle input: with Sankaku 0 both points sit on vertex 0, and with Sankaku
                    ' 1 ptTotyu sits on vertex 0 and ptStart on vertex 1. ptTotyu is converted to
                    ' screen coordinates, while ptStart stays in board client coordinates.
                    If WorkStyle = 7 Then
                        If Sankaku = 0 Then
                            ptStart.X = (SankakuX(0) - SikiX) * scaleFactor
                            ptStart.Y = (SikiY - SankakuY(0)) * scaleFactor
                            ptTotyu.X = (SankakuX(0) - SikiX) * scaleFactor
                            ptTotyu.Y = (SikiY - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ElseIf Sankaku = 1 Then
                            ptTotyu.X = (SankakuX(0) - SikiX) * scaleFactor
                            ptTotyu.Y = (SikiY - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                            ptStart.X = (SankakuX(1) - SikiX) * scaleFactor
                            ptStart.Y = (SikiY - SankakuY(1)) * scaleFactor
                        End If
                    ElseIf WorkStyle = 5 Or WorkStyle = 6 Then
                        ' Each ItijiData row i holds x1, y1, x2, y2 in columns 1 to 4 and fills
                        ' ptSakuzu(2i-2) and ptSakuzu(2i-1). There are 4 rows when
                        ' SutiNyurokuData(16) is 0 and 3 rows otherwise, or ItijiDataCount rows
                        ' when WorkSentakuSyile is neither 0 nor 6.
                        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                            If SutiNyurokuData(16) = 0 Then
                                For i = 1 To 4
                                    ' Row 1 fills points 0 and 1, and row 4 fills points 6 and 7.
                                    ' Val reads the number at the start of each cell, so a cell
                                    ' without one counts as 0.
                                    ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                    ' These are offsets from PX1 and PY1 scaled to pixels, not
                                    ' board positions (SikiX and SikiY are not used), with Y
                                    ' negated because pixel Y grows downward.
                                    ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                                Next i
                            Else
                                For i = 1 To 3
                                    ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                                Next i
                            End If
                        Else
                            For i = 1 To ItijiDataCount
                                ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                            Next i
                        End If
                        ' ptStart goes back on the drawing point captured before the zoom. For
                        ' HyoujiX = 0 on an 800-pixel board at 0.035, w = 22857 and SikiX =
                        ' -11429, so ptStart.X is about 400, the centre.
                        ptStart.X = (HyoujiX - SikiX) * scaleFactor
                        ptStart.Y = (SikiY - HyoujiY) * scaleFactor
                    ElseIf WorkStyle = 18 Then
                        ' Copy mode: both ends of CadData row WorkLine (columns 1 to 4) are mapped
                        ' to the board and then converted to screen coordinates.
                        ptHukusya1.X = Int((Val(CadData(WorkLine, 1)) - SikiX) * scaleFactor)
                        ptHukusya1.Y = Int((SikiY - Val(CadData(WorkLine, 2))) * scaleFactor)
                        ptHukusya1 = main_bord.PointToScreen(ptHukusya1)
                        ptHukusya2.X = Int((Val(CadData(WorkLine, 3)) - SikiX) * scaleFactor)
                        ptHukusya2.Y = Int((SikiY - Val(CadData(WorkLine, 4))) * scaleFactor)
                        ptHukusya2 = main_bord.PointToScreen(ptHukusya2)
                    ElseIf WorkStyle = 31 Then
                        ' Polygon input: ptTotyu follows entry 1 of TakakuX and TakakuY in screen
                        ' coordinates, and ptStart follows entry TakakuCount - 1 in board
                        ' coordinates.
                        ptTotyu.X = (TakakuX(1) - SikiX) * scaleFactor
                        ptTotyu.Y = (SikiY - TakakuY(1)) * scaleFactor
                        ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ptStart.X = (TakakuX(TakakuCount - 1) - SikiX) * scaleFactor
                        ptStart.Y = (SikiY - TakakuY(TakakuCount - 1)) * scaleFactor
                    ElseIf WorkStyle = 35 Then '　図面クリア
                        ' Multiplies the values divided before the Select by the new factor, using
                        ' the same point-count rule on SutiNyurokuDataCount.
                        ptSakuzu(0).X = ptSakuzu(0).X * scaleFactor
                        ptSakuzu(0).Y = ptSakuzu(0).Y * scaleFactor
                        ptSakuzu(1).X = ptSakuzu(1).X * scaleFactor
                        ptSakuzu(1).Y = ptSakuzu(1).Y * scaleFactor
                        If SutiNyurokuDataCount <> 2 Then
                            ptSakuzu(2).X = ptSakuzu(2).X * scaleFactor
                            ptSakuzu(2).Y = ptSakuzu(2).Y * scaleFactor
                            If SutiNyurokuDataCount <> 3 Then
                                ptSakuzu(3).X = ptSakuzu(3).X * scaleFactor
                                ptSakuzu(3).Y = ptSakuzu(3).Y * scaleFactor
                            End If
                        End If
                    Else
                        ' In any other mode only ptStart is carried over to the new factor.
                        ptStart.X = (HyoujiX - SikiX) * scaleFactor
                        ptStart.Y = (SikiY - HyoujiY) * scaleFactor
                    End If
                End If

            ' Page Up repeats the Page Down repositioning with the step direction reversed; the
            ' two blocks must be changed together.
            Case System.Windows.Forms.Keys.PageUp ' PAGE UPキーが押されたとき
                If IdoKakuninCHK Then
                    scaleFactor = scaleFactor + 0.005! '倍率を上げる
                    ' The same 0.08 ceiling and restore path as Page Down.
                    If scaleFactor > 0.08 Then scaleFactor = HyojiBaiSave : SakuzuModosu() : Exit Sub
                Else
                    scaleFactor = scaleFactor - 0.005! '倍率を下げる
                    ' The same 0.01 floor and restore path as Page Down.
                    If scaleFactor < 0.01 Then scaleFactor = HyojiBaiSave : SakuzuModosu() : Exit Sub
                End If
                If drawFlag Then
                    w = main_bord.Width
                    h = main_bord.Height
                    w = Int(w / scaleFactor) '全体の座標のwidth
                    h = Int(h / scaleFactor) '全体の座標のheight
                    ' Origin recomputed at the new factor with the view centre unchanged.
                    SikiX = Int((-w) / 2 - w * GentenX)
                    SikiY = Int(h / 2 + h * GentenY) '座標式再取得

                    If WorkStyle = 7 Then
                        If Sankaku = 0 Then
                            ptStart.X = (SankakuX(0) - SikiX) * scaleFactor
                            ptStart.Y = (SikiY - SankakuY(0)) * scaleFactor
                            ptTotyu.X = (SankakuX(0) - SikiX) * scaleFactor
                            ptTotyu.Y = (SikiY - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ElseIf Sankaku = 1 Then
                            ptTotyu.X = (SankakuX(0) - SikiX) * scaleFactor
                            ptTotyu.Y = (SikiY - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                            ptStart.X = (SankakuX(1) - SikiX) * scaleFactor
                            ptStart.Y = (SikiY - SankakuY(1)) * scaleFactor
                        End If
                    ElseIf WorkStyle = 5 Or WorkStyle = 6 Then
                        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                            If SutiNyurokuData(16) = 0 Then
                                For i = 1 To 4
                                    ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                                Next i
                            Else
                                For i = 1 To 3
                                    ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                                Next i
                            End If
                        Else
                            For i = 1 To ItijiDataCount
                                ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                            Next i
                        End If
                        ptStart.X = (HyoujiX - SikiX) * scaleFactor
                        ptStart.Y = (SikiY - HyoujiY) * scaleFactor
                    ElseIf WorkStyle = 18 Then
                        ptHukusya1.X = Int((Val(CadData(WorkLine, 1)) - SikiX) * scaleFactor)
                        ptHukusya1.Y = Int((SikiY - Val(CadData(WorkLine, 2))) * scaleFactor)
                        ptHukusya1 = main_bord.PointToScreen(ptHukusya1)
                        ptHukusya2.X = Int((Val(CadData(WorkLine, 3)) - SikiX) * scaleFactor)
                        ptHukusya2.Y = Int((SikiY - Val(CadData(WorkLine, 4))) * scaleFactor)
                        ptHukusya2 = main_bord.PointToScreen(ptHukusya2)
                    ElseIf WorkStyle = 31 Then
                        ptTotyu.X = (TakakuX(1) - SikiX) * scaleFactor
                        ptTotyu.Y = (SikiY - TakakuY(1)) * scaleFactor
                        ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ptStart.X = (TakakuX(TakakuCount - 1) - SikiX) * scaleFactor
                        ptStart.Y = (SikiY - TakakuY(TakakuCount - 1)) * scaleFactor
                    ElseIf WorkStyle = 35 Then '　図面クリア
                        ptSakuzu(0).X = ptSakuzu(0).X * scaleFactor
                        ptSakuzu(0).Y = ptSakuzu(0).Y * scaleFactor
                        ptSakuzu(1).X = ptSakuzu(1).X * scaleFactor
                        ptSakuzu(1).Y = ptSakuzu(1).Y * scaleFactor
                        If SutiNyurokuDataCount <> 2 Then
                            ptSakuzu(2).X = ptSakuzu(2).X * scaleFactor
                            ptSakuzu(2).Y = ptSakuzu(2).Y * scaleFactor
                            If SutiNyurokuDataCount <> 3 Then
                                ptSakuzu(3).X = ptSakuzu(3).X * scaleFactor
                                ptSakuzu(3).Y = ptSakuzu(3).Y * scaleFactor
                            End If
                        End If
                    Else
                        ptStart.X = (HyoujiX - SikiX) * scaleFactor
                        ptStart.Y = (SikiY - HyoujiY) * scaleFactor
                    End If
                End If

            Case System.Windows.Forms.Keys.Home ' HOMEキーが押されたとき(初期状態に戻す)
                ' Reset factor derived from HyojunBairitu; a value of 2 gives 2 * 0.005 + 0.023 =
                ' 0.033. It is not checked against the 0.01 to 0.08 range.
                scaleFactor = HyojunBairitu * 0.005 + 0.023
                ' Recentres the view on drawing origin (0, 0).
                GentenX = 0
                GentenY = 0
                ' Because Home is also in the clear-drawing condition before the Select, ptSakuzu
                ' has already been divided by the old factor and is multiplied by the reset one
                ' here.
                If drawFlag Then
                    w = main_bord.Width
                    h = main_bord.Height
                    w = Int(w / scaleFactor) '全体の座標のwidth
                    h = Int(h / scaleFactor) '全体の座標のheight
                    SikiX = Int((-w) / 2 - w * GentenX)
                    SikiY = Int(h / 2 + h * GentenY) '座標式再取得

                    If WorkStyle = 7 Then
                        If Sankaku = 0 Then
                            ptStart.X = (SankakuX(0) - SikiX) * scaleFactor
                            ptStart.Y = (SikiY - SankakuY(0)) * scaleFactor
                            ptTotyu.X = (SankakuX(0) - SikiX) * scaleFactor
                            ptTotyu.Y = (SikiY - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ElseIf Sankaku = 1 Then
                            ptTotyu.X = (SankakuX(0) - SikiX) * scaleFactor
                            ptTotyu.Y = (SikiY - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                            ptStart.X = (SankakuX(1) - SikiX) * scaleFactor
                            ptStart.Y = (SikiY - SankakuY(1)) * scaleFactor
                        End If
                    ElseIf WorkStyle = 5 Or WorkStyle = 6 Then
                        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                            If SutiNyurokuData(16) = 0 Then
                                For i = 1 To 4
                                    ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                                Next i
                            Else
                                For i = 1 To 3
                                    ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                                Next i
                            End If
                        Else
                            For i = 1 To ItijiDataCount
                                ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                            Next i
                        End If
                        ptStart.X = (HyoujiX - SikiX) * scaleFactor
                        ptStart.Y = (SikiY - HyoujiY) * scaleFactor
                    ElseIf WorkStyle = 18 Then
                        ptHukusya1.X = Int((Val(CadData(WorkLine, 1)) - SikiX) * scaleFactor)
                        ptHukusya1.Y = Int((SikiY - Val(CadData(WorkLine, 2))) * scaleFactor)
                        ptHukusya1 = main_bord.PointToScreen(ptHukusya1)
                        ptHukusya2.X = Int((Val(CadData(WorkLine, 3)) - SikiX) * scaleFactor)
                        ptHukusya2.Y = Int((SikiY - Val(CadData(WorkLine, 4))) * scaleFactor)
                        ptHukusya2 = main_bord.PointToScreen(ptHukusya2)
                    ElseIf WorkStyle = 31 Then
                        ptTotyu.X = (TakakuX(1) - SikiX) * scaleFactor
                        ptTotyu.Y = (SikiY - TakakuY(1)) * scaleFactor
                        ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ptStart.X = (TakakuX(TakakuCount - 1) - SikiX) * scaleFactor
                        ptStart.Y = (SikiY - TakakuY(TakakuCount - 1)) * scaleFactor
                    ElseIf WorkStyle = 35 Then '　図面クリア
                        ptSakuzu(0).X = ptSakuzu(0).X * scaleFactor
                        ptSakuzu(0).Y = ptSakuzu(0).Y * scaleFactor
                        ptSakuzu(1).X = ptSakuzu(1).X * scaleFactor
                        ptSakuzu(1).Y = ptSakuzu(1).Y * scaleFactor
                        If SutiNyurokuDataCount <> 2 Then
                            ptSakuzu(2).X = ptSakuzu(2).X * scaleFactor
                            ptSakuzu(2).Y = ptSakuzu(2).Y * scaleFactor
                            If SutiNyurokuDataCount <> 3 Then
                                ptSakuzu(3).X = ptSakuzu(3).X * scaleFactor
                                ptSakuzu(3).Y = ptSakuzu(3).Y * scaleFactor
                            End If
                        End If
                    Else
                        ptStart.X = (HyoujiX - SikiX) * scaleFactor
                        ptStart.Y = (SikiY - HyoujiY) * scaleFactor
                    End If
                End If
            Case System.Windows.Forms.Keys.Enter
                ' Enter is consumed without a redraw.
                Exit Sub
            Case System.Windows.Forms.Keys.Escape ' ESCキーが押されたとき
                ' Escape runs 前に戻る only while the toolbar's back button is enabled, so the key and
                ' the button share the same availability.
                If ToolStrip戻る.Enabled = False Then Exit Sub
                Call 前に戻る()
                Exit Sub
            Case System.Windows.Forms.Keys.F1 ' F1 ｸﾞﾘｯﾄﾞ
                ' F1 to F7 each select a point-input mode only while the input-state panel is
                ' enabled, and exit before the redraw.
                If Panel入力状態.Enabled = False Then Exit Sub
                RadioButtonグリッド.Checked = True
                Exit Sub
            Case System.Windows.Forms.Keys.F2 ' F2 フリー
                If Panel入力状態.Enabled = False Then Exit Sub
                RadioButtonフリー.Checked = True
                Exit Sub
            Case System.Windows.Forms.Keys.F3 ' F3 端点
                If Panel入力状態.Enabled = False Then Exit Sub
                RadioButton端点.Checked = True
                Exit Sub
            Case System.Windows.Forms.Keys.F4 ' F4 交点
                If Panel入力状態.Enabled = False Then Exit Sub
                RadioButton交点.Checked = True
                Exit Sub
            Case System.Windows.Forms.Keys.F5 ' F5 線上点
                If Panel入力状態.Enabled = False Then Exit Sub
                RadioButton線上点.Checked = True
                Exit Sub
            Case System.Windows.Forms.Keys.F6 ' F6 直角点
                If Panel入力状態.Enabled = False Then Exit Sub
                RadioButton直角点.Checked = True
                Exit Sub
            Case System.Windows.Forms.Keys.F7 ' F7 中点
                If Panel入力状態.Enabled = False Then Exit Sub
                RadioButton中点.Checked = True
                Exit Sub
            Case Else
                ' Unhandled keys change nothing and skip the redraw.
                Exit Sub
        End Select

        ' The end point is set to a value far outside the ±60000 drawing range before the redraw.
        ptEnd.X = -500000
        ptEnd.Y = -500000

        ' IdoHyojiChk is True only for this GamenSaihyoji call and is cleared right after, so
        ' other callers see it False.
        IdoHyojiChk = True
        GamenSaihyoji()
        IdoHyojiChk = False
        'カーソル表示
        If WorkStyle = 31 Then
            TakakuLine()
        ElseIf WorkStyle = 7 Then
            If Sankaku = 1 Then
                SankakuLine()
            End If
        End If

        ' Returns the mouse cursor to the default arrow once the view change is finished.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ' Multiplies the clear-drawing points back by the current factor when a zoom step is not taken.
    Private Sub SakuzuModosu()
        ' Uses the same condition under which the key handler divided ptSakuzu, so only points
        ' that were divided are multiplied back. scaleFactor has already been restored to the
        ' saved value, so the points return to their earlier pixel values.
        If WorkStyle <> 35 Or Not drawFlag Then Exit Sub
        ptSakuzu(0).X = ptSakuzu(0).X * scaleFactor
        ptSakuzu(0).Y = ptSakuzu(0).Y * scaleFactor
        ptSakuzu(1).X = ptSakuzu(1).X * scaleFactor
        ptSakuzu(1).Y = ptSakuzu(1).Y * scaleFactor
        ' The same point-count rule as the division: point 2 is skipped when SutiNyurokuDataCount
        ' is 2, and point 3 when it is 2 or 3.
        If SutiNyurokuDataCount <> 2 Then
            ptSakuzu(2).X = ptSakuzu(2).X * scaleFactor
            ptSakuzu(2).Y = ptSakuzu(2).Y * scaleFactor
            If SutiNyurokuDataCount <> 3 Then
                ptSakuzu(3).X = ptSakuzu(3).X * scaleFactor
                ptSakuzu(3).Y = ptSakuzu(3).Y * scaleFactor
            End If
        End If
    End Sub

End Class
