' Turns mouse activity on the main_bord drawing surface into world coordinates and rubber-band
' previews for the current editing mode. MouseDown converts the click to world units and may pass
' an origin point to the zokuseihensyu1 form. For a few WorkStyle/WorkSentakuSyile combinations it
' also records a drag start in PX1/PY1 and ptStart and sets bDown and drawFlag. MouseMove repeats
' the same conversion to update the cursor labels. While drawFlag is set, it moves ptEnd and
' redraws the segment from ptStart, optionally snapped to an axis with Shift. Both handlers share
' scaleFactor, the GentenX/GentenY pan fractions, WorkStyle and the -500000 sentinel in ptEnd.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Imports System.IO.Ports
Imports System.Runtime.InteropServices

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' World coordinates where the current drag began, set together with ptStart in MouseDown. They
    ''' are typed Object, so arithmetic on them is late-bound under Option Strict Off.
    ''' </summary>
    Dim PX1, PY1 As Object
    ''' <summary>
    ''' World coordinates of the latest mouse press, recomputed on every MouseDown before any mode
    ''' check.
    ''' </summary>
    Dim WX, WY As Object
    ''' <summary>
    ''' Graphics for MouseDown and MouseMove, each rebuilt per event with the board's centred,
    ''' Y-flipped transform.
    ''' </summary>
    Dim gM As System.Drawing.Graphics
    Dim gMove As System.Drawing.Graphics
    Private Sub main_bord_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles main_bord.MouseMove
        Dim x1W As Object
        Dim y1W As Object
        Dim w, h As Integer
        Dim NY As Integer
        Dim nw, nh As Integer
        Dim oX As Integer
        ' Disposing before CreateGraphics keeps at most one live Graphics in this field across the
        ' many MouseMove events.
        If gMove IsNot Nothing Then gMove.Dispose()
        gMove = main_bord.CreateGraphics
        w = main_bord.Width
        h = main_bord.Height
        ' The origin sits at the board centre, shifted by GentenX/GentenY as fractions of the
        ' board size. The negative Y scale makes world Y grow upward.
        gMove.TranslateTransform(w / 2 + w * GentenX, h / 2 + h * GentenY)
        gMove.ScaleTransform(scaleFactor, -scaleFactor) '座標系を反転させる

        ' Visible width and height in world units. For example, an 800x600 board at scaleFactor 2
        ' spans 400x300 units.
        nw = Int(w / scaleFactor)
        nh = Int(h / scaleFactor)

        ' oX is the world X at the left edge and NY the world Y at the top edge. With the sizes
        ' above and zero pan, oX = -200 and NY = 150.
        oX = Int((-nw) / 2 - nw * GentenX)
        NY = Int(nh / 2 + nh * GentenY)

        ' Pixel to world is x = e.X/scale + oX and y = NY - e.Y/scale. A click at (100,100) gives
        ' (-150, 100), the inverse of gMove's transform apart from Int truncation of oX and NY.
        x1W = e.X
        y1W = e.Y
        x1W = x1W / scaleFactor
        y1W = y1W / scaleFactor
        x1W = x1W + oX
        y1W = NY - y1W

        ' The absolute position is shown only with no drag in progress or in WorkStyle 35. Fix
        ' truncates toward zero to one decimal, so -150.37 shows as -150.3.
        If WorkStyle = 35 Or drawFlag = False Then
            LabelＸ座標.Text = Fix(x1W * 10) / 10
            LabelＹ座標.Text = Fix(y1W * 10) / 10
        End If
        ' The branches are tested in order, so DXF_IdoChk, then HojoHensyu or the ToolStrip拡大２
        ' tool, take priority over every WorkStyle.
        If DXF_IdoChk = True Then
            If drawFlag = False Then Exit Sub

            ' -500000 means no segment has been drawn since the drag started. Otherwise the
            ' previous segment is passed to DrawRubberLine once more before ptEnd moves.
            If ptEnd.X <> -500000 Then
                DrawRubberLine(ptStart, ptEnd)
            End If
            ptEnd.X = e.X : ptEnd.Y = e.Y
            ' With Shift held, the end snaps to the dominant axis. Start (100,100) and mouse
            ' (130,110) give |dx|=30 > |dy|=10, so Y is pinned and the line is horizontal. Equal
            ' offsets pin X instead.
            If ShiftDownChk = True Then
                If Math.Abs(ptStart.X - ptEnd.X) <= Math.Abs(ptStart.Y - ptEnd.Y) Then
                    ptEnd.X = ptStart.X
                Else
                    ptEnd.Y = ptStart.Y
                End If
            End If
            DrawRubberLine(ptStart, ptEnd)
            ' Deltas are pixel offsets divided by scaleFactor. Y is start minus end because screen
            ' Y grows downward, so a drag 50 px up at scale 2 shows 25.
            LabelＸ座標D.Text = Fix((ptEnd.X - ptStart.X) * 10 / scaleFactor) / 10
            LabelＹ座標D.ForeColor = Color.Black
            LabelＹ座標D.Text = Fix((ptStart.Y - ptEnd.Y) * 10 / scaleFactor) / 10

            Exit Sub

        ElseIf HojoHensyu > 0 Or ToolStrip拡大２.Checked = True Then
            If drawFlag = False Then Exit Sub

            If ptEnd.X <> -500000 Then
                DrawRubberLine(ptStart, ptEnd)
            End If

            ptEnd.X = e.X : ptEnd.Y = e.Y
            DrawRubberLine(ptStart, ptEnd)

            Exit Sub

        End If
        ' And binds tighter than Or, so this covers WorkStyle 0, 6, 8–18, 20, 25–30, 34, 37–47,
        ' 49–69 and 111. Values 19 and 48, and every value handled in the branches below, fall
        ' outside it.
        If WorkStyle = 0 Or WorkStyle = 6 Or _
        WorkStyle >= 8 And WorkStyle < 19 Or WorkStyle > 37 And WorkStyle < 48 Or WorkStyle = 20 Or WorkStyle > 24 And WorkStyle < 31 Or WorkStyle = 34 Or _
        WorkStyle > 48 And WorkStyle < 69 Or WorkStyle = 37 Or WorkStyle = 69 Or WorkStyle = 111 Then '直線キャンセル
            If drawFlag = False Then Exit Sub

            If ptEnd.X <> -500000 Then
                DrawRubberLine(ptStart, ptEnd)
            End If

            ptEnd.X = e.X : ptEnd.Y = e.Y

            If ShiftDownChk = True Then

                If Math.Abs(ptStart.X - ptEnd.X) <= Math.Abs(ptStart.Y - ptEnd.Y) Then
                    ptEnd.X = ptStart.X
                Else
                    ptEnd.Y = ptStart.Y
                End If
            End If

            DrawRubberLine(ptStart, ptEnd)
            ' WorkStyle 18 previews the segment but leaves the delta labels unchanged.
            If WorkStyle <> 18 Then
                LabelＸ座標D.Text = Fix((ptEnd.X - ptStart.X) * 10 / scaleFactor) / 10
                LabelＹ座標D.ForeColor = Color.Black
                LabelＹ座標D.Text = Fix((ptStart.Y - ptEnd.Y) * 10 / scaleFactor) / 10

            End If
        ElseIf WorkStyle = 7 Then '境界補正
            If drawFlag = False Then Exit Sub
            If ptEnd.X <> -500000 Then
                DrawRubberLine(ptStart, ptEnd)
            End If
            ptEnd.X = e.X : ptEnd.Y = e.Y

            If ShiftDownChk = True Then
                If Math.Abs(ptStart.X - ptEnd.X) <= Math.Abs(ptStart.Y - ptEnd.Y) Then
                    ptEnd.X = ptStart.X
                Else
                    ptEnd.Y = ptStart.Y
                End If
            End If
            DrawRubberLine(ptStart, ptEnd)
            LabelＸ座標D.Text = Fix((ptEnd.X - ptStart.X) * 10 / scaleFactor) / 10
            LabelＹ座標D.ForeColor = Color.Black
            LabelＹ座標D.Text = Fix((ptStart.Y - ptEnd.Y) * 10 / scaleFactor) / 10

        ElseIf WorkStyle = 2 Or WorkStyle = 3 Or WorkStyle = 300 Then '部品補正,線分補正
            If drawFlag = False Then Exit Sub
            ' WorkStyle 2 needs both drawFlag and bDown, which MouseDown sets together when its
            ' drag starts.
            If WorkStyle = 2 And bDown = False Then Exit Sub

            If ptEnd.X <> -500000 Then
                DrawRubberLine(ptStart, ptEnd)
            End If
            ptEnd.X = e.X : ptEnd.Y = e.Y

            DrawRubberLine(ptStart, ptEnd)
            LabelＸ座標D.Text = Fix((ptEnd.X - ptStart.X) * 10 / scaleFactor) / 10
            LabelＹ座標D.ForeColor = Color.Black
            LabelＹ座標D.Text = Fix((ptStart.Y - ptEnd.Y) * 10 / scaleFactor) / 10

            ' DrawstyleChk records drag direction in screen pixels. Pressing at Y=200 and moving
            ' to Y=150 (upward) sets True, while moving to 250 or staying level sets False.
            ' Selection styles 3 and 8 always get False.
            If WorkStyle = 2 Then
                If (WorkSentakuSyile = 3 Or WorkSentakuSyile = 8) Then
                    DrawstyleChk = False
                Else
                    If ptStart.Y <= e.Y Then
                        DrawstyleChk = False
                    Else
                        DrawstyleChk = True

                    End If
                End If
            ElseIf WorkStyle = 3 Or WorkStyle = 300 Then
                DrawstyleChk = False

            End If
        ElseIf WorkStyle = 112 Then '前線描画

            ' With IdoHukusyaChk set, WorkStyle 112 draws no preview at all.
            If IdoHukusyaChk = False Then
                If drawFlag = False Then Exit Sub

                If ptEnd.X <> -500000 Then
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ptEnd.X = e.X : ptEnd.Y = e.Y

                DrawRubberLine(ptStart, ptEnd)
                LabelＸ座標D.Text = Fix((ptEnd.X - ptStart.X) * 10 / scaleFactor) / 10
                LabelＹ座標D.ForeColor = Color.Black
                LabelＹ座標D.Text = Fix((ptStart.Y - ptEnd.Y) * 10 / scaleFactor) / 10
                If WorkSentakuSyile = 11 Then
                    DrawstyleChk = False
                Else
                    If ptStart.Y <= e.Y Then
                        DrawstyleChk = False
                    Else
                        DrawstyleChk = True

                    End If
                End If
            End If

        ElseIf WorkStyle = 4 Or WorkStyle = 5 Then '円補正,円分補正
            ' Without IdoHukusyaChk, a held button is required and only the direction goes to
            ' DrawstyleChk, with no labels. With it, the preview uses Shift snapping and delta
            ' labels.
            If IdoHukusyaChk = False Then
                If drawFlag = False Then Exit Sub
                If bDown = False Then Exit Sub

                If ptEnd.X <> -500000 Then
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ptEnd.X = e.X : ptEnd.Y = e.Y

                DrawRubberLine(ptStart, ptEnd)
                If ptStart.Y <= e.Y Then
                    DrawstyleChk = False
                Else
                    DrawstyleChk = True
                End If
            Else '部分移動
                If drawFlag = False Then Exit Sub

                If ptEnd.X <> -500000 Then
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ptEnd.X = e.X : ptEnd.Y = e.Y

                If ShiftDownChk = True Then
                    If Math.Abs(ptStart.X - ptEnd.X) <= Math.Abs(ptStart.Y - ptEnd.Y) Then
                        ptEnd.X = ptStart.X
                    Else
                        ptEnd.Y = ptStart.Y
                    End If
                End If
                DrawRubberLine(ptStart, ptEnd)
                LabelＸ座標D.Text = Fix((ptEnd.X - ptStart.X) * 10 / scaleFactor) / 10
                LabelＹ座標D.ForeColor = Color.Black
                LabelＹ座標D.Text = Fix((ptStart.Y - ptEnd.Y) * 10 / scaleFactor) / 10
            End If

        ElseIf WorkStyle = 21 Or WorkStyle = 22 Or WorkStyle = 31 Then '外周指定、和算用枠指定、カーソル移動
            ' In these modes a preview is drawn only under selection styles 5 and 11.
            If WorkSentakuSyile = 5 Or WorkSentakuSyile = 11 Then '中心移動
                If drawFlag = False Then Exit Sub

                If ptEnd.X <> -500000 Then
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ptEnd.X = e.X : ptEnd.Y = e.Y


                DrawRubberLine(ptStart, ptEnd)
            End If
        ElseIf WorkStyle = 32 Then '和算用交線指定
            If drawFlag = False Then Exit Sub

            If ptEnd.X <> -500000 Then
                DrawRubberLine(ptStart, ptEnd)
            End If
            ptEnd.X = e.X : ptEnd.Y = e.Y

            DrawRubberLine(ptStart, ptEnd)
        ElseIf WorkSentakuSyile = 3 And WorkStyle = 19 Then '寸断した移動線を設定する
            If drawFlag = False Then Exit Sub

            If ptEnd.X <> -500000 Then
                DrawRubberLine(ptStart, ptEnd)
            End If

            ptEnd.X = e.X : ptEnd.Y = e.Y

            DrawRubberLine(ptStart, ptEnd)
            drawFlag = True
        ElseIf WorkStyle = 35 Then
            If drawFlag = False Then Exit Sub
            ' Styles 0 and 6 return right after drawing, skipping the drawFlag assignment below.
            ' Style 1 also draws, and any other style only keeps drawFlag True.
            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then '曲点拡大
                If ptEnd.X <> -500000 Then
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ptEnd.X = e.X : ptEnd.Y = e.Y
                DrawRubberLine(ptStart, ptEnd)
                Exit Sub

            ElseIf WorkSentakuSyile = 1 Then 'S「交線捨て」
                If ptEnd.X <> -500000 Then
                    DrawRubberLine(ptStart, ptEnd)
                End If

                ptEnd.X = e.X : ptEnd.Y = e.Y

                DrawRubberLine(ptStart, ptEnd)
            End If
            drawFlag = True

        ElseIf WorkStyle = 36 Then
            If drawFlag = False Then Exit Sub

            If ptEnd.X <> -500000 Then
                DrawRubberLine(ptStart, ptEnd)
            End If

            ptEnd.X = e.X : ptEnd.Y = e.Y

            DrawRubberLine(ptStart, ptEnd)

        ElseIf WorkStyle = 110 Then
            ' This is the same split as WorkStyle 4/5, except the held-button preview always sets
            ' DrawstyleChk to False.
            If IdoHukusyaChk = False Then
                If drawFlag = False Then Exit Sub
                If bDown = False Then Exit Sub
                If ptEnd.X <> -500000 Then
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ptEnd.X = e.X : ptEnd.Y = e.Y

                DrawRubberLine(ptStart, ptEnd)
                DrawstyleChk = False
            Else
                If drawFlag = False Then Exit Sub

                If ptEnd.X <> -500000 Then
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ptEnd.X = e.X : ptEnd.Y = e.Y

                If ShiftDownChk = True Then
                    If Math.Abs(ptStart.X - ptEnd.X) <= Math.Abs(ptStart.Y - ptEnd.Y) Then
                        ptEnd.X = ptStart.X
                    Else
                        ptEnd.Y = ptStart.Y
                    End If
                End If
                DrawRubberLine(ptStart, ptEnd)
                LabelＸ座標D.Text = Fix((ptEnd.X - ptStart.X) * 10 / scaleFactor) / 10
                LabelＹ座標D.ForeColor = Color.Black
                LabelＹ座標D.Text = Fix((ptStart.Y - ptEnd.Y) * 10 / scaleFactor) / 10
            End If
        End If
    End Sub
    ''' <summary>
    ''' Repeats MouseMove's transform and pixel-to-world conversion and stores the result in WX/WY.
    ''' It then decides whether this press opens the point-entry form or starts a drag.
    ''' </summary>
    Private Sub main_bord_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles main_bord.MouseDown
        If gM IsNot Nothing Then gM.Dispose()
        gM = main_bord.CreateGraphics

        w = main_bord.Width
        h = main_bord.Height
        gM.TranslateTransform(w / 2 + w * GentenX, h / 2 + h * GentenY)
        gM.ScaleTransform(scaleFactor, -scaleFactor) '座標系を反転させる
        ' w and h are reused as the visible size in world units, so the transform above must be
        ' built before they are overwritten.
        w = Int(w / scaleFactor)
        h = Int(h / scaleFactor)
        Dim oY As Integer
        Dim oX As Integer

        oX = Int((-w) / 2 - w * GentenX)
        oY = Int(h / 2 + h * GentenY)

        WX = e.X
        WY = e.Y
        WX = WX / scaleFactor
        WY = WY / scaleFactor
        WX = WX + oX
        WY = oY - WY


        ' DXF_IdoChk ends press handling once WX/WY have been updated.
        If DXF_IdoChk = True Then
            Exit Sub
        End If
        ' Stores the click, truncated toward zero to 0.1, in GenTenSousaX/Y, then disables the
        ' board and input panel and shows zokuseihensyu1 modelessly. Execution then continues into
        ' the button handling below.
        If FromZokuseiHensyu1 = 1 And GenTenSousaCHK = True Then
            PointStyleSelect()
            GenTenSousaX = Fix(WX * 10) / 10
            GenTenSousaY = Fix(WY * 10) / 10
            Me.main_bord.Enabled = False
            Application.DoEvents() 'メッセージ処理

            Me.Panel入力状態.Enabled = False
            zokuseihensyu1.Show()
            '文字座標指定になる。
        End If
        Select Case e.Button
            Case MouseButtons.Left
                ' HojoHensyu and the zoom tool are checked before any selection style, the same
                ' priority as in MouseMove.
                If HojoHensyu > 0 Then
                    Exit Sub
                ElseIf ToolStrip拡大２.Checked = True Then
                    Call SitenSettei(oX, oY)

                ElseIf WorkSentakuSyile = 1 Or WorkSentakuSyile = 2 Or WorkSentakuSyile = 3 Or WorkSentakuSyile = 4 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 7 Or WorkSentakuSyile = 11 Then

                    If WorkStyle = 2 Then
                        bDown = True
                        ' drawFlag blocks a restart, so a second press during a drag keeps the
                        ' original start point.
                        If drawFlag = False Then
                            PX1 = WX : PY1 = WY
                            ' Converting back gives (WX - oX)*scale = e.X, so ptStart is the click
                            ' pixel. This is the space DrawRubberLine and the MouseMove deltas
                            ' work in.
                            ptStart.X = (WX - oX) * scaleFactor
                            ptStart.Y = (oY - WY) * scaleFactor
                            drawFlag = True

                            ' Resetting the sentinel stops the next MouseMove from redrawing a
                            ' stale end point.
                            ptEnd.X = -500000
                            ptEnd.Y = -500000


                        End If
                    ElseIf WorkStyle = 110 Then '移動
                        If IdoHukusyaChk = False Then
                            bDown = True
                            If drawFlag = False Then
                                PX1 = WX : PY1 = WY
                                ptStart.X = (WX - oX) * scaleFactor
                                ptStart.Y = (oY - WY) * scaleFactor
                                drawFlag = True
                                ptEnd.X = -500000
                                ptEnd.Y = -500000
                            End If
                        End If
                    ElseIf WorkStyle = 112 Then '前線描画
                        ' bDown is set even when IdoHukusyaChk is on; only the drag start depends
                        ' on it.
                        bDown = True
                        If drawFlag = False And IdoHukusyaChk = False Then
                            PX1 = WX : PY1 = WY
                            ptStart.X = (WX - oX) * scaleFactor
                            ptStart.Y = (oY - WY) * scaleFactor
                            drawFlag = True
                            ptEnd.X = -500000
                            ptEnd.Y = -500000
                        End If
                    ElseIf WorkStyle = 4 Or WorkStyle = 5 Then '円補正,円分補正
                        If IdoHukusyaChk = False Then
                            bDown = True
                            If drawFlag = False Then
                                PX1 = WX : PY1 = WY
                                ptStart.X = (WX - oX) * scaleFactor
                                ptStart.Y = (oY - WY) * scaleFactor
                                drawFlag = True

                                ptEnd.X = -500000
                                ptEnd.Y = -500000
                            End If
                        End If
                    End If
                ElseIf WorkSentakuSyile = 0 And WorkStyle = 110 Then  '移動と維持
                        If IdoHukusyaChk = False Then
                            bDown = True
                            If drawFlag = False Then
                                PX1 = WX : PY1 = WY
                                ptStart.X = (WX - oX) * scaleFactor
                                ptStart.Y = (oY - WY) * scaleFactor
                                drawFlag = True

                                ptEnd.X = -500000
                                ptEnd.Y = -500000
                            End If
                        End If
                    End If

            ' Right-button presses take no action here.
            Case MouseButtons.Right

        End Select
    End Sub

End Class
