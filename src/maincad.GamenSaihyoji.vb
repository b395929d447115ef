' Redraws the main drawing picture box from scratch. It swaps in a fresh bitmap and rebuilds the
' shared Graphics object g with a world transform. That transform puts the origin at the view
' centre shifted by GentenX/GentenY and makes Y point up. It then draws the grid and axes, the
' layer chosen by WorkSentakuSyile, optional boundary, outline and auxiliary lines, and finally a
' framed ruler with coordinate labels. The visible world rectangle computed early (x_haba,
' PaintX2, PaintY1, PaintY2) bounds every grid line, axis, frame band and label. Besides drawing,
' the method writes Label壁量Ｘ, column 7 of CadData and six fields copied from HozonCHK, and it
' leaves g holding the Y-up transform.
Imports System.Drawing.Drawing2D
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Sub GamenSaihyoji()
        Dim myBitmap As Bitmap
        ' zahyo is used from index 1 to 4, either as the endpoints x1, y1, x2, y2 of a line or as
        ' a centre plus half-sizes; index 0 is not read in this method.
        Dim zahyo(4) As Integer
        Dim myFont As Font
        ' SinFlg and KFLG are reused: in the grid loops SinFlg is the solid/dash phase, and in the
        ' ruler part both hold the widths of the frame bands.
        Dim hy1, hy2, step_Renamed, cnt, i, SinFlg, KFLG As Integer
        Dim myPen As System.Drawing.Pen
        Dim PosX, PosY As Single
        Dim sf As StringFormat
        Dim sSize As SizeF
        Dim MyString As String
        ' MW is an untyped (Object) array holding the outline extents in the order X1, X2, Y1, Y2.
        Dim MW(3)
        ' Any runtime error inside the redraw is ignored and execution resumes at the next
        ' statement, so one failing step or called routine does not abort the rest of the picture.
        On Error Resume Next
        'メイン描画画面の大きさが１０より小さい場合は描画を終わる
        If main_bord.Width < 10 Then
            ' A picture box under 10 pixels in either direction gets no redraw, and its current
            ' image is left as is.
            Exit Sub
        End If
        If main_bord.Height < 10 Then
            Exit Sub
        End If
        ' GamenHyojiChk set to True suppresses the whole redraw, including the bitmap swap.
        If GamenHyojiChk Then
            Exit Sub
        End If
        'メイン描画画面を更新する
        Dim oldImage As Image = main_bord.Image
        ' g is a class-level field; the previous Graphics is disposed before a new one is created
        ' from the new bitmap.
        If g IsNot Nothing Then g.Dispose()
        myBitmap = New Bitmap(main_bord.Width, main_bord.Height)    'Bitmap
        ' The new bitmap is assigned to the picture box before the old image is disposed, so the
        ' control never holds a disposed image.
        main_bord.Image = myBitmap
        If oldImage IsNot Nothing Then oldImage.Dispose()
        ' g keeps pointing at this bitmap after the method returns, together with whatever
        ' transform is left on it at the end.
        g = Graphics.FromImage(main_bord.Image) 'Graphics
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit  'AntiAlias
        ' The starting zoom is computed only on the first redraw, and afterwards scaleFactor keeps
        ' whatever value it holds. For HyojunBairitu = 2 it starts at 2 * 0.005 + 0.023 = 0.033.
        If SaisyoScaleChk = False Then
            scaleFactor = (HyojunBairitu * 0.005) + 0.023
            SaisyoScaleChk = True
        End If
        ' w and h start as the picture size in pixels. The translate that follows puts world (0,0)
        ' at the centre plus GentenX/GentenY fractions of the size, and the negative Y scale makes
        ' world Y grow upwards.
        w = main_bord.Width
        h = main_bord.Height

        'X,Y軸の原点をpicboxの中心に移動。
        g.TranslateTransform(CSng((w / 2) + (w * GentenX)), CSng((h / 2) + (h * GentenY)))

        'Y軸の向きと拡大率を設定。
        g.ScaleTransform(CSng(scaleFactor), CSng(-scaleFactor))

        '描画エリアを拡大率に応じて広げる。
        w = Int(w / scaleFactor)
        ' From here on, w and h are the view size in world units: an 800 x 600 box at scaleFactor
        ' 0.033 gives w = 24242 and h = 18181.
        h = Int(h / scaleFactor)
        '描画エリアの高さ、幅。センターを0にするため二分の一を行う
        Dim x_haba, PaintX1, PaintX2, y_haba, PaintY1, PaintY2 As Integer

        ' These four values are the world coordinates of the view edges, found by inverting the
        ' transform. With GentenX = 0 and w = 24242, x_haba = -12121 and PaintX2 = 12121; PaintY1
        ' is the top edge and PaintY2 the bottom because Y points up.
        x_haba = CInt(Int((-w / 2) - (w * GentenX)))      'PaintX1　左端
        PaintX2 = CInt(Int((w / 2) - (w * GentenX)))       'PaintX2　右端
        PaintY1 = CInt(Int((h / 2) + (h * GentenY)))       'PaintY1  上端
        PaintY2 = CInt(Int((-h / 2) + (h * GentenY)))      'PaintY2  下端

        myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(240, 240, 240)))

        'グリットを表示
        'グリットの範囲を決める
        If GRIDONCHK = False Then
        ElseIf GRIDBUNKATU = 2 Or GRIDBUNKATU = 4 Then
            ' Starting the phase at 1 makes the first line dashed and then the lines alternate, so
            ' every second line is solid. With GRID "600" the solid ones fall on 1200, 2400 and so
            ' on.
            SinFlg = 1 '交互にPENの濃さ、線の種類を変える　初期値１
            'グリットの横線//////////////////////////////////////////////////
            For step_Renamed = 1 To 200
                ' Lines are placed symmetrically at plus and minus step * GRID, with at most 200
                ' on each side.
                hy1 = CInt(Int(step_Renamed * Val(GRID)))
                ' The loop stops only when the positive line is past the right edge and the
                ' mirrored one is past the left edge, so an off-centre origin still gets lines
                ' across its longer side.
                If (0 - hy1) < x_haba And hy1 > PaintX2 Then Exit For
                If SinFlg = 0 Then
                    SinFlg = 1
                    ' Solid lines take a shade chosen by GridColor 0 to 3, one step darker when
                    ' GRIDColorUpCHK is set; dashed lines always use the unadjusted shade.
                    If GRIDColorUpCHK = True Then   'GRIDColorUpCHK -180,20,50,100 0,1,2,3
                        Select Case GridColor
                            Case 0
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(206, 206, 206)))
                            Case 1
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(170, 170, 170)))
                            Case 2
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(122, 122, 122)))
                            Case 3
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(122, 122, 122)))
                        End Select
                    Else
                        Select Case GridColor
                            Case 0
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(230, 230, 230)))
                            Case 1
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(206, 206, 206)))
                            Case 2
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(170, 170, 170)))
                            Case 3
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(122, 122, 122)))
                        End Select
                    End If
                    myPen.DashStyle = DashStyle.Solid
                Else
                    SinFlg = 0
                    Select Case GridColor
                        Case 0
                            myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(230, 230, 230)))
                        Case 1
                            myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(206, 206, 206)))
                        Case 2
                            myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(170, 170, 170)))
                        Case 3
                            myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(122, 122, 122)))
                    End Select
                    myPen.DashStyle = DashStyle.Dash
                    ' Below a scaleFactor of 0.025 the dashed lines are not drawn at all, leaving
                    ' only the solid ones; the GoTo GRID_1 path simply continues to the drawing.
                    If scaleFactor < 0.025 Then GoTo GRID_2 Else GoTo GRID_1
