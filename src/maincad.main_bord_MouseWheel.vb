' Handles mouse-wheel input on the panel main_bord: with Shift held it pans vertically, with
' Control it pans horizontally, and with neither it zooms by changing scaleFactor. Panning moves
' GentenX or GentenY by a tenth of the view and refuses a step that would push a view edge past
' ±60000 CAD units, while zooming stays between roughly 0.01 and 0.08 and is otherwise rolled back
' through SakuzuModosu. While drawFlag is set, the in-progress points (ptStart, ptTotyu,
' ptHukusya1/2, ptSakuzu) are shifted or re-projected, with the formula chosen by WorkStyle, so
' they stay on the same CAD positions. Each accepted step ends with GamenSaihyoji and, for some
' WorkStyle values, a guide-line redraw.
Partial Public Class maincad
    Inherits Form

#Region "マウスホイールCAD"
    ''' <summary>
    ''' The handler maps CAD to panel pixels as screenX = (cadX - tmp1) * scaleFactor and screenY =
    ''' (tmp2 - cadY) * scaleFactor, so tmp1 and tmp2 are the CAD coordinates of the left and top
    ''' edges. For example, an 800-pixel-wide panel at 0.02 gives w = 40000 CAD units, and with
    ''' GentenX = 0, tmp1 = -20000, so CAD x = -20000 lands on pixel 0.
    ''' </summary>
    Private Sub main_bord_MouseWheel(sender As Object, e As MouseEventArgs) Handles main_bord.MouseWheel
        Dim za, zb As Single
        Dim tmp1, tmp2 As Integer
        Dim tmp As Double
        Dim i, j, k, L1 As Integer

        ' The old scale is kept so that a zoom step leaving the allowed range can be undone.
        tmp = scaleFactor

        za = 0
        zb = 0


        'CAD座標-移動距離で都合の良い座標を探す
        tmp1 = Int(-w / 2 - w * GentenX)
        ' The edges come from the current fields w and h, which still belong to the old
        ' scaleFactor, so za and zb below are ptStart's CAD position before this step.
        tmp2 = Int(h / 2 + h * GentenY)
        ' This is the inverse of the mapping. After a zoom, ptStart is rebuilt from za and zb so
        ' that it stays on the same CAD point.
        za = (ptStart.X / scaleFactor) + tmp1
        zb = (-ptStart.Y / scaleFactor) + tmp2


        ' For WorkStyle 35 the ptSakuzu points are stored already scaled, so before a plain zoom
        ' they are divided by the old scale here and multiplied by the new scale further down. For
        ' example, X = 100 at 0.02 becomes 5000 here, then 125 at 0.025. Shift+Control together
        ' matches neither key test, so it also takes this step and the zoom branch.
        If WorkStyle = 35 And drawFlag And Control.ModifierKeys <> Keys.Shift And Control.ModifierKeys <> Keys.Control Then

            ptSakuzu(0).X = ptSakuzu(0).X / scaleFactor
            ptSakuzu(0).Y = ptSakuzu(0).Y / scaleFactor

            ptSakuzu(1).X = ptSakuzu(1).X / scaleFactor
            ptSakuzu(1).Y = ptSakuzu(1).Y / scaleFactor

            ' SutiNyurokuDataCount of 2 or 3 leaves the higher entries untouched, with the same
            ' cut-offs as in the multiply step.
            If SutiNyurokuDataCount = 2 Then
                GoTo 100
            End If

            ptSakuzu(2).X = ptSakuzu(2).X / scaleFactor
            ptSakuzu(2).Y = ptSakuzu(2).Y / scaleFactor

            If SutiNyurokuDataCount = 3 Then
                GoTo 100
            End If

            ptSakuzu(3).X = ptSakuzu(3).X / scaleFactor
            ptSakuzu(3).Y = ptSakuzu(3).Y / scaleFactor

        End If