GRID_1:
                End If
                ' Each line is drawn only while it lies strictly inside the view; the mirrored
                ' negative line is tested separately.
                If hy1 < PaintX2 Then g.DrawLine(myPen, hy1, PaintY2, hy1, PaintY1)
                If (0 - hy1) > x_haba Then g.DrawLine(myPen, (0 - hy1), PaintY2, (0 - hy1), PaintY1)
GRID_2:
                ' A new pen is created on every step and is disposed here whether or not it was
                ' used.
                myPen.Dispose()
            Next step_Renamed
            'グリットの縦線//////////////////////////////////////////////////
            SinFlg = 1 '交互にPENの濃さ、線の種類を変える　初期値１
            ' The second loop repeats the same scheme for lines of constant Y, bounded by PaintY2
            ' and PaintY1 and spanning the full view width.
            For step_Renamed = 1 To 200
                hy1 = CInt(Int(step_Renamed * Val(GRID)))
                If (0 - hy1) < PaintY2 And hy1 > PaintY1 Then Exit For
                If SinFlg = 0 Then
                    SinFlg = 1
                    If GRIDColorUpCHK = True Then
                        Select Case GridColor
                            Case 0
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(206, 206, 206)))
                            Case 1
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(170, 170, 170)))
                            Case 2
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(122, 122, 122)))
                            Case 3
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(122, 122, 122)))
                        End Select
                    Else
                        Select Case GridColor
                            Case 0
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(230, 230, 230)))
                            Case 1
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(206, 206, 206)))
                            Case 2
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(170, 170, 170)))
                            Case 3
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(122, 122, 122)))
                        End Select
                    End If
                    myPen.DashStyle = DashStyle.Solid
                Else
                    SinFlg = 0
                    Select Case GridColor
                        Case 0
                            myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(230, 230, 230)))
                        Case 1
                            myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(206, 206, 206)))
                        Case 2
                            myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(170, 170, 170)))
                        Case 3
                            myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(122, 122, 122)))
                    End Select
                    myPen.DashStyle = DashStyle.Dash
                    If scaleFactor < 0.025 Then GoTo GRID_2A Else GoTo GRID_1A
GRID_1A:
                End If
                If hy1 < PaintY1 Then g.DrawLine(myPen, x_haba, hy1, PaintX2, hy1)
                If (0 - hy1) > PaintY2 Then g.DrawLine(myPen, x_haba, (0 - hy1), PaintX2, (0 - hy1))
GRID_2A:
                myPen.Dispose()
            Next step_Renamed
        ElseIf GRIDBUNKATU = 3 Or GRIDBUNKATU = 6 Then
            ' Here lines sit at two-thirds of GRID, and the phase counter gives two dashed lines
            ' and then one solid. Starting at 1, the dashed branch steps it to 2, then to 3, which
            ' wraps to 0; 0 draws a solid line and resets the counter to 1.
            SinFlg = 1
            'グリットの横線//////////////////////////////////////////////////
            For step_Renamed = 1 To 200
                ' With GRID "600" lines fall at 400, 800, 1200, and so on, and the solid ones at
                ' 1200, 2400, the same places as in the two-way split.
                hy1 = CInt(Int(step_Renamed * Val(GRID) * 2 / 3))
                If (0 - hy1) < x_haba And hy1 > PaintX2 Then Exit For
                If SinFlg = 0 Then
                    SinFlg = 1
                    If GRIDColorUpCHK = True Then
                        Select Case GridColor
                            Case 0
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(206, 206, 206)))
                            Case 1
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(170, 170, 170)))
                            Case 2
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(122, 122, 122)))
                            Case 3
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(122, 122, 122)))
                        End Select
                    Else
                        Select Case GridColor
                            Case 0
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(230, 230, 230)))
                            Case 1
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(206, 206, 206)))
                            Case 2
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(170, 170, 170)))
                            Case 3
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(122, 122, 122)))
                        End Select
                    End If
                    myPen.DashStyle = DashStyle.Solid
                Else
                    Select Case GridColor
                        Case 0
                            myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(230, 230, 230)))
                        Case 1
                            myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(206, 206, 206)))
                        Case 2
                            myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(170, 170, 170)))
                        Case 3
                            myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(122, 122, 122)))
                    End Select
                    myPen.DashStyle = DashStyle.Dash
                    SinFlg += 1
                    If SinFlg = 3 Then SinFlg = 0

                    ' As in the two-way split, dashed lines are skipped when scaleFactor is below
                    ' 0.025.
                    If scaleFactor < 0.025 Then GoTo GRID_2AA Else GoTo GRID_1AA