100:
        ' A Delta of zero goes to the Else branch and zooms in.
        If e.Delta < 0 Then '←0の時マウスホイールを手前に
            If Control.ModifierKeys = Keys.Shift Then
                ' GentenY counts in view heights, so 0.1 pans by a tenth of the visible area. The
                ' bottom edge, -h/2 + h*GentenY, may not go below -60000; otherwise the step is
                ' reverted.
                GentenY = GentenY - 0.1
                h = Int(main_bord.Height / scaleFactor)
                If Int(-h / 2 + h * GentenY) < -60000 Then
                    GentenY = GentenY + 0.1
                    Exit Sub
                End If

                ' Lowering GentenY lowers tmp2 by 0.1*h CAD units, which moves every drawn point
                ' up by 0.1*h*scaleFactor, a tenth of the panel height in pixels. The in-progress
                ' points get the same shift.
                If drawFlag = True Then
                    ptStart.Y -= main_bord.Height * 0.1
                    ptTotyu.Y -= main_bord.Height * 0.1
                    ptHukusya1.Y -= main_bord.Height * 0.1
                    ptHukusya2.Y -= main_bord.Height * 0.1
                End If

            ElseIf Control.ModifierKeys = Keys.Control Then
                ' Horizontal case: the right edge, w/2 - w*GentenX, must stay at or below 60000.
                GentenX = GentenX - 0.1
                w = Int(main_bord.Width / scaleFactor)
                If Int(w / 2 - w * GentenX) > 60000 Then
                    GentenX = GentenX + 0.1
                    Exit Sub
                End If

                ' Lowering GentenX raises tmp1, so the drawing moves left by a tenth of the panel
                ' width, and these points follow.
                If drawFlag = True Then
                    ptStart.X -= main_bord.Width * 0.1
                    ptTotyu.X -= main_bord.Width * 0.1
                    ptHukusya1.X -= main_bord.Width * 0.1
                    ptHukusya2.X -= main_bord.Width * 0.1

                End If
            Else
                scaleFactor = scaleFactor - 0.005F  '0.005ずつズーム
                ' At 0.01, one more step gives 0.005, which is below the limit, so the old scale
                ' is restored, SakuzuModosu is called and no redraw happens.
                If scaleFactor < 0.01 Then
                    scaleFactor = tmp
                    SakuzuModosu()
                    Exit Sub
                End If

                ' Without drawFlag only the scale changes. Otherwise w and h are recomputed in CAD
                ' units for the new scale and the edges rebuilt before the points are
                ' re-projected.
                If drawFlag = True Then

                    w = main_bord.Width
                    h = main_bord.Height
                    w = Int(w / scaleFactor)
                    h = Int(h / scaleFactor)
                    tmp1 = Int(-w / 2 - w * GentenX)
                    tmp2 = Int(h / 2 + h * GentenY)

                    ' For WorkStyle 7, ptTotyu is kept in screen coordinates via PointToScreen
                    ' while ptStart stays in panel coordinates. With Sankaku 0 both sit on the
                    ' first Sankaku point; with Sankaku 1, ptStart moves to the second.
                    If WorkStyle = 7 Then
                        If Sankaku = 0 Then
                            ptStart.X = (SankakuX(0) - tmp1) * scaleFactor
                            ptStart.Y = (tmp2 - SankakuY(0)) * scaleFactor

                            ptTotyu.X = (SankakuX(0) - tmp1) * scaleFactor
                            ptTotyu.Y = (tmp2 - SankakuY(0)) * scaleFactor

                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ElseIf Sankaku = 1 Then
                            ptTotyu.X = (SankakuX(0) - tmp1) * scaleFactor
                            ptTotyu.Y = (tmp2 - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)

                            ptStart.X = (SankakuX(1) - tmp1) * scaleFactor
                            ptStart.Y = (tmp2 - SankakuY(1)) * scaleFactor

                        End If
                    ElseIf WorkStyle = 5 Or WorkStyle = 6 Then
                        '********合わせ
                        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                            '主-点点合わせ
                            If SutiNyurokuData(16) = 0 Then

                                ' Each ItijiData row holds two endpoints, in columns 1-2 and 3-4,
                                ' as offsets from PX1/PY1 rather than panel positions. Row i fills
                                ' ptSakuzu(2i-2) and ptSakuzu(2i-1), so row 2 fills entries 2 and
                                ' 3. Y is negated because panel Y grows downward. Four rows are
                                ' used when SutiNyurokuData(16) is 0, otherwise three.
                                For i = 1 To 4
                                    ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                                Next i
                            Else
                                For j = 1 To 3
                                    ptSakuzu(j * 2 - 2).X = Int((Val(ItijiData(j, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(j * 2 - 2).Y = -Int((Val(ItijiData(j, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(j * 2 - 1).X = Int((Val(ItijiData(j, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(j * 2 - 1).Y = -Int((Val(ItijiData(j, 4)) - PY1) * scaleFactor)
                                Next j
                            End If
                        Else
                            '主-寸
                            For k = 1 To ItijiDataCount
                                ' For other WorkSentakuSyile values all ItijiDataCount rows are
                                ' mapped, and a count of 0 fills nothing.
                                ptSakuzu(k * 2 - 2).X = Int((Val(ItijiData(k, 1)) - PX1) * scaleFactor)
                                ptSakuzu(k * 2 - 2).Y = -Int((Val(ItijiData(k, 2)) - PY1) * scaleFactor)
                                ptSakuzu(k * 2 - 1).X = Int((Val(ItijiData(k, 3)) - PX1) * scaleFactor)
                                ptSakuzu(k * 2 - 1).Y = -Int((Val(ItijiData(k, 4)) - PY1) * scaleFactor)

                            Next k

                        End If

                        ' ptStart returns to the CAD point captured in za/zb, projected with the
                        ' new edges.
                        ptStart.X = (za - tmp1) * scaleFactor
                        ptStart.Y = (tmp2 - zb) * scaleFactor

                    ElseIf WorkStyle = 18 Then
                        ' WorkStyle 18 re-projects both ends of CadData row WorkLine and converts
                        ' them to screen coordinates.
                        ptHukusya1.X = Int((Val(CadData(WorkLine, 1)) - tmp1) * scaleFactor)
                        ptHukusya1.Y = Int((tmp2 - Val(CadData(WorkLine, 2))) * scaleFactor)
                        ptHukusya1 = main_bord.PointToScreen(ptHukusya1)

                        ptHukusya2.X = Int((Val(CadData(WorkLine, 3)) - tmp1) * scaleFactor)
                        ptHukusya2.Y = Int((tmp2 - Val(CadData(WorkLine, 4))) * scaleFactor)
                        ptHukusya2 = main_bord.PointToScreen(ptHukusya2)
                    ElseIf WorkStyle = 31 Then

                        ' WorkStyle 31 puts ptTotyu on Takaku entry 1 and ptStart on the last
                        ' entry, TakakuCount - 1, so TakakuCount must be at least 1.
                        ptTotyu.X = (TakakuX(1) - tmp1) * scaleFactor
                        ptTotyu.Y = (tmp2 - TakakuY(1)) * scaleFactor
                        ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ptStart.X = (TakakuX(TakakuCount - 1) - tmp1) * scaleFactor
                        ptStart.Y = (tmp2 - TakakuY(TakakuCount - 1)) * scaleFactor

                    ElseIf WorkStyle = 35 Then

                        ' This undoes the earlier division, using the new scale.
                        ptSakuzu(0).X = ptSakuzu(0).X * scaleFactor
                        ptSakuzu(0).Y = ptSakuzu(0).Y * scaleFactor

                        ptSakuzu(1).X = ptSakuzu(1).X * scaleFactor
                        ptSakuzu(1).Y = ptSakuzu(1).Y * scaleFactor

                        If SutiNyurokuDataCount = 2 Then
                            GoTo 200
                        End If

                        ptSakuzu(2).X = ptSakuzu(2).X * scaleFactor
                        ptSakuzu(2).Y = ptSakuzu(2).Y * scaleFactor

                        If SutiNyurokuDataCount = 3 Then
                            GoTo 200
                        End If

                        ptSakuzu(3).X = ptSakuzu(3).X * scaleFactor
                        ptSakuzu(3).Y = ptSakuzu(3).Y * scaleFactor

200:
                    Else
                        ' Other WorkStyle values only need ptStart kept on its CAD point.
                        ptStart.X = (za - tmp1) * scaleFactor
                        ptStart.Y = (tmp2 - zb) * scaleFactor
                    End If


                End If
            End If
        Else
            If Control.ModifierKeys = Keys.Shift Then
                ' Wheel away from the user mirrors the branch above. The top edge, h/2 +
                ' h*GentenY, may not exceed 60000.
                GentenY = GentenY + 0.1
                h = Int(main_bord.Height / scaleFactor)
                If Int(h / 2 + h * GentenY) > 60000 Then
                    GentenY = GentenY - 0.1
                    Exit Sub
                End If

                If drawFlag = True Then
                    ptStart.Y += main_bord.Height * 0.1
                    ptTotyu.Y += main_bord.Height * 0.1
                    ptHukusya1.Y += main_bord.Height * 0.1
                    ptHukusya2.Y += main_bord.Height * 0.1
                End If
            ElseIf Control.ModifierKeys = Keys.Control Then
                GentenX = GentenX + 0.1
                w = Int(main_bord.Width / scaleFactor)
                ' The left edge, -w/2 - w*GentenX, may not drop below -60000.
                If Int(-w / 2 - w * GentenX) < -60000 Then
                    GentenX = GentenX - 0.1
                    Exit Sub
                End If


                If drawFlag = True Then
                    ptStart.X += main_bord.Width * 0.1
                    ptTotyu.X += main_bord.Width * 0.1
                    ptHukusya1.X += main_bord.Width * 0.1
                    ptHukusya2.X += main_bord.Width * 0.1
                End If
            Else
                scaleFactor = scaleFactor + 0.005F  '0.005ずつズーム
                ' For example, 0.08 plus a step gives 0.085, which is rolled back like the lower
                ' limit.
                If scaleFactor > 0.08 Then
                    scaleFactor = tmp
                    SakuzuModosu()
                    Exit Sub
                End If

                ' The re-projection below repeats the zoom-out case using the larger scale.
                If drawFlag = True Then


                    w = main_bord.Width
                    h = main_bord.Height
                    w = Int(w / scaleFactor)
                    h = Int(h / scaleFactor)
                    tmp1 = Int(-w / 2 - w * GentenX)
                    tmp2 = Int(h / 2 + h * GentenY)


                    If WorkStyle = 7 Then
                        If Sankaku = 0 Then
                            ptStart.X = (SankakuX(0) - tmp1) * scaleFactor
                            ptStart.Y = (tmp2 - SankakuY(0)) * scaleFactor

                            ptTotyu.X = (SankakuX(0) - tmp1) * scaleFactor
                            ptTotyu.Y = (tmp2 - SankakuY(0)) * scaleFactor

                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ElseIf Sankaku = 1 Then
                            ptTotyu.X = (SankakuX(0) - tmp1) * scaleFactor
                            ptTotyu.Y = (tmp2 - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)

                            ptStart.X = (SankakuX(1) - tmp1) * scaleFactor
                            ptStart.Y = (tmp2 - SankakuY(1)) * scaleFactor
                        End If
                    ElseIf WorkStyle = 5 Or WorkStyle = 6 Then

                        '********合わせ
                        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                            '主-点点合わせ
                            If SutiNyurokuData(16) = 0 Then

                                For L1 = 1 To 4
                                    ptSakuzu(L1 * 2 - 2).X = Int((Val(ItijiData(L1, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(L1 * 2 - 2).Y = -Int((Val(ItijiData(L1, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(L1 * 2 - 1).X = Int((Val(ItijiData(L1, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(L1 * 2 - 1).Y = -Int((Val(ItijiData(L1, 4)) - PY1) * scaleFactor)
                                Next L1
                            Else
                                For j = 1 To 3
                                    ptSakuzu(j * 2 - 2).X = Int((Val(ItijiData(j, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(j * 2 - 2).Y = -Int((Val(ItijiData(j, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(j * 2 - 1).X = Int((Val(ItijiData(j, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(j * 2 - 1).Y = -Int((Val(ItijiData(j, 4)) - PY1) * scaleFactor)
                                Next j
                            End If
                        Else
                            '主-寸
                            For i = 1 To ItijiDataCount
                                ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                            Next i

                        End If


                        ptStart.X = (za - tmp1) * scaleFactor
                        ptStart.Y = (tmp2 - zb) * scaleFactor
                    ElseIf WorkStyle = 18 Then
                        ptHukusya1.X = Int((Val(CadData(WorkLine, 1)) - tmp1) * scaleFactor)
                        ptHukusya1.Y = Int((tmp2 - Val(CadData(WorkLine, 2))) * scaleFactor)
                        ptHukusya1 = main_bord.PointToScreen(ptHukusya1)

                        ptHukusya2.X = Int((Val(CadData(WorkLine, 3)) - tmp1) * scaleFactor)
                        ptHukusya2.Y = Int((tmp2 - Val(CadData(WorkLine, 4))) * scaleFactor)
                        ptHukusya2 = main_bord.PointToScreen(ptHukusya2)
                    ElseIf WorkStyle = 31 Then

                        ptTotyu.X = (TakakuX(1) - tmp1) * scaleFactor
                        ptTotyu.Y = (tmp2 - TakakuY(1)) * scaleFactor
                        ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ptStart.X = (TakakuX(TakakuCount - 1) - tmp1) * scaleFactor
                        ptStart.Y = (tmp2 - TakakuY(TakakuCount - 1)) * scaleFactor

                    ElseIf WorkStyle = 35 Then

                        ptSakuzu(0).X = ptSakuzu(0).X * scaleFactor
                        ptSakuzu(0).Y = ptSakuzu(0).Y * scaleFactor

                        ptSakuzu(1).X = ptSakuzu(1).X * scaleFactor
                        ptSakuzu(1).Y = ptSakuzu(1).Y * scaleFactor

                        If SutiNyurokuDataCount = 2 Then
                            GoTo 300
                        End If

                        ptSakuzu(2).X = ptSakuzu(2).X * scaleFactor
                        ptSakuzu(2).Y = ptSakuzu(2).Y * scaleFactor

                        If SutiNyurokuDataCount = 3 Then
                            GoTo 300
                        End If

                        ptSakuzu(3).X = ptSakuzu(3).X * scaleFactor
                        ptSakuzu(3).Y = ptSakuzu(3).Y * scaleFactor

300:
                    Else
                        ptStart.X = (za - tmp1) * scaleFactor
                        ptStart.Y = (tmp2 - zb) * scaleFactor
                    End If

                End If
            End If
        End If

        ' ptEnd is set to -500000 on both axes, far outside the panel's pixel range.
        ptEnd.X = -500000
        ptEnd.Y = -500000

        ' The redraw uses the new origin and scale, then TakakuLine runs for WorkStyle 21, 22 and
        ' 31, or SankakuLine for WorkStyle 7 once Sankaku is 1.
        GamenSaihyoji()

        If WorkStyle = 21 Or WorkStyle = 22 Or WorkStyle = 31 Then
            TakakuLine()
        ElseIf WorkStyle = 7 Then
            If Sankaku = 1 Then
                SankakuLine()
            End If
        End If


        ' Paths that hit a pan or zoom limit exit earlier and never reach this line.
        Cursor.Current = Cursors.Default

    End Sub

#End Region


End Class