GRID_1AA:
                End If
                If hy1 < PaintX2 Then g.DrawLine(myPen, hy1, PaintY2, hy1, PaintY1)
                If (0 - hy1) > x_haba Then g.DrawLine(myPen, (0 - hy1), PaintY2, (0 - hy1), PaintY1)
GRID_2AA:
                myPen.Dispose()
            Next step_Renamed
            'グリットの縦線//////////////////////////////////////////////////
            SinFlg = 1
            ' This is the constant-Y counterpart of the loop above, with the same spacing and dash
            ' pattern.
            For step_Renamed = 1 To 200
                hy1 = CInt(Int(step_Renamed * Val(GRID) * 2 / 3))
                If (0 - hy1) < PaintY2 And hy1 > PaintY1 Then Exit For
                If SinFlg = 0 Then
                    SinFlg = 1
                    If GRIDColorUpCHK = True Then
                        Select Case GridColor
                            Case 0
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(206, 206, 206)))
                            Case 1
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(170, 170, 170)))
                            Case 2
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(122, 122, 122)))
                            Case 3
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(122, 122, 122)))
                        End Select
                    Else
                        Select Case GridColor
                            Case 0
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(230, 230, 230)))
                            Case 1
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(206, 206, 206)))
                            Case 2
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(170, 170, 170)))
                            Case 3
                                myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(122, 122, 122)))
                        End Select
                    End If
                    myPen.DashStyle = DashStyle.Solid
                Else
                    Select Case GridColor
                        Case 0
                            myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(230, 230, 230)))
                        Case 1
                            myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(206, 206, 206)))
                        Case 2
                            myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(170, 170, 170)))
                        Case 3
                            myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(122, 122, 122)))
                    End Select
                    myPen.DashStyle = DashStyle.Dash
                    SinFlg += 1
                    If SinFlg = 3 Then SinFlg = 0
                    If scaleFactor < 0.025 Then GoTo GRID_2AB Else GoTo GRID_1AB
GRID_1AB:
                End If
                If hy1 < PaintY1 Then g.DrawLine(myPen, x_haba, hy1, PaintX2, hy1)
                If (0 - hy1) > PaintY2 Then g.DrawLine(myPen, x_haba, (0 - hy1), PaintX2, (0 - hy1))
GRID_2AB:
                myPen.Dispose()
            Next step_Renamed
        End If
        'X軸Y軸を描く
        g.DrawLine(Pens.Orange, x_haba, 0, PaintX2, 0) 'Ｘ軸
        g.DrawLine(Pens.Orange, 0, PaintY2, 0, PaintY1) 'Ｙ軸

        'グリットの横線//////////////////終り//////////////////////////////////
        'グリットの縦線//////////////////終り//////////////////////////////////

        '部屋を描く
        If WorkSentakuSyile = 2 Or WorkSentakuSyile = 4 Or WorkSentakuSyile = 5 Or WorkSentakuSyile = 7 Or WorkSentakuSyile = 8 Or WorkSentakuSyile = 11 Then
        Else
            ' For any mode other than 2, 4, 5, 7, 8 and 11, YukaMensekiSantei and KabeRyoSantei
            ' run before drawing unless IdoHyojiChk is set. The branches below read SumYukaMenseki
            ' and the KabeRyo arrays for the current Kaisu.
            If IdoHyojiChk = False Then
                YukaMensekiSantei()
                KabeRyoSantei()
            End If
        End If

        ' Modes 1 and 3, and mode 4 when TaiShindanKOHO is 2, share this layer. A checked バックデータ表示
        ' replaces the room drawing with DXFHeyaHyoji2 followed by DXFHeyaHyoji.
        If WorkSentakuSyile = 1 Or WorkSentakuSyile = 3 Or (WorkSentakuSyile = 4 And TaiShindanKOHO = 2) Then
            If バックデータ表示ToolStripMenuItem.Checked = True Then
                DXFHeyaHyoji2()
                DXFHeyaHyoji()
            Else
                ' Above the first floor, with 直下壁柱 checked, the lower-floor walls and columns are
                ' drawn through TyokkaKabeHasiraHyoji instead of the general sequence.
                If Kaisu > 1 And 直下壁柱ToolStripMenuItem.Checked = True Then
                    If GenHasiraKabeHyoji = True Then HeyaHiHyoji()
                    HeyameiHiHyoji2()
                    HeyaSyokyoHiHyoji3()
                    TyokkaKabeHasiraHyoji()
                Else
                    If 一般バックデータ表示ToolStripMenuItem.Checked = True Then
                        DXFHeyaHyoji2()
                        DXFHeyaHyoji()
                    Else
                        KabeHiHyoji2()
                        If GenHasiraKabeHyoji = True Then HeyaHiHyoji()
                        HeyameiHiHyoji2()
                        ' When GenHasiraKabeNo is 2 and GenHasiraKabeHyoji is False, the jump to
                        ' SAI_1 skips both HeyaSyokyoHiHyoji3 and KoyauraHiHyoji.
                        If GenHasiraKabeNo = 2 And GenHasiraKabeHyoji = False Then GoTo SAI_1 Else HeyaSyokyoHiHyoji3()
                        KoyauraHiHyoji()
                    End If
SAI_1:

                    ' The routines from JusokuLine to KanaguHyoji run only while
                    ' GenHasiraKabeHyoji is True, including after the 一般バックデータ表示 DXF drawing.
                    If GenHasiraKabeHyoji = True Then
                        If 分割ライン表示ToolStripMenuItem.Checked = True Then JusokuLine()
                        KanamonoHyoji()
                        KabeHyoji()
                        KanaguHyoji()
                    End If
                End If
                If KanaKeisanCHK = 1 Then ToriSinHyoji2()
            End If
            If GenHasiraKabeHyoji = True Then
                ' The markers depend on TaiShindan. A value of 1 with TairyokuKeisan 2 uses the
                ' arrays ending in K, a value of 2 uses the plain arrays, and any other value
                ' draws no markers.
                If TaiShindan = 1 And TairyokuKeisan = 2 Then
                    If (WorkSentakuSyile = 1 Or WorkSentakuSyile = 3) And TaiShindan = 1 And (KabeRyoXK(Kaisu) > 0 Or KabeRyoYK(Kaisu) > 0) Then
                        ' The green rectangle needs the menu item checked and positive values in
                        ' both directions, which is stricter than the outer test, where either
                        ' direction suffices.
                        If 許容偏心距離表示ToolStripMenuItem.Checked = True And (KabeRyoXK(Kaisu) > 0 And KabeRyoYK(Kaisu) > 0) Then
                            myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(102, 153, 102)))
                            ' The rectangle is centred on JusinX/JusinY, reaching zahyo(4) to each
                            ' side in X and zahyo(3) up and down in Y. For centre (5000, 4000),
                            ' zahyo(3) = 300 and zahyo(4) = 500, it spans X 4500 to 5500 and Y
                            ' 3700 to 4300.
                            zahyo(1) = Int(JusinX(Kaisu)) : zahyo(2) = Int(JusinY(Kaisu)) : zahyo(3) = Int(KyoyoHensinKyoriXK(Kaisu)) : zahyo(4) = Int(KyoyoHensinKyoriYK(Kaisu))
                            g.DrawLine(myPen, zahyo(1) - zahyo(4), zahyo(2) - zahyo(3), zahyo(1) + zahyo(4), zahyo(2) - zahyo(3))
                            g.DrawLine(myPen, zahyo(1) - zahyo(4), zahyo(2) + zahyo(3), zahyo(1) + zahyo(4), zahyo(2) + zahyo(3))
                            g.DrawLine(myPen, zahyo(1) - zahyo(4), zahyo(2) - zahyo(3), zahyo(1) - zahyo(4), zahyo(2) + zahyo(3))
                            g.DrawLine(myPen, zahyo(1) + zahyo(4), zahyo(2) - zahyo(3), zahyo(1) + zahyo(4), zahyo(2) + zahyo(3))
                        End If
                        ' The red marker is a circle of radius 100 with a cross of half-length 200
                        ' at JusinX/JusinY, in world units, so it grows and shrinks with the zoom.
                        zahyo(1) = Int(JusinX(Kaisu)) : zahyo(2) = Int(JusinY(Kaisu))
                        g.DrawEllipse(Pens.Red, zahyo(1) - 100, zahyo(2) - 100, 200, 200)
                        g.DrawLine(Pens.Red, zahyo(1), zahyo(2) - 200, zahyo(1), zahyo(2) + 200)
                        g.DrawLine(Pens.Red, zahyo(1) - 200, zahyo(2), zahyo(1) + 200, zahyo(2))
                        ' The same marker shape is drawn in blue at GosinXK/GosinYK.
                        zahyo(1) = Int(GosinXK(Kaisu)) : zahyo(2) = Int(GosinYK(Kaisu))
                        g.DrawEllipse(Pens.Blue, zahyo(1) - 100, zahyo(2) - 100, 200, 200)
                        g.DrawLine(Pens.Blue, zahyo(1), zahyo(2) - 200, zahyo(1), zahyo(2) + 200)
                        g.DrawLine(Pens.Blue, zahyo(1) - 200, zahyo(2), zahyo(1) + 200, zahyo(2))
                    End If
                ElseIf TaiShindan = 2 Then
                    ' Unlike the TaiShindan 1 case, this test accepts any non-zero KabeRyoX or
                    ' KabeRyoY, negative values included, while the rectangle below checks the
                    ' SumKabeRyo arrays.
                    If (WorkSentakuSyile = 1 Or WorkSentakuSyile = 3) And TaiShindan = 2 And (KabeRyoX(Kaisu) <> 0 Or KabeRyoY(Kaisu) <> 0) Then
                        If 許容偏心距離表示ToolStripMenuItem.Checked = True And (SumKabeRyoX(Kaisu) > 0 And SumKabeRyoY(Kaisu) > 0) Then
                            myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(102, 153, 102)))
                            zahyo(1) = Int(JusinX(Kaisu)) : zahyo(2) = Int(JusinY(Kaisu)) : zahyo(3) = Int(KyoyoHensinKyoriX(Kaisu)) : zahyo(4) = Int(KyoyoHensinKyoriY(Kaisu))
                            g.DrawLine(myPen, zahyo(1) - zahyo(4), zahyo(2) - zahyo(3), zahyo(1) + zahyo(4), zahyo(2) - zahyo(3))
                            g.DrawLine(myPen, zahyo(1) - zahyo(4), zahyo(2) + zahyo(3), zahyo(1) + zahyo(4), zahyo(2) + zahyo(3))
                            g.DrawLine(myPen, zahyo(1) - zahyo(4), zahyo(2) - zahyo(3), zahyo(1) - zahyo(4), zahyo(2) + zahyo(3))
                            g.DrawLine(myPen, zahyo(1) + zahyo(4), zahyo(2) - zahyo(3), zahyo(1) + zahyo(4), zahyo(2) + zahyo(3))
                        End If
                        zahyo(1) = Int(JusinX(Kaisu)) : zahyo(2) = Int(JusinY(Kaisu))
                        g.DrawEllipse(Pens.Red, zahyo(1) - 100, zahyo(2) - 100, 200, 200)
                        g.DrawLine(Pens.Red, zahyo(1), zahyo(2) - 200, zahyo(1), zahyo(2) + 200)
                        g.DrawLine(Pens.Red, zahyo(1) - 200, zahyo(2), zahyo(1) + 200, zahyo(2))
                        zahyo(1) = Int(GosinX(Kaisu)) : zahyo(2) = Int(GosinY(Kaisu))
                        g.DrawEllipse(Pens.Blue, zahyo(1) - 100, zahyo(2) - 100, 200, 200)
                        g.DrawLine(Pens.Blue, zahyo(1), zahyo(2) - 200, zahyo(1), zahyo(2) + 200)
                        g.DrawLine(Pens.Blue, zahyo(1) - 200, zahyo(2), zahyo(1) + 200, zahyo(2))
                    End If
                End If
            End If

        ElseIf WorkSentakuSyile = 0 Then
            ' With バックデータ表示 checked only the DXF routines run. With 一般バックデータ表示 checked, the DXF
            ' drawing replaces SitanoKaiHyoji, but HeyaHyoji and the routines after it still run.
            If バックデータ表示ToolStripMenuItem.Checked = True Then
                DXFHeyaHyoji2()
                DXFHeyaHyoji()
            Else
                If 一般バックデータ表示ToolStripMenuItem.Checked = True Then
                    DXFHeyaHyoji2()
                    DXFHeyaHyoji()
                Else
                    SitanoKaiHyoji()
                End If
                HeyaHyoji()
                Kaiten4Paint2()
                SankakuPaint2()
                HeyaSyokyoHiHyoji1()
                KoyauraHiHyoji()
                If 床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Checked = True Then KabeHiHyoji1()
                If GenHasiraKabeHyoji = True Then
                    If 分割ライン表示ToolStripMenuItem.Checked = True Then JusokuLine()
                End If
            End If
            ' The label shows SumYukaMenseki for the current Kaisu with two decimals (45.5 becomes
            ' "45.50"), and the red marker follows only when that area is positive.
            Label壁量Ｘ.Text = Format(SumYukaMenseki(Kaisu), "0.00")
            If KanaKeisanCHK = 1 Then ToriSinHyoji2()
            If SumYukaMenseki(Kaisu) > 0 Then
                zahyo(1) = Int(JusinX(Kaisu)) : zahyo(2) = Int(JusinY(Kaisu))
                g.DrawEllipse(Pens.Red, zahyo(1) - 100, zahyo(2) - 100, 200, 200)
                g.DrawLine(Pens.Red, zahyo(1), zahyo(2) - 200, zahyo(1), zahyo(2) + 200)
                g.DrawLine(Pens.Red, zahyo(1) - 200, zahyo(2), zahyo(1) + 200, zahyo(2))
            End If
        ElseIf WorkSentakuSyile = 2 Then
            HeyaHiHyoji1()
            KabeHiHyoji()
        ElseIf WorkSentakuSyile = 4 And TaiShindanKOHO <> 2 Then     '4耐震診断時部屋の入力
            HeyaHiHyoji()
            HeyaSyokyoHiHyoji2()
            HeyameiHiHyoji()
            KoyauraHiHyoji()
            KabeHiHyoji1()
            If KanaKeisanCHK = 1 Then ToriSinHyoji1()
            HariHyoji()
        ElseIf WorkSentakuSyile = 6 Then
            If バックデータ表示ToolStripMenuItem.Checked = True Then
                DXFHeyaHyoji2()
                DXFHeyaHyoji()
            Else
                HeyaHiHyoji()
                HeyaSyokyoHiHyoji2()
                HeyameiHiHyoji()
                KoyauraHiHyoji()
            End If
            If KanaKeisanCHK = 1 Then ToriSinHyoji2()
            KoyauraHyoji()
            KaitenKoyaPaint2()
            If 床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Checked = True Then KabeHiHyoji1()
            If GenHasiraKabeHyoji = True Then
                If 分割ライン表示ToolStripMenuItem.Checked = True Then JusokuLine()
            End If
            ' In mode 6 the same label shows KoyauraMenseki instead of the floor area.
            Label壁量Ｘ.Text = Format(KoyauraMenseki(Kaisu), "0.00")
        ElseIf WorkSentakuSyile = 7 Then
            HeyaHiHyoji()
            HeyameiHiHyoji()
            KabeHiHyoji1()
            If KanaKeisanCHK = 1 Then ToriSinHyoji2()
            HeyaSyokyoHyoji()
        ElseIf WorkSentakuSyile = 11 Then
            ' In mode 11 the range fill is drawn first, so everything drawn after it in this
            ' branch lands on top.
            If 床剛性範囲下地塗ToolStripMenuItem.Checked = True Then YukaGoseiHyojiPaint()
            HeyaHiHyoji()
            HeyaSyokyoHiHyoji2()
            If 床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Checked = True Then
                KabeHiHyoji1()
            Else
                HeyaHiHyoji2()
            End If
            KoyauraHiHyoji()
            If KanaKeisanCHK = 1 Then ToriSinHyoji3()
            HiutiHyoji()
            YukaGoseiHyoji()
        End If
ff1:
        '基準点までの距離線を描く
        If 表示座標範囲線表示ToolStripMenuItem.Checked = True Then

            ' A value of 1000 in KyokaiData(1, 0) selects the four stored boundary lines;
            ' otherwise a dotted square around the origin is drawn.
            If KyokaiData(1, 0) = 1000 Then  ''10===1　データセ────ト　なら　１０００が入っている
                '１０)Z1の右クリックでデータセットすると標準座標ができる　Z2でも
                myPen = New System.Drawing.Pen(System.Drawing.Color.Red)
                myPen.DashStyle = DashStyle.Solid  'Pen線の種類//
                ' Pen width is in world units under the transform, so 50 here comes to about 1.65
                ' pixels at scaleFactor 0.033.
                myPen.Width = 50
                For cnt = 1 To 4
                    For i = 1 To 4
                        ' Rows 1 to 4 of KyokaiData each hold one line as x1, y1, x2, y2 in
                        ' columns 1 to 4, read through Val.
                        zahyo(i) = Int(Val(KyokaiData(cnt, i)))
                    Next
                    g.DrawLine(myPen, zahyo(1), zahyo(2), zahyo(3), zahyo(4))
                Next
            Else
                myPen = New System.Drawing.Pen(System.Drawing.Color.Red)
                myPen.DashStyle = DashStyle.Dot  'Pen線の種類
                ' The square has a half-side of HyojiZahyo: a value of 5000 draws it from -5000 to
                ' 5000 on both axes.
                zahyo(1) = Int(HyojiZahyo)
                g.DrawLine(myPen, -zahyo(1), -zahyo(1), zahyo(1), -zahyo(1))
                g.DrawLine(myPen, -zahyo(1), zahyo(1), zahyo(1), zahyo(1))

                g.DrawLine(myPen, -zahyo(1), -zahyo(1), -zahyo(1), zahyo(1))
                g.DrawLine(myPen, zahyo(1), -zahyo(1), zahyo(1), zahyo(1))
            End If
        End If
        If 建物外周３ｍ線表示ToolStripMenuItem.Checked = True Then


            ' MW collects the extents from the MaxWidth arrays of one, two or three floors,
            ' depending on Kaidate.
            If Kaidate = 0 Then     '単層
                MW(0) = MaxWidthX1(1)
                MW(1) = MaxWidthX2(1)
                MW(2) = MaxWidthY1(1)
                MW(3) = MaxWidthY2(1)

            ElseIf Kaidate = 1 Then  '階増し
                ' Across floors, X1 and Y1 take the smaller value and X2 and Y2 the larger, so the
                ' rectangle encloses every included floor. For X1 values of 1000 and 800, MW(0)
                ' becomes 800.
                If MaxWidthX1(1) < MaxWidthX1(2) Then MW(0) = MaxWidthX1(1) Else MW(0) = MaxWidthX1(2)
                If MaxWidthX2(1) > MaxWidthX2(2) Then MW(1) = MaxWidthX2(1) Else MW(1) = MaxWidthX2(2)
                If MaxWidthY1(1) < MaxWidthY1(2) Then MW(2) = MaxWidthY1(1) Else MW(2) = MaxWidthY1(2)
                If MaxWidthY2(1) > MaxWidthY2(2) Then MW(3) = MaxWidthY2(1) Else MW(3) = MaxWidthY2(2)
            ElseIf Kaidate = 2 Then 'スキップ（株スキップはさんでも良いかも）
                If MaxWidthX1(1) < MaxWidthX1(2) Then MW(0) = MaxWidthX1(1) Else MW(0) = MaxWidthX1(2)
                ' The third floor is folded in by comparing it with the two-floor result.
                If MW(0) > MaxWidthX1(3) Then MW(0) = MaxWidthX1(3)
                If MaxWidthX2(1) > MaxWidthX2(2) Then MW(1) = MaxWidthX2(1) Else MW(1) = MaxWidthX2(2)
                If MW(1) < MaxWidthX2(3) Then MW(1) = MaxWidthX2(3)

                If MaxWidthY1(1) < MaxWidthY1(2) Then MW(2) = MaxWidthY1(1) Else MW(2) = MaxWidthY1(2)
                If MW(2) > MaxWidthY1(3) Then MW(2) = MaxWidthY1(3)
                If MaxWidthY2(1) > MaxWidthY2(2) Then MW(3) = MaxWidthY2(1) Else MW(3) = MaxWidthY2(2)
                If MW(3) < MaxWidthY2(3) Then MW(3) = MaxWidthY2(3)
            End If
            ' Any zero extent suppresses the rectangle.
            If MW(0) <> 0 And MW(1) <> 0 And MW(2) <> 0 And MW(3) <> 0 Then
                myPen = New System.Drawing.Pen(System.Drawing.Color.Purple)
                myPen.DashStyle = DashStyle.Dot  'Pen線の種類
                For cnt = 1 To 4
                    zahyo(cnt) = Int(Val(MW(cnt - 1)))
                Next

                ' zahyo(1) and zahyo(2) are the X extents and zahyo(3) and zahyo(4) the Y extents,
                ' so these four lines close the rectangle.
                g.DrawLine(myPen, zahyo(1), zahyo(3), zahyo(2), zahyo(3))
                g.DrawLine(myPen, zahyo(1), zahyo(4), zahyo(2), zahyo(4))

                g.DrawLine(myPen, zahyo(1), zahyo(3), zahyo(1), zahyo(4))
                g.DrawLine(myPen, zahyo(2), zahyo(3), zahyo(2), zahyo(4))

            End If

        End If

        ' Auxiliary lines are drawn only when 補助線表示 is checked and バックデータ表示 is not.
        If バックデータ表示ToolStripMenuItem.Checked = False And 補助線表示ToolStripMenuItem.Checked = True Then

            If LineCount <> 0 Then
                For k As Integer = 1 To LineCount       'Linenum
                    ' In mode 2 every row with column 0 equal to 1 is drawn in dark grey
                    ' regardless of floor, and its column 7 is set to 3.
                    If WorkSentakuSyile = 2 Then    '平常時入力
                        If CadData(k, 0) = 1 Then
                            CadData(k, 7) = 3
                            myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(100, 100, 100)))
                            For i = 1 To 4
                                zahyo(i) = Int(Val(CadData(k, i)))
                            Next
                            g.DrawLine(myPen, zahyo(1), zahyo(2), zahyo(3), zahyo(4))
                        End If
                    ElseIf CadData(k, 8) = Kaisu And CadData(k, 0) = 1 Then
                        ' A row keeps column 7 at 5 only in the magenta case (mode 0 or 1 with
                        ' WorkStyle 6), where it is drawn 80 world units wide. Any other drawn row
                        ' gets column 7 set to 6, so drawing changes CadData as a side effect.
                        If (WorkSentakuSyile = 0 Or WorkSentakuSyile = 1) And WorkStyle = 6 And CadData(k, 7) = 5 Then
                            myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                            myPen.Width = 80

                        Else
                            CadData(k, 7) = 6
                            myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 153, 255)))
                        End If
                        For i = 1 To 4
                            zahyo(i) = Int(Val(CadData(k, i)))
                        Next
                        g.DrawLine(myPen, zahyo(1), zahyo(2), zahyo(3), zahyo(4))
                    End If
                Next
            End If
        End If
        '平常時入力
        If WorkSentakuSyile = 2 Then
            If KanaKeisanCHK = 1 Then ToriSinHyoji1()
            NanameJikuHyoji()

        End If

        ' HozonCHK is copied into six fields on each redraw that reaches this line.
        stuvwxy = HozonCHK : stuuwxy = HozonCHK : stuvvxy = HozonCHK : stuvxxy = HozonCHK : sttvwxy = HozonCHK : stuwwxy = HozonCHK


SAI_CDRAW2:
        ' The ruler is skipped when the zoom exceeds the limit for ScaleHyoji, which is 0.04 for 0
        ' and rises by 0.005 per step to 0.06 for 4. With ScaleHyoji 2 and scaleFactor 0.052 it is
        ' skipped, and ScaleHyoji values outside 0 to 4 never skip it.
        If ScaleHyoji = 0 And scaleFactor > 0.04 Then
            GoTo SAI_END
        ElseIf ScaleHyoji = 1 And scaleFactor > 0.045 Then
            GoTo SAI_END
        ElseIf ScaleHyoji = 2 And scaleFactor > 0.05 Then
            GoTo SAI_END
        ElseIf ScaleHyoji = 3 And scaleFactor > 0.055 Then
            GoTo SAI_END
        ElseIf ScaleHyoji = 4 And scaleFactor > 0.06 Then
            GoTo SAI_END
        Else

        End If
        hy2 = 300
        ' Above scaleFactor 0.04 the font size shrinks so that hy2 * scaleFactor stays near 12; at
        ' 0.08, hy2 becomes 150. Fix truncates toward zero.
        If scaleFactor > 0.04 Then hy2 = CInt(Fix(hy2 * 0.04 / scaleFactor))
        myFont = New Font("ＭＳ ゴシック", hy2, FontStyle.Regular)    'フォントの生成
        sf = New StringFormat

        ' SinFlg and KFLG become band widths of about 45 and 25 pixels, expressed in world units;
        ' at scaleFactor 0.033 they are 1363 and 757.
        SinFlg = Int(45 / scaleFactor) 'Y軸文字幅
        KFLG = Int(25 / scaleFactor) 'X軸文字幅
        ' The four white fills blank the top and right bands KFLG wide and the bottom and left
        ' bands SinFlg wide, hiding the grid there. The orange rectangle then frames the remaining
        ' area.
        g.FillRectangle(Brushes.White, x_haba, PaintY1 - KFLG, PaintX2 - x_haba, KFLG)
        g.FillRectangle(Brushes.White, x_haba, PaintY2, PaintX2 - x_haba, SinFlg)
        g.FillRectangle(Brushes.White, x_haba, PaintY2, SinFlg, PaintY1 - PaintY2)
        g.FillRectangle(Brushes.White, PaintX2 - KFLG, PaintY2, KFLG, PaintY1 - PaintY2)
        g.DrawRectangle(Pens.Orange, x_haba + SinFlg, PaintY2 + SinFlg, PaintX2 - x_haba - SinFlg - KFLG, PaintY1 - PaintY2 - SinFlg - KFLG)

        '文字をセンターに置く
        g.ScaleTransform(1, -1)
        ' After the flip, Y grows downwards again so text is upright. A world point y is now drawn
        ' at -y, which is why the positions below negate PaintY1 and PaintY2.
        hy2 = 250
        If scaleFactor > 0.04 Then hy2 = CInt(Fix(hy2 * 0.04 / scaleFactor))
        myFont = New Font("ＭＳ Ｐゴシック", hy2, FontStyle.Regular)    'フォントの生成
        ' Y0 is drawn only when world y = 0 lies inside the frame, right-aligned against the left
        ' frame edge and centred vertically on the axis.
        If PaintY2 + SinFlg < 0 And PaintY1 - KFLG > 0 Then '原点Ｙ０表示
            MyString = "Y0"
            sSize = g.MeasureString(MyString, myFont, 3000, sf)
            PosX = CSng(x_haba + SinFlg - Math.Round(sSize.Width, 0))
            PosY = CSng(Math.Round((-sSize.Height / 2), 0))
            g.DrawString(MyString, myFont, Brushes.Red, PosX, PosY)
        End If
        ' X0 sits in the bottom band, centred on x = 0 and 3 pixels below the frame, and the floor
        ' label is drawn only in this same case.
        If x_haba + SinFlg < 0 And PaintX2 - KFLG > 0 Then '原点Ｘ０表示
            MyString = "X0"
            sSize = g.MeasureString(MyString, myFont, 3000, sf)
            PosX = CSng(Math.Round(-sSize.Width / 2, 0))
            PosY = CSng(-PaintY2 - SinFlg + Int(3 / scaleFactor))
            g.DrawString(MyString, myFont, Brushes.Red, PosX, PosY)
            '２０１階表出力位置
            hy2 = 350 '文字単位の大きさ
            If scaleFactor > 0.04 Then hy2 = CInt(Fix(hy2 * 0.04 / scaleFactor))
            myFont = New Font("ＭＳ Ｐゴシック", hy2, FontStyle.Regular)    'フォントの生成
            ' Kaisu 1, 2 or 3 selects the floor label text.
            If Kaisu = 1 Then MyString = "１階"

            If Kaisu = 2 Then MyString = "２階"
            If Kaisu = 3 Then MyString = "３階"
            sSize = g.MeasureString(MyString, myFont, 3000, sf) '文字サイズ㎜
            PosX = CSng(Math.Round(-sSize.Width / 2, 0))
            ' This places the floor label in the top band so that its bottom is 3 pixels above the
            ' frame line.
            PosY = CSng(-PaintY1 + KFLG - Int(3 / scaleFactor + sSize.Height))
            g.DrawString(MyString, myFont, Brushes.Red, PosX, PosY)

        End If


        '３００ミリ単位の大きさに文字を出力
        hy2 = 200 '文字単位の大きさ
        If scaleFactor > 0.04 Then hy2 = CInt(Fix(hy2 * 0.04 / scaleFactor))
        myFont = New Font("ＭＳ Ｐゴシック", hy2, FontStyle.Regular)    'フォントの生成

        For step_Renamed = 1 To 100
            ' X-axis labels fall every 2 * GRID on both sides of the origin, at most 100 on each
            ' side. With GRID "600" they read 1200, 2400 and -1200, -2400.
            hy1 = CInt(Int(step_Renamed * Val(GRID) * 2)) '１２００間隔
            If (0 - hy1) < x_haba + SinFlg And hy1 > PaintX2 - KFLG Then Exit For 'SinFlg―KFLGでAutoCADにあわす
            ' A label is drawn only when its position lies strictly between the left and right
            ' frame edges; it is centred on its line and sits 3 pixels below the frame.
            If hy1 < PaintX2 - KFLG And hy1 > x_haba + SinFlg Then
                MyString = CStr(hy1)    '文字列の作成
                sSize = g.MeasureString(MyString, myFont, 4000, sf)
                PosX = CSng(hy1 - Math.Round(sSize.Width / 2, 0))
                PosY = CSng(-PaintY2 - SinFlg + Int(3 / scaleFactor))
                g.DrawString(MyString, myFont, Brushes.Black, PosX, PosY)
            End If
            If (0 - hy1) > x_haba + SinFlg And (0 - hy1) < PaintX2 - KFLG Then
                MyString = "-" & CStr(hy1)    '文字列をdraw
                sSize = g.MeasureString(MyString, myFont, 4000, sf)
                PosX = CSng((0 - hy1) - Math.Round(sSize.Width / 2, 0))
                PosY = CSng(-PaintY2 - SinFlg + Int(3 / scaleFactor))
                g.DrawString(MyString, myFont, Brushes.Black, PosX, PosY)
            End If
        Next step_Renamed
        '３００ミリ単位の大きさに文字を出力
        For step_Renamed = 1 To 100
            ' Y-axis labels use the same spacing and stop rule, measured against the bottom and
            ' top frame edges.
            hy1 = CInt(Int(step_Renamed * Val(GRID) * 2)) '１２００間隔
            If (0 - hy1) < PaintY2 + SinFlg And hy1 > PaintY1 - KFLG Then Exit For
            If hy1 < PaintY1 - KFLG And hy1 > PaintY2 + SinFlg Then
                MyString = CStr(hy1)    '文字列の作成
                sSize = g.MeasureString(MyString, myFont, 4000, sf)

                ' Y labels are right-aligned 3 pixels left of the frame. Because of the flip,
                ' positive values are drawn at -hy1 and negative ones at +hy1, each centred
                ' vertically.
                PosX = CSng(x_haba + SinFlg - Math.Round(sSize.Width, 0) - Int(3 / scaleFactor))
                PosY = CSng(0 - hy1) - CSng(Math.Round(sSize.Height / 2, 0))
                g.DrawString(MyString, myFont, Brushes.Black, PosX, PosY)
            End If
            If (0 - hy1) > PaintY2 + SinFlg And (0 - hy1) < PaintY1 - KFLG Then
                MyString = "-" & CStr(hy1)    '文字列をdraw
                sSize = g.MeasureString(MyString, myFont, 4000, sf)
                PosX = CSng(x_haba + SinFlg - Math.Round(sSize.Width, 0) - Int(3 / scaleFactor))
                PosY = CSng(hy1) - CSng(Math.Round(sSize.Height / 2, 0))
                g.DrawString(MyString, myFont, Brushes.Black, PosX, PosY)
            End If
        Next step_Renamed
        ' The second flip restores the Y-up transform, so g ends in the same state as when the
        ' ruler is skipped.
        g.ScaleTransform(1, -1)

SAI_END:
    End Sub
End Class
