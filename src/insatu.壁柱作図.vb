' Draws one floor of a plan onto the Graphics surface passed in, for printing. MMkai picks the
' floor, and each drawn item is a row of CadData: column 0 gives its kind, columns 1 to 4 its end
' points, and in most passes column 8 must equal MMkai. The method 壁柱作図 walks the rows in a fixed
' series of passes, each painting over the earlier ones: white cover lines, wall outlines and
' centre lines, end squares and wall labels, dampers, columns, through-column circles, corner
' squares and brace marks, then legends placed from ww_width and ww_height. Flags such as
' TaiShindanKOHO, HeimenNo, TaiShindan and HoulDownChk decide which passes and branches run. The
' passes share pen_byou, brush1, the num array and the label string W, so a colour or text that a
' row does not set is carried over from an earlier row. Text is drawn between paired
' ScaleTransform(1, -1) calls at negated y, and each flip, move and turn is undone right after
' use, so every pass starts from the same transform.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '-----------------------
    '　壁柱
    '-----------------------
    Private Sub 壁柱作図(ByVal g As Graphics)

        ' Textrec is reused as the outline rectangle of each axis-aligned wall and as the loft
        ' legend box; all four of its fields are set before each DrawRectangle, so nothing is kept
        ' from an earlier use.
        Dim Textrec As Rectangle
        Dim rotanglaMODE As Double
        ' rotangla holds 75 divided by a segment's length, the factor that turns the segment's x
        ' and y differences into a vector of length 75; for a segment 500 long it is 0.15.
        Dim rotangla
        ' num is scratch space. Slots 1 to 4 hold a row's end points (x1, y1, x2, y2), slots 5 and
        ' 6 hold offsets, and several passes reuse slots 1 and 2 for computed label, frame or
        ' legend positions. Each pass reloads the slots it reads before using them.
        Dim num(6) As Single
        ' my_sizef holds the size of the last string measured; after L1048 it is read again to
        ' place the frame beside that label.
        Dim my_sizef As SizeF
        Dim InsatuFont2 As Font
        ' os walks the CadData rows from 1 to LineCount in every pass, so row 0 is not read here.
        Dim lx, k, s, os As Integer
        ' os2 is the inner row index, used only by the floor-3 through-column check.
        Dim os2 As Integer
        ' fx and fy hold the unit direction of a sloped damper, each between -1 and 1.
        Dim fx, fy As Single
        Dim operationLL
        Dim operationLH
        Dim i As Integer
        Dim GetWord As String
        ' cross first holds a row's slope (y difference over x difference) and then its arctangent
        ' in radians; O_cross is that angle in degrees, truncated to one decimal and used to
        ' rotate labels.
        Dim O_cross As Double
        Dim cross As Double
        ' dx and dy are text anchors in the flipped text space, so their y values are negated page
        ' y values.
        Dim dx, dy As Single
        ' TosiChk is reset for each through-column row on floor 3 and set to 1 when a matching
        ' floor-3 row is found; the circle is drawn only when it is 1.
        Dim TosiChk As Integer
        ' chuten is the truncated midpoint coordinate, along the row, of a horizontal or vertical
        ' brace row; its marks are centred there.
        Dim chuten As Single
        ' katamuki is a ratio of a row's x and y differences, and its arctangent gives the
        ' rotation for brace marks; cosA and sinA are the cosine and sine of that angle.
        Dim katamuki, cosA, sinA

        ' pen_byou is replaced by a new Pen before each kind of drawing, and its Width is set
        ' afterward. In the colour-table branches, a row whose code matches no entry keeps the
        ' pen, and so the colour, left by the row before.
        Dim pen_byou As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))) '色
        ' brush1 fills squares and paints text. It starts black and is reassigned per pass; within
        ' the main wall loop it is only ever set to black.
        Dim brush1 As New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))) '色

        '地震力作図サイズ
        Dim N_Large As Single = 220
        ' This first font is built from InsatuFont at size 220. It is replaced below, before any
        ' text is measured, by a font whose size comes from GridBairitu.
        Dim InsatuFontJisin As New Font(InsatuFont, N_Large, FontStyle.Regular)
        ' txStr is a default StringFormat used only for measuring. The strings are then drawn at a
        ' point without it.
        Dim txStr As New StringFormat
        Dim stb As String

        ' With On Error Resume Next, a statement that raises a run-time error is skipped and the
        ' next one runs. A bad row therefore does not stop the rest of the drawing, and the
        ' un-flip after a failed DrawString still runs.
        On Error Resume Next

        '作図モード
        '-------------
        'マニュアルの場合、通し柱を作図しない（全関を作図する為）
        If MMkai = 1 And KonKozoWarimasi = 1.2 Then Exit Sub
        '-------------

        '文字サイズＳ
        '------------------
        N_Large = 600 / (1 + GridBairitu)
        ' The label size shrinks as GridBairitu grows. With GridBairitu 0.5 it is 600 / 1.5 = 400;
        ' when HeimenBairitu is 1.4 it is divided again and truncated, so 400 / 1.4 = 285.7 gives
        ' 285.
        If HeimenBairitu = 1.4 Then
            N_Large = Fix(N_Large / 1.4)
            '大きさの係数
        End If
        ' Only the exact InsatuFont value "ＭＳ ゴシック" selects the proportional gothic face. Any
        ' other value falls to the proportional mincho face.
        If InsatuFont = "ＭＳ ゴシック" Then
            InsatuFontJisin = New Font("ＭＳ Ｐゴシック", N_Large, FontStyle.Regular)
        Else
            InsatuFontJisin = New Font("ＭＳ Ｐ明朝", N_Large, FontStyle.Regular)
        End If

        '条件判定により柱線を作図する
        If LineCount <> 0 Then

            '(1)柱 ----------条件があり線分タイプの場合作図（石膏ボート）------------


            If TaiShindanKOHO = 2 Then

                For os = 1 To LineCount

                    ' A row matches when its column 8 equals MMkai, the current floor, and its
                    ' column 0 is 74 or 75.
                    If CadData(os, 8) = MMkai And (CadData(os, 0) = 74 Or CadData(os, 0) = 75) Then

                        pen_byou = New Pen(Brushes.White) '色
                        pen_byou.Width = 40

                        ' Columns 1 to 4 are read through Val into num(1) to num(4): start x,
                        ' start y, end x and end y of the segment.
                        For lx = 1 To 4 '数値
                            num(lx) = Val(CadData(os, lx))
                        Next lx

                        '線分による作図

                        g.DrawLine(pen_byou, num(1), num(2), num(3), num(4))

                    End If

                Next os

                '------------------線を作図


                For os = 1 To LineCount

                    ' The second pass over the same rows draws a black outline, 20 wide, around a
                    ' band 150 wide along each segment, and then the row's label.
                    If CadData(os, 8) = MMkai And (CadData(os, 0) = 74 Or CadData(os, 0) = 75) Then

                        pen_byou = New Pen(Brushes.Black) '色
                        pen_byou.Width = 20

                        '線分による作図
                        If CadData(os, 1) = CadData(os, 3) Then '縦
                            ' A vertical segment (equal x) gets a rectangle centred on x with
                            ' half-width 75, starting at the first end's y, with height equal to
                            ' the absolute y difference. For x 1000 and y from 2000 to 3800, it
                            ' spans x 925 to 1075 and y 2000 to 3800.
                            Textrec.X = (Val(CadData(os, 1)) - 75)
                            Textrec.Y = (Val(CadData(os, 2)))
                            Textrec.Width = 150
                            ' These values are not passed through Int before the Integer fields
                            ' take them, so they are rounded on assignment rather than truncated
                            ' as in the later passes.
                            Textrec.Height = Int(Math.Abs(Val(CadData(os, 2)) - Val(CadData(os, 4))))
                            g.DrawRectangle(pen_byou, Textrec)

                        ElseIf CadData(os, 2) = CadData(os, 4) Then ' 横
                            ' A horizontal segment gets the same shape turned on its side: 150
                            ' high, centred on y, starting at the first end's x, with width equal
                            ' to the absolute x difference.
                            Textrec.X = (Val(CadData(os, 1)))
                            Textrec.Y = (Val(CadData(os, 2)) - 75)
                            Textrec.Width = Int(Math.Abs(Val(CadData(os, 1)) - Val(CadData(os, 3))))
                            Textrec.Height = 150

                            g.DrawRectangle(pen_byou, Textrec)

                        Else '合板（回転）
                            ' For a sloped segment, operationLL and operationLH are the x and y
                            ' differences from the second end to the first.
                            operationLL = Val(CadData(os, 1)) - Val(CadData(os, 3))
                            operationLH = Val(CadData(os, 2)) - Val(CadData(os, 4))
                            ' This branch runs only when both the x pair and the y pair differ, so
                            ' the length under the square root is never zero here.
                            rotangla = 75 / Math.Sqrt(((operationLL ^ 2) + (operationLH ^ 2)))

                            '回転による作図
                            '座標による作図
                            For k = 1 To 4 '数値
                                num(k) = Val(CadData(os, k))
                            Next k

                            ' num(5) and num(6) form a vector of length 75 along the segment, and
                            ' (num(6), -num(5)) is the sideways offset. The four lines are the two
                            ' long sides, 75 either side of the centre line, and the two end caps.
                            ' For (0,0)-(300,400): the differences are -300 and -400, the factor
                            ' is 0.15, num(5) = -45 and num(6) = -60, so the first side runs from
                            ' (-60,45) to (240,445).
                            num(5) = (operationLL * rotangla)
                            num(6) = (operationLH * rotangla)

                            g.DrawLine(pen_byou, num(1) + num(6), num(2) - num(5), num(3) + num(6), num(4) - num(5))
                            g.DrawLine(pen_byou, num(1) - num(6), num(2) + num(5), num(3) - num(6), num(4) + num(5))
                            g.DrawLine(pen_byou, num(1) + num(6), num(2) - num(5), num(1) - num(6), num(2) + num(5))
                            g.DrawLine(pen_byou, num(3) + num(6), num(4) - num(5), num(3) - num(6), num(4) + num(5))

                        End If


                        '文字
                        '-------------------------------------------------------------
                        g.ScaleTransform(1.0F, -1.0F) '上下反転

                        ' Labels are drawn with y flipped. The ScaleTransform(1, -1) just above
                        ' must be matched by the one after this block, or every later pass would
                        ' be drawn mirrored.
                        brush1 = New SolidBrush(Color.Black)

                        ' The label goes into W, which is not declared in this method and so keeps
                        ' its value between rows. Kind 74 gives "垂" and kind 75 gives "垂腰"; every
                        ' row reaching here is one of the two, so W is always set.
                        If CadData(os, 0) = 74 Then
                            W = "垂"
                        End If

                        If CadData(os, 0) = 75 Then
                            W = "垂腰"
                        End If

                        'サイズ測定と配置計（右寄せ）
                        my_sizef = g.MeasureString(W, InsatuFontJisin, 3000, txStr)

                        ' A horizontal row's label is centred on the midpoint x: the anchor is the
                        ' truncated midpoint minus half the rounded text width.
                        If CadData(os, 2) = CadData(os, 4) Then '横移動

                            dx = Int((Val(CadData(os, 1)) + Val(CadData(os, 3))) / 2) - Math.Round(my_sizef.Width / 2, 0)
                            ' In the flipped space the line's page y becomes -y. Subtracting 80
                            ' and the text height places the text between page y + 80 and y + 80 +
                            ' height; for y 2000 and height 300 the anchor is -2380, and the text
                            ' spans page 2080 to 2380.
                            dy = (-Int(Val(CadData(os, 4))) - 80 - Math.Round(my_sizef.Height, 0))

                            g.DrawString(W, InsatuFontJisin, brush1, dx, dy)

                        ElseIf CadData(os, 1) = CadData(os, 3) Then '縦移動

                            ' For a vertical row, the origin moves to the end x and the negated
                            ' midpoint y, each truncated to one decimal by Fix(v * 10) / 10, so
                            ' 1234.56 becomes 1234.5.
                            dx = Fix(Val(CadData(os, 3)) * 10) / 10
                            dy = Fix(-(Val(CadData(os, 2)) + Val(CadData(os, 4))) / 2 * 10) / 10
                            g.TranslateTransform(dx, dy) '移動

                            ' Turning by -90 degrees lays the text along the row. It is centred on
                            ' the new origin and offset by its height plus 80; the turn and the
                            ' move are then undone in reverse order so the later un-flip acts on
                            ' the original transform.
                            g.RotateTransform(-90.0!)
                            g.DrawString(W, InsatuFontJisin, brush1, -my_sizef.Width / 2, -my_sizef.Height - 80)
                            g.RotateTransform(90.0!)
                            g.TranslateTransform(-dx, -dy)

                        Else '柱斜め
                            ' cross is the y difference over the x difference. This branch is
                            ' reached only when both differ, so the divisor is not zero.
                            cross = (Val(CadData(os, 4)) - Val(CadData(os, 2))) / (Val(CadData(os, 3)) - Val(CadData(os, 1)))
                            cross = Math.Atan(cross) '逆正接を求める
                            ' The angle in degrees is truncated to one decimal: a slope of 1 gives
                            ' 0.7854 rad, times 1800 / PI is 450, so O_cross is 45.0.
                            O_cross = Fix(cross * 1800 / Math.PI) / 10

                            ' Angles between -90 and -45 are moved to the opposite direction by
                            ' adding 180, so -60 becomes 120. Angles from -45 up to 90 keep their
                            ' value.
                            If O_cross < -45 And O_cross > -90 Then
                                O_cross = 180 + O_cross
                            End If

                            ' The text is centred on the segment midpoint, with y negated for the
                            ' flipped space.
                            dx = (Val(CadData(os, 1)) + Val(CadData(os, 3))) / 2
                            dy = -(Val(CadData(os, 2)) + Val(CadData(os, 4))) / 2

                            g.TranslateTransform(dx, dy) '移動

                            '座標設定
                            g.RotateTransform(-O_cross)
                            ' After turning by -O_cross, the text is centred on the origin and
                            ' lifted off the segment by its height plus 80; the turn and the move
                            ' are then reversed.
                            g.DrawString(W, InsatuFontJisin, brush1, -my_sizef.Width / 2, -my_sizef.Height - 80)
                            g.RotateTransform(O_cross)
                            g.TranslateTransform(-dx, -dy)

                        End If
                        '--------------------------------------------
                        g.ScaleTransform(1.0F, -1.0F) '上下反転

                    End If

                Next os
            End If

            '(1)柱 ----条件がありタイプの場合作図------------
            'このソフトで柱作ってもきれいに作図できない

            If HoulDownChk Then
                'ホールダウン作図モードの時は作図しない

            ElseIf TaiShindanKOHO = 3 Then

                '判定（スクリプト　ボード）
                For os = 1 To LineCount

                    '白で幅４０の線を描く
                    If CadData(os, 8) = MMkai And CadData(os, 0) = 4 Then

                        pen_byou = New Pen(Brushes.White) '色
                        pen_byou.Width = 40

                        For lx = 1 To 4 '数値
                            num(lx) = Val(CadData(os, lx))
                        Next lx

                        ' Only the cover line is drawn here; the row's outline or centre line
                        ' comes from the main pass below, which must follow this loop.
                        g.DrawLine(pen_byou, num(1), num(2), num(3), num(4))

                    End If

                Next os
            Else
                '筋交い無作図
                '------------------白線を作図

                For os = 1 To LineCount

                    '白で幅４０の線を描く
                    If CadData(os, 8) = MMkai And CadData(os, 0) = 4 And CadData(os, 20) > 0 Then

                        ' In the other modes, only kind-4 rows with column 20 above zero get the
                        ' white cover line. Rows with column 20 of zero are drawn without one.
                        pen_byou = New Pen(Brushes.White) '色
                        pen_byou.Width = 40

                        For lx = 1 To 4 '数値
                            num(lx) = Val(CadData(os, lx))
                        Next lx

                        g.DrawLine(pen_byou, num(1), num(2), num(3), num(4))

                    End If

                Next os

            End If

            '------------------線を作図

            For os = 1 To LineCount

                '通所柱系作図
                '------------------------------------------------------------------------------------------------------------------------
                If CadData(os, 8) = MMkai And CadData(os, 0) = 4 Then  '対象なら

                    '柱
                    If CadData(os, 20) = 0 Then

                        ''''''''1202'''''''''''
                        '柱作図無
                        If TaiShindanKOHO = 3 Then


                            ' When column 20 is zero and TaiShindanKOHO is 3, the row gets an
                            ' outline 40 wide instead of a centre line. Colour printing picks the
                            ' pen from the column 7 code; monochrome uses black or gray according
                            ' to KabeIroChk.
                            If Checkカラー印刷.Checked Then
                                '色
                                If CadData(os, 7) = 10 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(255, 0, 102)))
                                ' Column 7 codes 10 to 20 and 50 to 59 each map to one RGB colour,
                                ' converted through the OLE colour form. A code outside these
                                ' lists leaves pen_byou unchanged, so the row is drawn in the
                                ' previous row's colour.
                                If CadData(os, 7) = 11 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(0, 255, 255)))
                                If CadData(os, 7) = 12 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(255, 153, 204)))
                                If CadData(os, 7) = 13 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(153, 102, 50)))
                                If CadData(os, 7) = 14 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(51, 255, 51)))
                                If CadData(os, 7) = 15 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(153, 0, 204)))
                                If CadData(os, 7) = 16 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(204, 0, 0)))
                                If CadData(os, 7) = 17 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(0, 102, 50)))
                                If CadData(os, 7) = 18 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                                If CadData(os, 7) = 19 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                If CadData(os, 7) = 20 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(119, 119, 119)))
                                If CadData(os, 7) = 50 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(204, 0, 204)))
                                If CadData(os, 7) = 51 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(0, 0, 204)))
                                If CadData(os, 7) = 52 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(0, 153, 153)))
                                If CadData(os, 7) = 53 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(204, 51, 51)))
                                If CadData(os, 7) = 54 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(51, 0, 0)))
                                If CadData(os, 7) = 55 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(153, 153, 0)))
                                If CadData(os, 7) = 56 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(77, 77, 77)))
                                If CadData(os, 7) = 57 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(255, 153, 0)))
                                If CadData(os, 7) = 58 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(51, 153, 204)))
                                If CadData(os, 7) = 59 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(204, 153, 255)))
                            Else
                                '色
                                If KabeIroChk Then
                                    pen_byou = New Pen(Brushes.Black)
                                Else
                                    pen_byou = New Pen(Brushes.Gray)
                                End If

                            End If
                            ' Width is set after the colour choice because each branch above
                            ' creates a fresh Pen at the default width of 1.
                            pen_byou.Width = 40

                            '線分による作図
                            If CadData(os, 1) = CadData(os, 3) Then '縦

                                ' Here the end points go through Int before the 75 offset, so
                                ' fractional coordinates are rounded down rather than rounded to
                                ' nearest.
                                Textrec.X = (Int(Val(CadData(os, 1))) - 75)
                                Textrec.Y = (Int(Val(CadData(os, 2))))
                                Textrec.Width = 150
                                ' Height is the absolute y difference truncated by Int, so it is
                                ' never negative, even when the second end lies below the first.
                                Textrec.Height = Int(Math.Abs(Val(CadData(os, 2)) - Val(CadData(os, 4))))
                                g.DrawRectangle(pen_byou, Textrec)

                            ElseIf CadData(os, 2) = CadData(os, 4) Then ' 横
                                Textrec.X = (Int(Val(CadData(os, 1))))
                                Textrec.Y = (Int(Val(CadData(os, 2))) - 75)

                                Textrec.Width = Int(Math.Abs(Val(CadData(os, 1)) - Val(CadData(os, 3))))
                                Textrec.Height = 150
                                g.DrawRectangle(pen_byou, Textrec)

                            Else '合板（回転）
                                operationLL = Val(CadData(os, 1)) - Val(CadData(os, 3))
                                operationLH = Val(CadData(os, 2)) - Val(CadData(os, 4))
                                rotangla = 75 / Math.Sqrt(((operationLL ^ 2) + (operationLH ^ 2)))

                                '回転による作図
                                '座標による作図
                                For k = 1 To 4 '数値
                                    num(k) = Val(CadData(os, k))
                                Next k

                                num(5) = (operationLL * rotangla)
                                num(6) = (operationLH * rotangla)

                                g.DrawLine(pen_byou, num(1) + num(6), num(2) - num(5), num(3) + num(6), num(4) - num(5))
                                g.DrawLine(pen_byou, num(1) - num(6), num(2) + num(5), num(3) - num(6), num(4) + num(5))
                                g.DrawLine(pen_byou, num(1) + num(6), num(2) - num(5), num(1) - num(6), num(2) + num(5))
                                g.DrawLine(pen_byou, num(3) + num(6), num(4) - num(5), num(3) - num(6), num(4) + num(5))

                            End If


                        ElseIf HeimenNo = 2 Then

                            '修整・後
                            If CadData(os, 9) > KaisyuHyojiNO + 20 Or CadData(os, 25) = 1 Then

                                '柱線 
                                If Checkカラー印刷.Checked Then
                                    ' For HeimenNo 2, a row is marked when its column 9 code
                                    ' exceeds KaisyuHyojiNO + 20 or its column 25 is 1; with
                                    ' KaisyuHyojiNO 3, a code of 24 qualifies. Marked rows get a
                                    ' red or black outline, 30 wide.
                                    pen_byou = New Pen(Brushes.Red)
                                Else
                                    pen_byou = New Pen(Brushes.Black)
                                End If

                                pen_byou.Width = 30


                                '線分による作図
                                If CadData(os, 1) = CadData(os, 3) Then '縦

                                    Textrec.X = (Int(Val(CadData(os, 1))) - 75)
                                    Textrec.Y = (Int(Val(CadData(os, 2))))
                                    Textrec.Width = 150
                                    Textrec.Height = Int(Math.Abs(Val(CadData(os, 2)) - Val(CadData(os, 4))))
                                    g.DrawRectangle(pen_byou, Textrec)

                                ElseIf CadData(os, 2) = CadData(os, 4) Then ' 横
                                    Textrec.X = (Int(Val(CadData(os, 1))))
                                    Textrec.Y = (Int(Val(CadData(os, 2))) - 75)

                                    Textrec.Width = Int(Math.Abs(Val(CadData(os, 1)) - Val(CadData(os, 3))))
                                    Textrec.Height = 150
                                    g.DrawRectangle(pen_byou, Textrec)

                                Else '合板（回転）
                                    operationLL = Val(CadData(os, 1)) - Val(CadData(os, 3))
                                    operationLH = Val(CadData(os, 2)) - Val(CadData(os, 4))
                                    rotangla = 75 / Math.Sqrt(((operationLL ^ 2) + (operationLH ^ 2)))

                                    '回転による作図
                                    '座標による作図
                                    For k = 1 To 4 '数値
                                        num(k) = Val(CadData(os, k))
                                    Next k

                                    num(5) = (operationLL * rotangla)
                                    num(6) = (operationLH * rotangla)

                                    g.DrawLine(pen_byou, num(1) + num(6), num(2) - num(5), num(3) + num(6), num(4) - num(5))
                                    g.DrawLine(pen_byou, num(1) - num(6), num(2) + num(5), num(3) - num(6), num(4) + num(5))
                                    g.DrawLine(pen_byou, num(1) + num(6), num(2) - num(5), num(1) - num(6), num(2) + num(5))
                                    g.DrawLine(pen_byou, num(3) + num(6), num(4) - num(5), num(3) - num(6), num(4) + num(5))

                                End If

                                ' After the outline, the centre line is drawn with the same
                                ' 30-wide pen, so marked rows show both an outline and a line
                                ' through it.
                                For lx = 1 To 4 '数値
                                    num(lx) = Val(CadData(os, lx))
                                Next lx

                                '線分による作図
                                g.DrawLine(pen_byou, num(1), num(2), num(3), num(4))

                            Else

                                '半面柱型
                                If KabeIroChk Then
                                    ' Unmarked rows get only a thick centre line: 80 wide, or 100
                                    ' wide when KabeHotomeChk is set, in black or gray according
                                    ' to KabeIroChk.
                                    pen_byou = New Pen(Brushes.Black)
                                Else
                                    pen_byou = New Pen(Brushes.Gray)
                                End If

                                If Not KabeHotomeChk Then
                                    pen_byou.Width = 80
                                Else
                                    pen_byou.Width = 100
                                End If

                                For lx = 1 To 4 '数値
                                    num(lx) = Val(CadData(os, lx))
                                Next lx

                                '線分による作図
                                g.DrawLine(pen_byou, num(1), num(2), num(3), num(4))

                            End If


                        ElseIf HeimenNo = 3 Then

                            ' HeimenNo 3 uses column 25 alone to mark a row; the two drawings are
                            ' the same as for HeimenNo 2.
                            If CadData(os, 25) = 1 Then

                                '半面柱型
                                If Checkカラー印刷.Checked Then '色指定
                                    pen_byou = New Pen(Brushes.Red)
                                Else
                                    pen_byou = New Pen(Brushes.Black)
                                End If

                                pen_byou.Width = 30

                                '線分による作図
                                If CadData(os, 1) = CadData(os, 3) Then '縦

                                    Textrec.X = (Int(Val(CadData(os, 1))) - 75)
                                    Textrec.Y = (Int(Val(CadData(os, 2))))
                                    Textrec.Width = 150
                                    Textrec.Height = Int(Math.Abs(Val(CadData(os, 2)) - Val(CadData(os, 4))))
                                    g.DrawRectangle(pen_byou, Textrec)

                                ElseIf CadData(os, 2) = CadData(os, 4) Then ' 横
                                    Textrec.X = (Int(Val(CadData(os, 1))))
                                    Textrec.Y = (Int(Val(CadData(os, 2))) - 75)

                                    Textrec.Width = Int(Math.Abs(Val(CadData(os, 1)) - Val(CadData(os, 3))))
                                    Textrec.Height = 150
                                    g.DrawRectangle(pen_byou, Textrec)

                                Else '合板（回転）
                                    operationLL = Val(CadData(os, 1)) - Val(CadData(os, 3))
                                    operationLH = Val(CadData(os, 2)) - Val(CadData(os, 4))
                                    rotangla = 75 / Math.Sqrt(((operationLL ^ 2) + (operationLH ^ 2)))

                                    '回転による作図
                                    '座標による作図
                                    For k = 1 To 4 '数値
                                        num(k) = Val(CadData(os, k))
                                    Next k

                                    num(5) = (operationLL * rotangla)
                                    num(6) = (operationLH * rotangla)

                                    g.DrawLine(pen_byou, num(1) + num(6), num(2) - num(5), num(3) + num(6), num(4) - num(5))
                                    g.DrawLine(pen_byou, num(1) - num(6), num(2) + num(5), num(3) - num(6), num(4) + num(5))
                                    g.DrawLine(pen_byou, num(1) + num(6), num(2) - num(5), num(1) - num(6), num(2) + num(5))
                                    g.DrawLine(pen_byou, num(3) + num(6), num(4) - num(5), num(3) - num(6), num(4) + num(5))

                                End If

                                ' As for HeimenNo 2, the centre line is drawn over the outline
                                ' with the same 30-wide pen.
                                For lx = 1 To 4 '数値
                                    num(lx) = Val(CadData(os, lx))
                                Next lx

                                '線分による作図
                                g.DrawLine(pen_byou, num(1), num(2), num(3), num(4))

                            Else

                                '半面柱型
                                If KabeIroChk Then
                                    pen_byou = New Pen(Brushes.Black)
                                Else
                                    pen_byou = New Pen(Brushes.Gray)
                                End If

                                If Not KabeHotomeChk Then
                                    pen_byou.Width = 80
                                Else
                                    pen_byou.Width = 100
                                End If

                                For lx = 1 To 4 '数値
                                    num(lx) = Val(CadData(os, lx))
                                Next lx

                                '線分による作図
                                g.DrawLine(pen_byou, num(1), num(2), num(3), num(4))

                            End If


                        ElseIf HeimenNo = 4 Then

                            ' HeimenNo 4 marks a row by column 26 and draws the same two forms.
                            If CadData(os, 26) = 1 Then

                                '半面柱型
                                If Checkカラー印刷.Checked Then '色指定
                                    pen_byou = New Pen(Brushes.Red)
                                Else
                                    pen_byou = New Pen(Brushes.Black)
                                End If

                                pen_byou.Width = 30

                                '線分による作図
                                If CadData(os, 1) = CadData(os, 3) Then '縦

                                    Textrec.X = (Int(Val(CadData(os, 1))) - 75)
                                    Textrec.Y = (Int(Val(CadData(os, 2))))
                                    Textrec.Width = 150
                                    Textrec.Height = Int(Math.Abs(Val(CadData(os, 2)) - Val(CadData(os, 4))))
                                    g.DrawRectangle(pen_byou, Textrec)

                                ElseIf CadData(os, 2) = CadData(os, 4) Then ' 横
                                    Textrec.X = (Int(Val(CadData(os, 1))))
                                    Textrec.Y = (Int(Val(CadData(os, 2))) - 75)

                                    Textrec.Width = Int(Math.Abs(Val(CadData(os, 1)) - Val(CadData(os, 3))))
                                    Textrec.Height = 150
                                    g.DrawRectangle(pen_byou, Textrec)

                                Else '合板（回転）
                                    operationLL = Val(CadData(os, 1)) - Val(CadData(os, 3))
                                    operationLH = Val(CadData(os, 2)) - Val(CadData(os, 4))
                                    rotangla = 75 / Math.Sqrt(((operationLL ^ 2) + (operationLH ^ 2)))

                                    '回転による作図
                                    '座標による作図
                                    For k = 1 To 4 '数値
                                        num(k) = Val(CadData(os, k))
                                    Next k

                                    num(5) = (operationLL * rotangla)
                                    num(6) = (operationLH * rotangla)

                                    g.DrawLine(pen_byou, num(1) + num(6), num(2) - num(5), num(3) + num(6), num(4) - num(5))
                                    g.DrawLine(pen_byou, num(1) - num(6), num(2) + num(5), num(3) - num(6), num(4) + num(5))
                                    g.DrawLine(pen_byou, num(1) + num(6), num(2) - num(5), num(1) - num(6), num(2) + num(5))
                                    g.DrawLine(pen_byou, num(3) + num(6), num(4) - num(5), num(3) - num(6), num(4) + num(5))

                                End If

                                For lx = 1 To 4 '数値
                                    num(lx) = Val(CadData(os, lx))
                                Next lx

                                '線分による作図
                                g.DrawLine(pen_byou, num(1), num(2), num(3), num(4))

                            Else

                                '半面柱型
                                If KabeIroChk Then
                                    pen_byou = New Pen(Brushes.Black)
                                Else
                                    pen_byou = New Pen(Brushes.Gray)
                                End If

                                If Not KabeHotomeChk Then
                                    pen_byou.Width = 80
                                Else
                                    pen_byou.Width = 100
                                End If

                                For lx = 1 To 4 '数値
                                    num(lx) = Val(CadData(os, lx))
                                Next lx

                                '線分による作図
                                g.DrawLine(pen_byou, num(1), num(2), num(3), num(4))

                            End If


                            '半面柱型
                        ElseIf HeimenNo = 5 Then

                            ' HeimenNo 5 marks a row by column 24 and draws the same two forms.
                            If CadData(os, 24) = 1 Then

                                If Checkカラー印刷.Checked Then '色指定
                                    pen_byou = New Pen(Brushes.Red)
                                Else
                                    pen_byou = New Pen(Brushes.Black)
                                End If

                                pen_byou.Width = 30

                                '線分による作図
                                If CadData(os, 1) = CadData(os, 3) Then '縦

                                    Textrec.X = (Int(Val(CadData(os, 1))) - 75)
                                    Textrec.Y = (Int(Val(CadData(os, 2))))
                                    Textrec.Width = 150
                                    Textrec.Height = Int(Math.Abs(Val(CadData(os, 2)) - Val(CadData(os, 4))))
                                    g.DrawRectangle(pen_byou, Textrec)

                                ElseIf CadData(os, 2) = CadData(os, 4) Then ' 横
                                    Textrec.X = (Int(Val(CadData(os, 1))))
                                    Textrec.Y = (Int(Val(CadData(os, 2))) - 75)

                                    Textrec.Width = Int(Math.Abs(Val(CadData(os, 1)) - Val(CadData(os, 3))))
                                    Textrec.Height = 150
                                    g.DrawRectangle(pen_byou, Textrec)

                                Else '合板（回転）
                                    operationLL = Val(CadData(os, 1)) - Val(CadData(os, 3))
                                    operationLH = Val(CadData(os, 2)) - Val(CadData(os, 4))
                                    rotangla = 75 / Math.Sqrt(((operationLL ^ 2) + (operationLH ^ 2)))

                                    '回転による作図
                                    '座標による作図
                                    For k = 1 To 4 '数値
                                        num(k) = Val(CadData(os, k))
                                    Next k

                                    num(5) = (operationLL * rotangla)
                                    num(6) = (operationLH * rotangla)

                                    g.DrawLine(pen_byou, num(1) + num(6), num(2) - num(5), num(3) + num(6), num(4) - num(5))
                                    g.DrawLine(pen_byou, num(1) - num(6), num(2) + num(5), num(3) - num(6), num(4) + num(5))
                                    g.DrawLine(pen_byou, num(1) + num(6), num(2) - num(5), num(1) - num(6), num(2) + num(5))
                                    g.DrawLine(pen_byou, num(3) + num(6), num(4) - num(5), num(3) - num(6), num(4) + num(5))

                                End If

                                For lx = 1 To 4 '数値
                                    num(lx) = Val(CadData(os, lx))
                                Next lx

                                '線分による作図
                                g.DrawLine(pen_byou, num(1), num(2), num(3), num(4))

                            Else

                                '半面柱型
                                If KabeIroChk Then
                                    pen_byou = New Pen(Brushes.Black)
                                Else
                                    pen_byou = New Pen(Brushes.Gray)
                                End If

                                If Not KabeHotomeChk Then
                                    pen_byou.Width = 80
                                Else
                                    pen_byou.Width = 100
                                End If

                                For lx = 1 To 4 '数値
                                    num(lx) = Val(CadData(os, lx))
                                Next lx

                                '線分による作図
                                g.DrawLine(pen_byou, num(1), num(2), num(3), num(4))

                            End If


                            '改修前
                        Else

                            '1202
                            '白線　線を消す為作図
                            '-------------------
                            If Checkカラー印刷.Checked Then '色指定
                                '色
                                If CadData(os, 7) = 10 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(255, 0, 102)))
                                ' With any other HeimenNo, 1 included, the row gets only a thick
                                ' centre line, coloured from the column 7 table when colour
                                ' printing is on and black or gray otherwise.
                                If CadData(os, 7) = 11 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(0, 255, 255)))
                                If CadData(os, 7) = 12 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(255, 153, 204)))
                                If CadData(os, 7) = 13 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(153, 102, 50)))
                                If CadData(os, 7) = 14 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(51, 255, 51)))
                                If CadData(os, 7) = 15 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(153, 0, 204)))
                                If CadData(os, 7) = 16 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(204, 0, 0)))
                                If CadData(os, 7) = 17 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(0, 102, 50)))
                                If CadData(os, 7) = 18 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                                If CadData(os, 7) = 19 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                If CadData(os, 7) = 20 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(119, 119, 119)))
                                If CadData(os, 7) = 50 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(204, 0, 204)))
                                If CadData(os, 7) = 51 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(0, 0, 204)))
                                If CadData(os, 7) = 52 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(0, 153, 153)))
                                If CadData(os, 7) = 53 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(204, 51, 51)))
                                If CadData(os, 7) = 54 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(51, 0, 0)))
                                If CadData(os, 7) = 55 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(153, 153, 0)))
                                If CadData(os, 7) = 56 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(77, 77, 77)))
                                If CadData(os, 7) = 57 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(255, 153, 0)))
                                If CadData(os, 7) = 58 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(51, 153, 204)))
                                If CadData(os, 7) = 59 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(204, 153, 255)))
                            Else
                                If KabeIroChk Then
                                    pen_byou = New Pen(Brushes.Black)
                                Else
                                    pen_byou = New Pen(Brushes.Gray)
                                End If

                            End If

                            ' Width is 80 normally and 100 with KabeHotomeChk, the same as for
                            ' unmarked rows in the HeimenNo branches.
                            If Not KabeHotomeChk Then
                                pen_byou.Width = 80
                            Else
                                pen_byou.Width = 100
                            End If


                            For lx = 1 To 4 '数値
                                num(lx) = Val(CadData(os, lx))
                            Next lx

                            '線分による作図
                            g.DrawLine(pen_byou, num(1), num(2), num(3), num(4))

                        End If
                    Else

                        ' For rows with column 20 above zero, hold-down mode moves straight to the
                        ' next row, so such rows get no outline, end squares, label or frame.
                        If HoulDownChk Then
                            Continue For
                        ElseIf HeimenNo = 2 Then

                            ' For HeimenNo 2 these rows get a thin outline, 20 wide, in black or
                            ' gray.
                            If KabeIroChk Then
                                pen_byou = New Pen(Brushes.Black)
                            Else
                                pen_byou = New Pen(Brushes.Gray)
                            End If

                            pen_byou.Width = 20


                            '線分による作図
                            If CadData(os, 1) = CadData(os, 3) Then '縦

                                Textrec.X = (Int(Val(CadData(os, 1))) - 75)
                                Textrec.Y = (Int(Val(CadData(os, 2))))
                                Textrec.Width = 150
                                Textrec.Height = Int(Math.Abs(Val(CadData(os, 2)) - Val(CadData(os, 4))))
                                g.DrawRectangle(pen_byou, Textrec)

                            ElseIf CadData(os, 2) = CadData(os, 4) Then ' 横
                                Textrec.X = (Int(Val(CadData(os, 1))))
                                Textrec.Y = (Int(Val(CadData(os, 2))) - 75)

                                Textrec.Width = Int(Math.Abs(Val(CadData(os, 1)) - Val(CadData(os, 3))))
                                Textrec.Height = 150
                                g.DrawRectangle(pen_byou, Textrec)

                            Else '合板（回転）
                                operationLL = Val(CadData(os, 1)) - Val(CadData(os, 3))
                                operationLH = Val(CadData(os, 2)) - Val(CadData(os, 4))
                                rotangla = 75 / Math.Sqrt(((operationLL ^ 2) + (operationLH ^ 2)))

                                '回転による作図
                                '座標による作図
                                For k = 1 To 4 '数値
                                    num(k) = Val(CadData(os, k))
                                Next k

                                num(5) = (operationLL * rotangla)
                                num(6) = (operationLH * rotangla)

                                ' In this branch a sloped row gets only its two long sides; the
                                ' end caps drawn for column-20-zero rows are not drawn here.
                                g.DrawLine(pen_byou, num(1) + num(6), num(2) - num(5), num(3) + num(6), num(4) - num(5))
                                g.DrawLine(pen_byou, num(1) - num(6), num(2) + num(5), num(3) - num(6), num(4) + num(5))

                            End If

                        Else

                            '黒線
                            If Checkカラー印刷.Checked Then
                                '色
                                If CadData(os, 7) = 10 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(255, 0, 102)))
                                If CadData(os, 7) = 11 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(0, 255, 255)))
                                If CadData(os, 7) = 12 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(255, 153, 204)))
                                If CadData(os, 7) = 13 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(153, 102, 50)))
                                If CadData(os, 7) = 14 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(51, 255, 51)))
                                If CadData(os, 7) = 15 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(153, 0, 204)))
                                If CadData(os, 7) = 16 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(204, 0, 0)))
                                If CadData(os, 7) = 17 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(0, 102, 50)))
                                If CadData(os, 7) = 18 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                                If CadData(os, 7) = 19 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                If CadData(os, 7) = 20 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(119, 119, 119)))
                                If CadData(os, 7) = 50 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(204, 0, 204)))
                                If CadData(os, 7) = 51 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(0, 0, 204)))
                                If CadData(os, 7) = 52 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(0, 153, 153)))
                                If CadData(os, 7) = 53 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(204, 51, 51)))
                                If CadData(os, 7) = 54 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(51, 0, 0)))
                                If CadData(os, 7) = 55 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(153, 153, 0)))
                                If CadData(os, 7) = 56 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(77, 77, 77)))
                                If CadData(os, 7) = 57 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(255, 153, 0)))
                                If CadData(os, 7) = 58 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(51, 153, 204)))
                                If CadData(os, 7) = 59 Then pen_byou = New Pen(ColorTranslator.FromOle(RGB(204, 153, 255)))
                            Else
                                ' For other HeimenNo values the pen is black when colour printing
                                ' is off, whatever KabeIroChk holds.
                                pen_byou = New Pen(Brushes.Black)
                            End If

                            pen_byou.Width = 20


                            '線分による作図
                            If CadData(os, 1) = CadData(os, 3) Then '縦

                                Textrec.X = (Int(Val(CadData(os, 1))) - 75)
                                Textrec.Y = (Int(Val(CadData(os, 2))))
                                Textrec.Width = 150
                                Textrec.Height = Int(Math.Abs(Val(CadData(os, 2)) - Val(CadData(os, 4))))
                                g.DrawRectangle(pen_byou, Textrec)

                            ElseIf CadData(os, 2) = CadData(os, 4) Then ' 横
                                Textrec.X = (Int(Val(CadData(os, 1))))
                                Textrec.Y = (Int(Val(CadData(os, 2))) - 75)

                                Textrec.Width = Int(Math.Abs(Val(CadData(os, 1)) - Val(CadData(os, 3))))
                                Textrec.Height = 150
                                g.DrawRectangle(pen_byou, Textrec)

                            Else '合板（回転）
                                operationLL = Val(CadData(os, 1)) - Val(CadData(os, 3))
                                operationLH = Val(CadData(os, 2)) - Val(CadData(os, 4))
                                rotangla = 75 / Math.Sqrt(((operationLL ^ 2) + (operationLH ^ 2)))

                                '回転による作図
                                '座標による作図
                                For k = 1 To 4 '数値
                                    num(k) = Val(CadData(os, k))
                                Next k

                                num(5) = (operationLL * rotangla)
                                num(6) = (operationLH * rotangla)

                                g.DrawLine(pen_byou, num(1) + num(6), num(2) - num(5), num(3) + num(6), num(4) - num(5))
                                g.DrawLine(pen_byou, num(1) - num(6), num(2) + num(5), num(3) - num(6), num(4) + num(5))

                            End If


                        End If

                    End If

                    '筋交い不要時四角を作成しない
                    If TaiShindanKOHO < 3 Then
                        '(3)四角
                        ''''''''''''
                        '黒塗りつぶし
                        brush1 = New SolidBrush(Color.Black)
                        '座標設定
                        For k = 1 To 4 '数値
                            ' When TaiShindanKOHO is below 3, a black square 160 by 160 is filled
                            ' over each end point of the row. It comes after the lines, so it
                            ' covers their ends.
                            num(k) = Val(CadData(os, k))
                        Next k
                        '四角
                        g.FillRectangle(brush1, num(1) - 80, num(2) - 80, 160, 160)
                        g.FillRectangle(brush1, num(3) - 80, num(4) - 80, 160, 160)

                    End If

                    '(4)耐力壁文字印刷--------
                    '-------------------------------------------------------------

                    If Val(CadData(os, 14)) = 0 Then
                        ' A row whose column 14 reads as zero gets no label and jumps to the frame
                        ' step at L1048.
                        GoTo L1048
                    End If

                    ' SumSyahen is the row's length truncated to a whole number; ends (0,0) and
                    ' (450,600) give 750.
                    SumSyahen = Fix(Math.Sqrt(((CadData(os, 3) - CadData(os, 1)) ^ 2) + _
                    ((CadData(os, 4) - CadData(os, 2)) ^ 2)))

                    ' Rows shorter than the limit (899 normally, 599 with Miman900Chk) are
                    ' labelled only when DFRenkabe is on and column 33 is not 5. The 750-long row
                    ' above is skipped by default but labelled when Miman900Chk is set.
                    If Not Miman900Chk Then
                        If SumSyahen < 899 Then
                            '改なし（通常の耐力壁）
                            If Not DFRenkabe Then GoTo L1048
                            If Val(CadData(os, 33)) = 5 Then GoTo L1048

                        End If

                    Else
                        If SumSyahen < 599 Then

                            If Not DFRenkabe Then GoTo L1048
                            If Val(CadData(os, 33)) = 5 Then GoTo L1048
                            '改あり（通常の耐力壁）
                        End If

                    End If

                    ' Rows with column 20 above zero are also skipped when their column 34 is 5.
                    If CadData(os, 20) > 0 Then
                        If Val(CadData(os, 34)) = 5 Then GoTo L1048
                        '改なし（耐力壁以外）
                    End If

                    ' When TaiShindan is 1 and column 20 is at least 1, the base text comes from
                    ' column 21 (1 or 2). Otherwise it comes from the column 9 code, with 1 to 20
                    ' shown as circled numbers. W is not cleared first, so a code outside these
                    ' lists keeps the previous row's text.
                    If TaiShindan = 1 And CadData(os, 20) >= 1 Then
                        If CadData(os, 21) = 1 Then
                            W = "窓"
                        End If
                        If CadData(os, 21) = 2 Then
                            W = "掃"
                        End If
                    Else

                        If CadData(os, 9) = 1 Then
                            W = "①"
                        End If
                        If CadData(os, 9) = 2 Then
                            W = "②"
                        End If
                        If CadData(os, 9) = 3 Then
                            W = "③"
                        End If
                        If CadData(os, 9) = 4 Then
                            W = "④"
                        End If
                        If CadData(os, 9) = 5 Then
                            W = "⑤"
                        End If
                        If CadData(os, 9) = 6 Then
                            W = "⑥"
                        End If
                        If CadData(os, 9) = 7 Then
                            W = "⑦"
                        End If
                        If CadData(os, 9) = 8 Then
                            W = "⑧"
                        End If
                        If CadData(os, 9) = 9 Then
                            W = "⑨"
                        End If
                        If CadData(os, 9) = 10 Then
                            W = "⑩"
                        End If
                        If CadData(os, 9) = 11 Then
                            W = "⑪"
                        End If
                        If CadData(os, 9) = 12 Then
                            W = "⑫"
                        End If
                        If CadData(os, 9) = 13 Then
                            W = "⑬"
                        End If
                        If CadData(os, 9) = 14 Then
                            W = "⑭"
                        End If
                        If CadData(os, 9) = 15 Then
                            W = "⑮"
                        End If
                        If CadData(os, 9) = 16 Then
                            W = "⑯"
                        End If
                        If CadData(os, 9) = 17 Then
                            W = "⑰"
                        End If
                        If CadData(os, 9) = 18 Then
                            W = "⑱"
                        End If
                        If CadData(os, 9) = 19 Then
                            W = "⑲"
                        End If
                        If CadData(os, 9) = 20 Then
                            W = "⑳"
                        End If

                        ' Codes 21 to 40 continue the series with full-width letters, so code 21
                        ' is Ａ and code 40 is Ｔ.
                        If CadData(os, 9) = 21 Then
                            W = "Ａ"
                        End If
                        If CadData(os, 9) = 22 Then
                            W = "Ｂ"
                        End If
                        If CadData(os, 9) = 23 Then
                            W = "Ｃ"
                        End If
                        If CadData(os, 9) = 24 Then
                            W = "Ｄ"
                        End If
                        If CadData(os, 9) = 25 Then
                            W = "Ｅ"
                        End If
                        If CadData(os, 9) = 26 Then
                            W = "Ｆ"
                        End If
                        If CadData(os, 9) = 27 Then
                            W = "Ｇ"
                        End If
                        If CadData(os, 9) = 28 Then
                            W = "Ｈ"
                        End If
                        If CadData(os, 9) = 29 Then
                            W = "Ｉ"
                        End If
                        If CadData(os, 9) = 30 Then
                            W = "Ｊ"
                        End If
                        If CadData(os, 9) = 31 Then
                            W = "Ｋ"
                        End If
                        If CadData(os, 9) = 32 Then
                            W = "Ｌ"
                        End If
                        If CadData(os, 9) = 33 Then
                            W = "Ｍ"
                        End If
                        If CadData(os, 9) = 34 Then
                            W = "Ｎ"
                        End If
                        If CadData(os, 9) = 35 Then
                            W = "Ｏ"
                        End If
                        If CadData(os, 9) = 36 Then
                            W = "Ｐ"
                        End If
                        If CadData(os, 9) = 37 Then
                            W = "Ｑ"
                        End If
                        If CadData(os, 9) = 38 Then
                            W = "Ｒ"
                        End If
                        If CadData(os, 9) = 39 Then
                            W = "Ｓ"
                        End If
                        If CadData(os, 9) = 40 Then
                            W = "Ｔ"
                        End If

                    End If

                    ' HeimenNo 2 adds markers from two tests: a column 9 code above KaisyuHyojiNO
                    ' + 20 adds 壁, column 25 of 1 adds 接, and both together add 壁接; when neither
                    ' holds, W is cleared and the row prints no text. With KaisyuHyojiNO 3, code
                    ' 24 with column 25 of 1 gives Ｄ壁接.
                    If HeimenNo = 2 Then

                        If CadData(os, 9) > KaisyuHyojiNO + 20 And CadData(os, 25) = 1 Then
                            W = W & "壁接"
                        ElseIf CadData(os, 9) > KaisyuHyojiNO + 20 Then
                            W = W & "壁"
                        ElseIf CadData(os, 25) = 1 Then
                            W = W & "接"
                        Else
                            W = ""
                        End If
                    ElseIf HeimenNo = 3 Then

                        '改なし以外
                        If CadData(os, 16) = 1 Then
                            ' HeimenNo 3 appends a Roman numeral for column 16 values 1 to 4, then
                            ' 改 when column 25 is 1; code 2 with column 16 of 3 gives ②Ⅲ.
                            W = W & "Ⅰ"
                        End If
                        If CadData(os, 16) = 2 Then
                            W = W & "Ⅱ"
                        End If
                        If CadData(os, 16) = 3 Then
                            W = W & "Ⅲ"
                        End If
                        If CadData(os, 16) = 4 Then
                            W = W & "Ⅳ"
                        End If

                        If CadData(os, 25) = 1 Then
                            W = W & "改"
                        End If

                    ElseIf HeimenNo = 4 Then

                        '改なし以外
                        If CadData(os, 23) = 1 Then
                            ' HeimenNo 4 replaces W rather than appending: column 23 values 1 to 3
                            ' give Ⅰ to Ⅲ, and any other value keeps the base text. 改 follows when
                            ' column 26 is 1.
                            W = "Ⅰ"
                        End If
                        If CadData(os, 23) = 2 Then
                            W = "Ⅱ"
                        End If
                        If CadData(os, 23) = 3 Then
                            W = "Ⅲ"
                        End If

                        If CadData(os, 26) = 1 Then
                            W = W & "改"
                        End If

                    ElseIf HeimenNo = 5 Then


                        '改なし以外
                        If CadData(os, 18) = 1 Then
                            ' HeimenNo 5 does the same replacement from column 18, and adds 改 from
                            ' column 24.
                            W = "Ⅰ"
                        End If
                        If CadData(os, 18) = 2 Then
                            W = "Ⅱ"
                        End If
                        If CadData(os, 18) = 3 Then
                            W = "Ⅲ"
                        End If

                        If CadData(os, 24) = 1 Then
                            W = W & "改"
                        End If

                    ElseIf TaiShindan = 2 Then

                        ' With TaiShindan 2 and HeimenNo outside 2 to 5, four columns are appended
                        ' as numbers, with the leading space from Str trimmed; columns 16, 20, 21
                        ' and 18 holding 2, 0, 0 and 1 turn ① into ①2001.
                        W = W & Trim(Str(CadData(os, 16))) & Trim(Str(CadData(os, 20))) & Trim(Str(CadData(os, 21))) & Trim(Str(CadData(os, 18)))

                    ElseIf TaiShindan = 1 Then

                        ' With TaiShindan 1, only rows without column 20 get a suffix: column 16,
                        ' or WWSetugoNo(MMkai) when column 16 is zero.
                        If CadData(os, 20) = 0 Then '開口部なし

                            If Val(CadData(os, 16)) = 0 Then  '接合部条件なし
                                W = W & Trim(Str(WWSetugoNo(MMkai))) '接合部条件以外の条件で接合部仕様を参照する為
                            Else
                                W = W & Trim(Str(CadData(os, 16)))
                            End If

                            If MMkai = 1 Then '倍率文字を作成判定の為１階判定
                                If Val(CadData(os, 23)) = 0 Then '改なし
                                    ' On floor 1, column 23 is appended next, or KisoBunRui when
                                    ' column 23 is zero, so every floor-1 label ends with a value.
                                    W = W & Trim(Str(KisoBunRui))
                                Else
                                    W = W & Trim(Str(CadData(os, 23)))
                                End If
                            End If


                        End If

                    End If

                    ' In hold-down mode the text is replaced by column 10 with two decimals (2.5
                    ' prints as 2.50); the row is skipped entirely when Check壁倍率表示 is off.
                    If HoulDownChk Then
                        If Not Check壁倍率表示.Checked Then Continue For
                        W = Format(CadData(os, 10), "0.00")
                    End If

                    ' Flip for the text; it is undone after the three placement cases below.
                    g.ScaleTransform(1.0F, -1.0F) '上下反転

                    '文字印刷
                    '----------------------------------------------------------------------------------

                    'サイズ測定と配置計（右寄せ）
                    my_sizef = g.MeasureString(W, InsatuFontJisin, 3000, txStr)

                    ' Column 12 chooses the placement: 1 centres the text above a horizontal row,
                    ' 50 units off the line; 2 lays it along a vertical row at its end x; any
                    ' other value turns it to the row's slope.
                    If CadData(os, 12) = 1 Then  '上

                        dx = (Val(CadData(os, 1)) + Val(CadData(os, 3))) / 2 - my_sizef.Width / 2
                        ' The text occupies page y from y + 50 to y + 50 + height, using the
                        ' second end's y.
                        dy = -Val(CadData(os, 4)) - 50 - my_sizef.Height
                        g.DrawString(W, InsatuFontJisin, brush1, dx, dy)

                    ElseIf CadData(os, 12) = 2 Then  '右

                        ' The origin moves to the end x and the negated midpoint y. After the -90
                        ' turn, the text is centred there and held off the line by its height plus
                        ' 50.
                        dx = Val(CadData(os, 3))
                        dy = -(Val(CadData(os, 2)) + Val(CadData(os, 4))) / 2

                        g.TranslateTransform(dx, dy) '移動

                        '座標設定
                        g.RotateTransform(-90.0!)
                        g.DrawString(W, InsatuFontJisin, brush1, -my_sizef.Width / 2, -my_sizef.Height - 50)
                        g.RotateTransform(90.0!)
                        g.TranslateTransform(-dx, -dy)

                    Else

                        cross = (Val(CadData(os, 4)) - Val(CadData(os, 2))) / (Val(CadData(os, 3)) - Val(CadData(os, 1)))
                        cross = Math.Atan(cross) '逆正接を求める
                        ' The same angle rule as the kind 74 and 75 labels: truncated to a tenth
                        ' of a degree, with -90 to -45 shifted by 180.
                        O_cross = Fix(cross * 1800 / Math.PI) / 10

                        If O_cross < -45 And O_cross > -90 Then
                            O_cross = 180 + O_cross
                        End If

                        dx = (Val(CadData(os, 1)) + Val(CadData(os, 3))) / 2
                        dy = -(Val(CadData(os, 2)) + Val(CadData(os, 4))) / 2

                        g.TranslateTransform(dx, dy) '移動
                        '座標設定
                        g.RotateTransform(-O_cross)
                        ' The offset here is 50, not the 80 used for the kind 74 and 75 labels, so
                        ' these labels sit closer to their rows.
                        g.DrawString(W, InsatuFontJisin, brush1, -my_sizef.Width / 2, -my_sizef.Height - 50)
                        g.RotateTransform(O_cross)
                        g.TranslateTransform(-dx, -dy)

                    End If

                    ' Restores the y direction for the frame step and the next row.
                    g.ScaleTransform(1.0F, -1.0F) '上下反転

' Reached after a label is drawn or skipped. In hold-down mode nothing more is drawn for the row.
L1048:
                    '筋交価作図除外
                    If HoulDownChk Then Continue For

                    '内容	-------------------------------------------------------------
                    '開口部線を作成しない
                    If HeimenNo = 1 Then

                        ' A frame around the label is drawn only on floor 1 with HeimenNo 1.
                        ' num(1) and num(2) are first set to a corner near the label, using the
                        ' side given by column 12 and the size in my_sizef.
                        If MMkai = 1 Then
                            If CadData(os, 12) = 1 Then
                                '上
                                num(1) = (Val(CadData(os, 1)) + Val(CadData(os, 3))) / 2 - my_sizef.Width / 2
                                ' For placement 1, the corner sits 70 plus the text height beyond
                                ' the row in page y; y 2000 with text height 300 gives 2370.
                                num(2) = (Val(CadData(os, 4))) + 70 + my_sizef.Height

                            ElseIf CadData(os, 12) = 2 Then
                                '右
                                num(1) = (Val(CadData(os, 3))) - my_sizef.Height - 50
                                ' For placement 2, the corner is the height plus 50 left of the
                                ' end x, and half the text width below the midpoint y, matching
                                ' the text turned by -90.
                                num(2) = (Val(CadData(os, 2)) + Val(CadData(os, 4))) / 2 - my_sizef.Width / 2

                            ElseIf CadData(os, 12) = 3 Then
                                '下
                                If CadData(os, 2) < CadData(os, 4) Then
                                    ' For placement 3, the corner shifts left by a full text width
                                    ' when the first end's y is below the second end's.
                                    num(1) = (Val(CadData(os, 1)) + Val(CadData(os, 3))) / 2 - my_sizef.Width
                                    num(2) = (Val(CadData(os, 2)) + Val(CadData(os, 4))) / 2 + 30 + my_sizef.Height
                                Else
                                    num(1) = (Val(CadData(os, 1)) + Val(CadData(os, 3))) / 2
                                    num(2) = (Val(CadData(os, 2)) + Val(CadData(os, 4))) / 2 + 30 + my_sizef.Height
                                End If

                            ElseIf CadData(os, 12) = 4 Then
                                '左
                                num(1) = (Val(CadData(os, 1)) + Val(CadData(os, 3))) / 2 - 50 - my_sizef.Width
                                num(2) = (Val(CadData(os, 2)) + Val(CadData(os, 4))) / 2 + 30 + my_sizef.Height / 2

                            End If

                            '筋交い部材基本は作成しない
                            If Val(CadData(os, 23)) = 0 Or CadData(os, 23) = KisoBunRui Then
                                ' Rows whose column 23 is zero or equals KisoBunRui get no frame.
                                Continue For
                            End If
                            '筋交い厚さ
                            If CadData(os, 12) = 1 Then
                                '上
                                num(3) = num(1) + my_sizef.Width + 30
                                ' The placement-1 frame reaches 30 units past the corner on each
                                ' side: x from num(1) - 30 to num(1) + width + 30, and y from
                                ' num(2) + 30 down to num(2) - height - 30. It uses pen_byou in
                                ' its current colour at width 20.
                                num(4) = (num(2) - my_sizef.Height) - 30
                                pen_byou.Width = 20

                                g.DrawLine(pen_byou, (num(1) - 30), num(2) + 30, num(3), num(2) + 30)
                                g.DrawLine(pen_byou, (num(1) - 30), num(4), num(3), num(4))
                                g.DrawLine(pen_byou, (num(1) - 30), num(2) + 30, (num(1) - 30), num(4))
                                g.DrawLine(pen_byou, num(3), num(2) + 30, num(3), num(4))

                            ElseIf CadData(os, 12) = 2 Then

                                '右(x,y)
                                num(3) = num(1) + my_sizef.Height + 30
                                ' For placement 2 the width and height swap, because that label
                                ' was turned by -90 degrees.
                                num(4) = num(2) + my_sizef.Width + 30
                                pen_byou.Width = 20

                                g.DrawLine(pen_byou, (num(1) - 30), num(2) + 30, num(3), num(2) + 30)
                                g.DrawLine(pen_byou, (num(1) - 30), num(4), num(3), num(4))
                                g.DrawLine(pen_byou, (num(1) - 30), num(2) + 30, (num(1) - 30), num(4))
                                g.DrawLine(pen_byou, num(3), num(2) + 30, num(3), num(4))

                            ElseIf CadData(os, 12) = 3 Then
                                '下

                            End If

                        End If

                    End If

                End If


            Next os

            '制震ダンパー作図
            '----------------------
            If Danper2UMUchk Then

                ' Dampers are rows of kind 201 on the floor. They are drawn only when
                ' Danper2UMUchk is set, and after the walls so they sit on top.
                For os = 1 To LineCount

                    If CadData(os, 8) = MMkai And CadData(os, 0) = 201 Then

                        If Checkカラー印刷.Checked Then
                            ' In colour, the pen takes one of two colours, depending on whether
                            ' column 5 equals the text of maincad's Text制震壁付 box; in monochrome it
                            ' is black.
                            If CadData(os, 5) = My.Forms.maincad.Text制震壁付.Text Then
                                pen_byou = New Pen(ColorTranslator.FromOle(RGB(0, 153, 51)))
                            Else
                                pen_byou = New Pen(ColorTranslator.FromOle(RGB(0, 153, 102)))
                            End If
                        Else
                            pen_byou = New Pen(Color.Black)
                        End If

                        pen_byou.Width = 40

                        For k = 1 To 4 '数値
                            num(k) = Val(CadData(os, k))
                        Next k

                        ' Column 12 of 1 draws a diamond centred on the first end point, 400
                        ' across in x and 200 in y; column 12 of 2 draws the same diamond standing
                        ' upright.
                        If CadData(os, 12) = 1 Then
                            g.DrawLine(pen_byou, num(1) - 200, num(2), num(1), num(2) + 100)
                            g.DrawLine(pen_byou, num(1) - 200, num(2), num(1), num(2) - 100)
                            g.DrawLine(pen_byou, num(1) + 200, num(2), num(1), num(2) + 100)
                            g.DrawLine(pen_byou, num(1) + 200, num(2), num(1), num(2) - 100)

                        ElseIf CadData(os, 12) = 2 Then
                            g.DrawLine(pen_byou, num(1), num(2) - 200, num(1) + 100, num(2))
                            g.DrawLine(pen_byou, num(1), num(2) - 200, num(1) - 100, num(2))
                            g.DrawLine(pen_byou, num(1), num(2) + 200, num(1) + 100, num(2))
                            g.DrawLine(pen_byou, num(1), num(2) + 200, num(1) - 100, num(2))

                        Else '斜め
                            ' Sloped dampers take their direction from columns 26 to 29, not from
                            ' the drawn end points. Each stroke runs from a tip 200 along that
                            ' direction from num(1), num(2), held in num(5), num(6), to a side
                            ' point 100 across it from num(1), num(2).
                            operationLL = CadData(os, 28) - CadData(os, 26)
                            operationLH = CadData(os, 29) - CadData(os, 27)
                            ' fx and fy form the unit direction from (column 26, column 27) to
                            ' (column 28, column 29). A direction of (300, 400) gives 0.6 and 0.8,
                            ' so the tips are at ±(120, 160) from the point and the side points at
                            ' ±(80, -60).
                            fx = operationLL / Math.Sqrt((operationLL ^ 2) + (operationLH ^ 2))
                            fy = operationLH / Math.Sqrt((operationLL ^ 2) + (operationLH ^ 2))

                            num(5) = -200 * fx + num(1)
                            num(6) = -200 * fy + num(2)
                            num(3) = 100 * fy + num(1)
                            num(4) = -100 * fx + num(2)
                            g.DrawLine(pen_byou, num(5), num(6), num(3), num(4))

                            num(5) = -200 * fx + num(1)
                            num(6) = -200 * fy + num(2)
                            num(3) = -100 * fy + num(1)
                            num(4) = 100 * fx + num(2)
                            g.DrawLine(pen_byou, num(5), num(6), num(3), num(4))

                            num(5) = 200 * fx + num(1)
                            num(6) = 200 * fy + num(2)
                            num(3) = 100 * fy + num(1)
                            num(4) = -100 * fx + num(2)
                            g.DrawLine(pen_byou, num(5), num(6), num(3), num(4))

                            num(5) = 200 * fx + num(1)
                            num(6) = 200 * fy + num(2)
                            num(3) = -100 * fy + num(1)
                            num(4) = 100 * fx + num(2)
                            g.DrawLine(pen_byou, num(5), num(6), num(3), num(4))

                        End If

                    End If

                Next os

            End If

            '柱作図
            '----------------------
            If TaiShindanKOHO = 2 Then

                ' When TaiShindanKOHO is 2, columns are the kind-6 rows on the floor, centred on
                ' their first point. Rows with column 15 or 22 above zero get a gray 200 square
                ' with a black edge; the rest get a filled 160 square.
                For os = 1 To LineCount

                    If CadData(os, 8) = MMkai And CadData(os, 0) = 6 Then

                        If CadData(os, 15) > 0 Or CadData(os, 22) > 0 Then

                            brush1 = New SolidBrush(Color.Gray)

                            For k = 1 To 2 '数値
                                num(k) = Val(CadData(os, k))
                            Next k

                            g.FillRectangle(brush1, num(1) - 100, num(2) - 100, 200, 200)

                            pen_byou = New Pen(Color.Black)
                            pen_byou.Width = 20
                            ' The black edge, 20 wide, is drawn over the gray fill so the square
                            ' keeps a visible border.
                            g.DrawRectangle(pen_byou, num(1) - 100, num(2) - 100, 200, 200)

                            If Checkカラー印刷.Checked Then
                                brush1 = New SolidBrush(Color.Red)
                            Else
                                brush1 = New SolidBrush(Color.Black)
                            End If

                            pen_byou.Width = 40

                            ' When columns 15, 16 and 17 are all above zero, a bar is drawn along
                            ' the y - 200 side, with a 50-unit tick at each end pointing toward
                            ' the centre; columns 22 to 24 do the same along the x + 200 side.
                            If CadData(os, 15) > 0 And CadData(os, 16) > 0 And CadData(os, 17) > 0 Then
                                g.DrawLine(pen_byou, num(1) - 200, num(2) - 200, num(1) + 200, num(2) - 200)
                                g.DrawLine(pen_byou, num(1) - 200, num(2) - 200, num(1) - 150, num(2) - 150)
                                g.DrawLine(pen_byou, num(1) + 200, num(2) - 200, num(1) + 150, num(2) - 150)
                            End If

                            If CadData(os, 22) > 0 And CadData(os, 23) > 0 And CadData(os, 24) > 0 Then
                                g.DrawLine(pen_byou, num(1) + 200, num(2) - 200, num(1) + 200, num(2) + 200)
                                g.DrawLine(pen_byou, num(1) + 200, num(2) - 200, num(1) + 150, num(2) - 150)
                                g.DrawLine(pen_byou, num(1) + 200, num(2) + 200, num(1) + 150, num(2) + 150)
                            End If

                        Else

                            ' The plain square uses one fixed colour in colour printing and black
                            ' otherwise.
                            If Checkカラー印刷.Checked Then
                                brush1 = New SolidBrush(ColorTranslator.FromOle(RGB(0, 153, 153)))
                            Else
                                brush1 = New SolidBrush(Color.Black)
                            End If

                            For k = 1 To 2 '数値
                                num(k) = Val(CadData(os, k))
                            Next k

                            g.FillRectangle(brush1, num(1) - 80, num(2) - 80, 160, 160)

                        End If

                    End If

                Next os

            ElseIf TaiShindanKOHO = 1 Then

                ' With TaiShindanKOHO 1, every kind-6 row on the floor gets the plain 160 square.
                ' With any other value except 2, no columns are drawn in this step.
                For os = 1 To LineCount

                    If CadData(os, 8) = MMkai And CadData(os, 0) = 6 Then

                        If Checkカラー印刷.Checked Then
                            brush1 = New SolidBrush(ColorTranslator.FromOle(RGB(0, 153, 153)))
                        Else
                            brush1 = New SolidBrush(Color.Black)
                        End If

                        For k = 1 To 2 '数値
                            num(k) = Val(CadData(os, k))
                        Next k

                        g.FillRectangle(brush1, num(1) - 80, num(2) - 80, 160, 160)

                    End If

                Next os

            End If

            '通し柱作図
            '----------------------
            For os = 1 To LineCount

                ' Kind-8 rows are not filtered by column 8, so on floors other than 3 every such
                ' row gets its circle; on floor 3 a circle needs a floor-3 row at the same point.
                If CadData(os, 0) = 8 Then

                    If MMkai = 3 Then

                        TosiChk = 0

                        For os2 = 1 To LineCount
                            ' A match is a floor-3 kind-4 row with either end, or a floor-3 kind-6
                            ' row with its point, within SakuzuGosa of this row's point in both x
                            ' and y. With SakuzuGosa 10, point (1000, 2000) matches an end at
                            ' (1005, 1995).
                            If CadData(os2, 8) = 3 And CadData(os2, 0) = 4 And CadData(os2, 1) >= CadData(os, 1) - SakuzuGosa And CadData(os2, 1) <= CadData(os, 1) + SakuzuGosa And CadData(os2, 2) >= CadData(os, 2) - SakuzuGosa And CadData(os2, 2) <= CadData(os, 2) + SakuzuGosa Then
                                TosiChk = 1
                            ElseIf CadData(os2, 8) = 3 And CadData(os2, 0) = 4 And CadData(os2, 3) >= CadData(os, 1) - SakuzuGosa And CadData(os2, 3) <= CadData(os, 1) + SakuzuGosa And CadData(os2, 4) >= CadData(os, 2) - SakuzuGosa And CadData(os2, 4) <= CadData(os, 2) + SakuzuGosa Then
                                TosiChk = 1
                            ElseIf CadData(os2, 8) = 3 And CadData(os2, 0) = 6 And CadData(os2, 1) >= CadData(os, 1) - SakuzuGosa And CadData(os2, 1) <= CadData(os, 1) + SakuzuGosa And CadData(os2, 2) >= CadData(os, 2) - SakuzuGosa And CadData(os2, 2) <= CadData(os, 2) + SakuzuGosa Then
                                TosiChk = 1
                            End If
                        Next os2

                        If TosiChk = 1 Then

                            If Checkカラー印刷.Checked Then
                                pen_byou = New Pen(Brushes.Red)
                            Else
                                pen_byou = New Pen(Brushes.Black)
                            End If

                            For k = 1 To 2 '数値
                                num(k) = Val(CadData(os, k))
                            Next k

                            pen_byou.Width = 20
                            ' The marker is a circle 500 across centred on the point, drawn 20
                            ' wide, red in colour printing and black otherwise.
                            g.DrawEllipse(pen_byou, num(1) - 250, num(2) - 250, 500, 500)

                        End If

                    Else

                        ' On other floors no check is made, and each kind-8 row gets the same
                        ' circle.
                        If Checkカラー印刷.Checked Then
                            pen_byou = New Pen(Brushes.Red)
                        Else
                            pen_byou = New Pen(Brushes.Black)
                        End If

                        For k = 1 To 2 '数値
                            num(k) = Val(CadData(os, k))
                        Next k

                        pen_byou.Width = 20
                        g.DrawEllipse(pen_byou, num(1) - 250, num(2) - 250, 500, 500)

                    End If

                End If

            Next os

            '出隅柱作図
            '----------------------
            If KanamonoHeimenKara Then

                For os = 1 To LineCount

                    ' With KanamonoHeimenKara set, each kind-9 row on the floor gets an open
                    ' square 560 across, 280 either side of its point.
                    If CadData(os, 8) = MMkai And CadData(os, 0) = 9 Then

                        If Checkカラー印刷.Checked Then
                            pen_byou = New Pen(Brushes.Blue)
                        Else
                            pen_byou = New Pen(Brushes.Black)
                        End If

                        For k = 1 To 2 '数値
                            num(k) = Val(CadData(os, k))
                        Next k

                        pen_byou.Width = 20
                        g.DrawRectangle(pen_byou, num(1) - 280, num(2) - 280, 560, 560)

                    End If

                Next os

            End If

            '筋交い作図
            '----------------------
            For os = 1 To LineCount

                ' Brace marks are drawn for kind-4 rows on the floor with column 20 of zero; all
                ' three tests go through Val.
                If Val(CadData(os, 8)) = MMkai And Val(CadData(os, 0)) = 4 And Val(CadData(os, 20)) = 0 Then

                    ' zx and zy are Integer, so each computed point is rounded when it is
                    ' assigned; ptx and pty then hold the same whole values as Single for
                    ' DrawLine.
                    Dim zx(4) As Integer
                    Dim zy(4) As Integer
                    Dim ptx(4) As Single
                    Dim pty(4) As Single

                    If Checkカラー印刷.Checked Then
                        pen_byou = New Pen(Brushes.Red)
                    Else
                        pen_byou = New Pen(Brushes.Black)
                    End If

                    ' Without KanaKeisanCHK, each row's mark is chosen by column 14 of its
                    ' KabeYoso entry, looked up at the column 9 code minus 1: 1 draws a 150 circle
                    ' at the midpoint, 2 draws an X, and other values draw nothing.
                    If KanaKeisanCHK = False Then

                        pen_byou.Width = 40

                        SujikaiZusi(1) = Val(CadData(os, 1))
                        SujikaiZusi(2) = Val(CadData(os, 2))
                        SujikaiZusi(3) = Val(CadData(os, 3))
                        SujikaiZusi(4) = Val(CadData(os, 4))
                        ' SujikaiZusi is shared outside this method. Slots 1 to 4 hold the end
                        ' points, and slot 6 holds the column 12 orientation code that picks the X
                        ' layout.
                        SujikaiZusi(6) = CadData(os, 12)

                        If KabeYoso(CadData(os, 9) - 1, 14) = 1 Then

                            zx(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                            zy(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                            g.DrawEllipse(pen_byou, zx(0) - 75, zy(0) - 75, 150, 150)

                        ElseIf KabeYoso(CadData(os, 9) - 1, 14) = 2 Then

                            ' Orientation 2 centres the X at the first end's x and the midpoint y,
                            ' orientation 1 at the midpoint x and the first end's y; each arm
                            ' reaches 80 in both x and y.
                            If SujikaiZusi(6) = 2 Then
                                chuten = Int((SujikaiZusi(2) + SujikaiZusi(4)) / 2)
                                num(1) = Int(SujikaiZusi(1))
                                g.DrawLine(pen_byou, num(1), chuten, num(1) - 80, chuten - 80)
                                g.DrawLine(pen_byou, num(1), chuten, num(1) + 80, chuten - 80)
                                g.DrawLine(pen_byou, num(1), chuten, num(1) - 80, chuten + 80)
                                g.DrawLine(pen_byou, num(1), chuten, num(1) + 80, chuten + 80)

                            ElseIf SujikaiZusi(6) = 1 Then
                                chuten = Int((SujikaiZusi(1) + SujikaiZusi(3)) / 2)
                                num(2) = Int(SujikaiZusi(2))
                                g.DrawLine(pen_byou, chuten, num(2), chuten - 80, num(2) + 80)
                                g.DrawLine(pen_byou, chuten, num(2), chuten - 80, num(2) - 80)
                                g.DrawLine(pen_byou, chuten, num(2), chuten + 80, num(2) + 80)
                                g.DrawLine(pen_byou, chuten, num(2), chuten + 80, num(2) - 80)

                            ElseIf SujikaiZusi(6) = 4 Then
                                zx(0) = (SujikaiZusi(1) + SujikaiZusi(3)) / 2
                                zy(0) = (SujikaiZusi(2) + SujikaiZusi(4)) / 2
                                katamuki = (SujikaiZusi(3) - SujikaiZusi(1)) / (SujikaiZusi(4) - SujikaiZusi(2))
                                cosA = Math.Cos(Math.Atan(katamuki))
                                sinA = Math.Sin(Math.Atan(katamuki))
                                zx(1) = 80 * cosA - 80 * sinA + zx(0)
                                zy(1) = -80 * sinA - 80 * cosA + zy(0)
                                zx(2) = -80 * cosA - 80 * sinA + zx(0)
                                zy(2) = 80 * sinA - 80 * cosA + zy(0)
                                zx(3) = 80 * cosA + 80 * sinA + zx(0)
                                zy(3) = -80 * sinA + 80 * cosA + zy(0)
                                zx(4) = -80 * cosA + 80 * sinA + zx(0)
                                zy(4) = 80 * sinA + 80 * cosA + zy(0)
                                ptx(0) = Int(zx(0))
                                pty(0) = Int(zy(0))
                                ptx(1) = Int(zx(1))
                                pty(1) = Int(zy(1))
                                ptx(2) = Int(zx(2))
                                pty(2) = Int(zy(2))
                                ptx(3) = Int(zx(3))
                                pty(3) = Int(zy(3))
                                ptx(4) = Int(zx(4))
                                pty(4) = Int(zy(4))
                                g.DrawLine(pen_byou, ptx(2), pty(2), ptx(3), pty(3))
                                g.DrawLine(pen_byou, ptx(1), pty(1), ptx(4), pty(4))

                            ElseIf SujikaiZusi(6) = 3 Then
                                zx(0) = (SujikaiZusi(1) + SujikaiZusi(3)) / 2
                                zy(0) = (SujikaiZusi(2) + SujikaiZusi(4)) / 2
                                ' Orientation 3 takes the angle from the y difference over the x
                                ' difference. For a horizontal row, points 1 to 4 are (-80,80),
                                ' (-80,-80), (80,80) and (80,-80); a sloped row gets the same X
                                ' turned by its angle.
                                katamuki = (SujikaiZusi(4) - SujikaiZusi(2)) / (SujikaiZusi(3) - SujikaiZusi(1))
                                cosA = Math.Cos(Math.Atan(katamuki))
                                sinA = Math.Sin(Math.Atan(katamuki))
                                zx(1) = -80 * cosA - 80 * sinA + zx(0)
                                zy(1) = -80 * sinA + 80 * cosA + zy(0)
                                zx(2) = -80 * cosA + 80 * sinA + zx(0)
                                zy(2) = -80 * sinA - 80 * cosA + zy(0)
                                zx(3) = 80 * cosA - 80 * sinA + zx(0)
                                zy(3) = 80 * sinA + 80 * cosA + zy(0)
                                zx(4) = 80 * cosA + 80 * sinA + zx(0)
                                zy(4) = 80 * sinA - 80 * cosA + zy(0)
                                ptx(0) = Int(zx(0))
                                pty(0) = Int(zy(0))
                                ptx(1) = Int(zx(1))
                                pty(1) = Int(zy(1))
                                ptx(2) = Int(zx(2))
                                pty(2) = Int(zy(2))
                                ptx(3) = Int(zx(3))
                                pty(3) = Int(zy(3))
                                ptx(4) = Int(zx(4))
                                pty(4) = Int(zy(4))
                                g.DrawLine(pen_byou, ptx(2), pty(2), ptx(3), pty(3))
                                g.DrawLine(pen_byou, ptx(1), pty(1), ptx(4), pty(4))

                            End If

                        End If

                    Else

                        ' With KanaKeisanCHK set, the X or circle is drawn only when column 1 of
                        ' the KabeYoso entry contains "鉄筋9φ" or "15*90"; any other entry gets
                        ' triangle marks instead.
                        If InStr(KabeYoso(Val(CadData(os, 9)) - 1, 1), "鉄筋9φ") <> 0 OrElse InStr(KabeYoso(Val(CadData(os, 9)) - 1, 1), "15*90") <> 0 Then

                            pen_byou.Width = 40

                            SujikaiZusi(1) = Val(CadData(os, 1))
                            SujikaiZusi(2) = Val(CadData(os, 2))
                            SujikaiZusi(3) = Val(CadData(os, 3))
                            SujikaiZusi(4) = Val(CadData(os, 4))
                            SujikaiZusi(6) = CadData(os, 12)

                            If KabeYoso(CadData(os, 9) - 1, 14) = 1 Then

                                zx(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                                zy(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                                g.DrawEllipse(pen_byou, zx(0) - 75, zy(0) - 75, 150, 150)

                            ElseIf KabeYoso(CadData(os, 9) - 1, 14) = 2 Then

                                If SujikaiZusi(6) = 2 Then
                                    chuten = Int((SujikaiZusi(2) + SujikaiZusi(4)) / 2)
                                    num(1) = Int(SujikaiZusi(1))
                                    g.DrawLine(pen_byou, num(1), chuten, num(1) - 80, chuten - 80)
                                    g.DrawLine(pen_byou, num(1), chuten, num(1) + 80, chuten - 80)
                                    g.DrawLine(pen_byou, num(1), chuten, num(1) - 80, chuten + 80)
                                    g.DrawLine(pen_byou, num(1), chuten, num(1) + 80, chuten + 80)

                                ElseIf SujikaiZusi(6) = 1 Then
                                    chuten = Int((SujikaiZusi(1) + SujikaiZusi(3)) / 2)
                                    num(2) = Int(SujikaiZusi(2))
                                    g.DrawLine(pen_byou, chuten, num(2), chuten - 80, num(2) + 80)
                                    g.DrawLine(pen_byou, chuten, num(2), chuten - 80, num(2) - 80)
                                    g.DrawLine(pen_byou, chuten, num(2), chuten + 80, num(2) + 80)
                                    g.DrawLine(pen_byou, chuten, num(2), chuten + 80, num(2) - 80)

                                ElseIf SujikaiZusi(6) = 4 Then
                                    zx(0) = (SujikaiZusi(1) + SujikaiZusi(3)) / 2
                                    zy(0) = (SujikaiZusi(2) + SujikaiZusi(4)) / 2
                                    katamuki = (SujikaiZusi(3) - SujikaiZusi(1)) / (SujikaiZusi(4) - SujikaiZusi(2))
                                    cosA = Math.Cos(Math.Atan(katamuki))
                                    sinA = Math.Sin(Math.Atan(katamuki))
                                    zx(1) = 80 * cosA - 80 * sinA + zx(0)
                                    zy(1) = -80 * sinA - 80 * cosA + zy(0)
                                    zx(2) = -80 * cosA - 80 * sinA + zx(0)
                                    zy(2) = 80 * sinA - 80 * cosA + zy(0)
                                    zx(3) = 80 * cosA + 80 * sinA + zx(0)
                                    zy(3) = -80 * sinA + 80 * cosA + zy(0)
                                    zx(4) = -80 * cosA + 80 * sinA + zx(0)
                                    zy(4) = 80 * sinA + 80 * cosA + zy(0)
                                    ptx(0) = Int(zx(0))
                                    pty(0) = Int(zy(0))
                                    ptx(1) = Int(zx(1))
                                    pty(1) = Int(zy(1))
                                    ptx(2) = Int(zx(2))
                                    pty(2) = Int(zy(2))
                                    ptx(3) = Int(zx(3))
                                    pty(3) = Int(zy(3))
                                    ptx(4) = Int(zx(4))
                                    pty(4) = Int(zy(4))
                                    g.DrawLine(pen_byou, ptx(2), pty(2), ptx(3), pty(3))
                                    g.DrawLine(pen_byou, ptx(1), pty(1), ptx(4), pty(4))

                                ElseIf SujikaiZusi(6) = 3 Then
                                    zx(0) = (SujikaiZusi(1) + SujikaiZusi(3)) / 2
                                    zy(0) = (SujikaiZusi(2) + SujikaiZusi(4)) / 2
                                    katamuki = (SujikaiZusi(4) - SujikaiZusi(2)) / (SujikaiZusi(3) - SujikaiZusi(1))
                                    cosA = Math.Cos(Math.Atan(katamuki))
                                    sinA = Math.Sin(Math.Atan(katamuki))
                                    zx(1) = -80 * cosA - 80 * sinA + zx(0)
                                    zy(1) = -80 * sinA + 80 * cosA + zy(0)
                                    zx(2) = -80 * cosA + 80 * sinA + zx(0)
                                    zy(2) = -80 * sinA - 80 * cosA + zy(0)
                                    zx(3) = 80 * cosA - 80 * sinA + zx(0)
                                    zy(3) = 80 * sinA + 80 * cosA + zy(0)
                                    zx(4) = 80 * cosA + 80 * sinA + zx(0)
                                    zy(4) = 80 * sinA - 80 * cosA + zy(0)
                                    ptx(0) = Int(zx(0))
                                    pty(0) = Int(zy(0))
                                    ptx(1) = Int(zx(1))
                                    pty(1) = Int(zy(1))
                                    ptx(2) = Int(zx(2))
                                    pty(2) = Int(zy(2))
                                    ptx(3) = Int(zx(3))
                                    pty(3) = Int(zy(3))
                                    ptx(4) = Int(zx(4))
                                    pty(4) = Int(zy(4))
                                    g.DrawLine(pen_byou, ptx(2), pty(2), ptx(3), pty(3))
                                    g.DrawLine(pen_byou, ptx(1), pty(1), ptx(4), pty(4))

                                End If

                            End If

                        Else

                            '筋交い（三角）
                            pen_byou.Width = 40

                            SujikaiZusi(0) = 30
                            SujikaiZusi(1) = Val(CadData(os, 1))
                            SujikaiZusi(2) = Val(CadData(os, 2))
                            SujikaiZusi(3) = Val(CadData(os, 3))
                            SujikaiZusi(4) = Val(CadData(os, 4))
                            ' Triangle marks read column 13 into slot 5: codes 1, 4 and 7 draw one
                            ' triangle, 2, 5 and 8 the opposite one, and 3, 6 and 9 both; other
                            ' codes draw nothing.
                            SujikaiZusi(5) = CadData(os, 13)
                            SujikaiZusi(6) = CadData(os, 12)

                            If SujikaiZusi(5) = 1 Or SujikaiZusi(5) = 4 Or SujikaiZusi(5) = 7 Then

                                If SujikaiZusi(6) = 2 Then
                                    ' Each triangle has its apex at the mark centre and a base 200
                                    ' wide, 200 away from it; for orientation 2, the first group's
                                    ' base lies at y - 200.
                                    chuten = Int((SujikaiZusi(2) + SujikaiZusi(4)) / 2)
                                    num(1) = Int(SujikaiZusi(1))
                                    g.DrawLine(pen_byou, num(1), chuten, num(1) - 100, chuten - 200)
                                    g.DrawLine(pen_byou, num(1), chuten, num(1) + 100, chuten - 200)
                                    g.DrawLine(pen_byou, num(1) - 100, chuten - 200, num(1) + 100, chuten - 200)

                                ElseIf SujikaiZusi(6) = 1 Then
                                    ' For orientation 1, the first group's base lies at x - 200,
                                    ' spanning y ± 100.
                                    chuten = Int((SujikaiZusi(1) + SujikaiZusi(3)) / 2)
                                    num(2) = Int(SujikaiZusi(2))
                                    g.DrawLine(pen_byou, chuten, num(2), chuten - 200, num(2) + 100)
                                    g.DrawLine(pen_byou, chuten, num(2), chuten - 200, num(2) - 100)
                                    g.DrawLine(pen_byou, chuten - 200, num(2) - 100, chuten - 200, num(2) + 100)

                                ElseIf SujikaiZusi(6) = 4 Then
                                    zx(0) = (SujikaiZusi(1) + SujikaiZusi(3)) / 2
                                    zy(0) = (SujikaiZusi(2) + SujikaiZusi(4)) / 2
                                    katamuki = (SujikaiZusi(3) - SujikaiZusi(1)) / (SujikaiZusi(4) - SujikaiZusi(2))
                                    cosA = Math.Cos(Math.Atan(katamuki))
                                    sinA = Math.Sin(Math.Atan(katamuki))
                                    ' For orientation 4 with a vertical row, the base points are
                                    ' (100, -200) and (-100, -200) about the midpoint, the same
                                    ' triangle as orientation 2.
                                    zx(1) = 100 * cosA - 200 * sinA + zx(0)
                                    zy(1) = -100 * sinA - 200 * cosA + zy(0)
                                    zx(2) = -100 * cosA - 200 * sinA + zx(0)
                                    zy(2) = 100 * sinA - 200 * cosA + zy(0)
                                    ptx(0) = Int(zx(0))
                                    pty(0) = Int(zy(0))
                                    ptx(1) = Int(zx(1))
                                    pty(1) = Int(zy(1))
                                    ptx(2) = Int(zx(2))
                                    pty(2) = Int(zy(2))
                                    g.DrawLine(pen_byou, ptx(0), pty(0), ptx(1), pty(1))
                                    g.DrawLine(pen_byou, ptx(0), pty(0), ptx(2), pty(2))
                                    g.DrawLine(pen_byou, ptx(1), pty(1), ptx(2), pty(2))

                                ElseIf SujikaiZusi(6) = 3 Then
                                    zx(0) = (SujikaiZusi(1) + SujikaiZusi(3)) / 2
                                    zy(0) = (SujikaiZusi(2) + SujikaiZusi(4)) / 2
                                    katamuki = (SujikaiZusi(4) - SujikaiZusi(2)) / (SujikaiZusi(3) - SujikaiZusi(1))
                                    cosA = Math.Cos(Math.Atan(katamuki))
                                    sinA = Math.Sin(Math.Atan(katamuki))
                                    ' For orientation 3 with a horizontal row, the base points are
                                    ' (-200, 100) and (-200, -100), the same triangle as
                                    ' orientation 1.
                                    zx(1) = -200 * cosA - 100 * sinA + zx(0)
                                    zy(1) = -200 * sinA + 100 * cosA + zy(0)
                                    zx(2) = -200 * cosA + 100 * sinA + zx(0)
                                    zy(2) = -200 * sinA - 100 * cosA + zy(0)
                                    ptx(0) = Int(zx(0))
                                    pty(0) = Int(zy(0))
                                    ptx(1) = Int(zx(1))
                                    pty(1) = Int(zy(1))
                                    ptx(2) = Int(zx(2))
                                    pty(2) = Int(zy(2))
                                    g.DrawLine(pen_byou, ptx(0), pty(0), ptx(1), pty(1))
                                    g.DrawLine(pen_byou, ptx(0), pty(0), ptx(2), pty(2))
                                    g.DrawLine(pen_byou, ptx(1), pty(1), ptx(2), pty(2))

                                End If

                            ElseIf SujikaiZusi(5) = 2 Or SujikaiZusi(5) = 5 Or SujikaiZusi(5) = 8 Then

                                If SujikaiZusi(6) = 2 Then
                                    chuten = Int((SujikaiZusi(2) + SujikaiZusi(4)) / 2)
                                    num(1) = Int(SujikaiZusi(1))
                                    ' The second group mirrors the first, with its base at y + 200
                                    ' or x + 200.
                                    g.DrawLine(pen_byou, num(1), chuten, num(1) - 100, chuten + 200)
                                    g.DrawLine(pen_byou, num(1), chuten, num(1) + 100, chuten + 200)
                                    g.DrawLine(pen_byou, num(1) - 100, chuten + 200, num(1) + 100, chuten + 200)

                                ElseIf SujikaiZusi(6) = 1 Then
                                    chuten = Int((SujikaiZusi(1) + SujikaiZusi(3)) / 2)
                                    num(2) = Int(SujikaiZusi(2))
                                    g.DrawLine(pen_byou, chuten, num(2), chuten + 200, num(2) + 100)
                                    g.DrawLine(pen_byou, chuten, num(2), chuten + 200, num(2) - 100)
                                    g.DrawLine(pen_byou, chuten + 200, num(2) - 100, chuten + 200, num(2) + 100)

                                ElseIf SujikaiZusi(6) = 4 Then
                                    zx(0) = (SujikaiZusi(1) + SujikaiZusi(3)) / 2
                                    zy(0) = (SujikaiZusi(2) + SujikaiZusi(4)) / 2
                                    katamuki = (SujikaiZusi(3) - SujikaiZusi(1)) / (SujikaiZusi(4) - SujikaiZusi(2))
                                    cosA = Math.Cos(Math.Atan(katamuki))
                                    sinA = Math.Sin(Math.Atan(katamuki))
                                    ' Points 3 and 4 mirror points 1 and 2 through the centre; for
                                    ' a vertical row they are (100, 200) and (-100, 200).
                                    zx(3) = 100 * cosA + 200 * sinA + zx(0)
                                    zy(3) = -100 * sinA + 200 * cosA + zy(0)
                                    zx(4) = -100 * cosA + 200 * sinA + zx(0)
                                    zy(4) = 100 * sinA + 200 * cosA + zy(0)
                                    ptx(0) = Int(zx(0))
                                    pty(0) = Int(zy(0))
                                    ptx(3) = Int(zx(3))
                                    pty(3) = Int(zy(3))
                                    ptx(4) = Int(zx(4))
                                    pty(4) = Int(zy(4))
                                    g.DrawLine(pen_byou, ptx(0), pty(0), ptx(3), pty(3))
                                    g.DrawLine(pen_byou, ptx(0), pty(0), ptx(4), pty(4))
                                    g.DrawLine(pen_byou, ptx(3), pty(3), ptx(4), pty(4))

                                ElseIf SujikaiZusi(6) = 3 Then
                                    zx(0) = (SujikaiZusi(1) + SujikaiZusi(3)) / 2
                                    zy(0) = (SujikaiZusi(2) + SujikaiZusi(4)) / 2
                                    katamuki = (SujikaiZusi(4) - SujikaiZusi(2)) / (SujikaiZusi(3) - SujikaiZusi(1))
                                    cosA = Math.Cos(Math.Atan(katamuki))
                                    sinA = Math.Sin(Math.Atan(katamuki))
                                    ' For a horizontal row these are (200, 100) and (200, -100),
                                    ' the base on the far side of the midpoint.
                                    zx(3) = 200 * cosA - 100 * sinA + zx(0)
                                    zy(3) = 200 * sinA + 100 * cosA + zy(0)
                                    zx(4) = 200 * cosA + 100 * sinA + zx(0)
                                    zy(4) = 200 * sinA - 100 * cosA + zy(0)
                                    ptx(0) = Int(zx(0))
                                    pty(0) = Int(zy(0))
                                    ptx(3) = Int(zx(3))
                                    pty(3) = Int(zy(3))
                                    ptx(4) = Int(zx(4))
                                    pty(4) = Int(zy(4))
                                    g.DrawLine(pen_byou, ptx(0), pty(0), ptx(3), pty(3))
                                    g.DrawLine(pen_byou, ptx(0), pty(0), ptx(4), pty(4))
                                    g.DrawLine(pen_byou, ptx(3), pty(3), ptx(4), pty(4))

                                End If

                            ElseIf SujikaiZusi(5) = 3 Or SujikaiZusi(5) = 6 Or SujikaiZusi(5) = 9 Then

                                If SujikaiZusi(6) = 2 Then
                                    chuten = Int((SujikaiZusi(2) + SujikaiZusi(4)) / 2)
                                    num(1) = Int(SujikaiZusi(1))
                                    g.DrawLine(pen_byou, num(1), chuten, num(1) - 100, chuten - 200)
                                    g.DrawLine(pen_byou, num(1), chuten, num(1) + 100, chuten - 200)
                                    g.DrawLine(pen_byou, num(1) - 100, chuten - 200, num(1) + 100, chuten - 200)
                                    ' The third group draws both triangles, apex to apex at the
                                    ' centre, in the same 100 by 200 sizes.
                                    g.DrawLine(pen_byou, num(1), chuten, num(1) - 100, chuten + 200)
                                    g.DrawLine(pen_byou, num(1), chuten, num(1) + 100, chuten + 200)
                                    g.DrawLine(pen_byou, num(1) - 100, chuten + 200, num(1) + 100, chuten + 200)

                                ElseIf SujikaiZusi(6) = 1 Then
                                    chuten = Int((SujikaiZusi(1) + SujikaiZusi(3)) / 2)
                                    num(2) = Int(SujikaiZusi(2))
                                    g.DrawLine(pen_byou, chuten, num(2), chuten - 200, num(2) + 100)
                                    g.DrawLine(pen_byou, chuten, num(2), chuten - 200, num(2) - 100)
                                    g.DrawLine(pen_byou, chuten - 200, num(2) - 100, chuten - 200, num(2) + 100)
                                    g.DrawLine(pen_byou, chuten, num(2), chuten + 200, num(2) + 100)
                                    g.DrawLine(pen_byou, chuten, num(2), chuten + 200, num(2) - 100)
                                    g.DrawLine(pen_byou, chuten + 200, num(2) - 100, chuten + 200, num(2) + 100)

                                ElseIf SujikaiZusi(6) = 4 Then
                                    zx(0) = (SujikaiZusi(1) + SujikaiZusi(3)) / 2
                                    zy(0) = (SujikaiZusi(2) + SujikaiZusi(4)) / 2
                                    katamuki = (SujikaiZusi(3) - SujikaiZusi(1)) / (SujikaiZusi(4) - SujikaiZusi(2))
                                    cosA = Math.Cos(Math.Atan(katamuki))
                                    sinA = Math.Sin(Math.Atan(katamuki))
                                    zx(1) = 100 * cosA - 200 * sinA + zx(0)
                                    zy(1) = -100 * sinA - 200 * cosA + zy(0)
                                    zx(2) = -100 * cosA - 200 * sinA + zx(0)
                                    zy(2) = 100 * sinA - 200 * cosA + zy(0)
                                    zx(3) = 100 * cosA + 200 * sinA + zx(0)
                                    zy(3) = -100 * sinA + 200 * cosA + zy(0)
                                    zx(4) = -100 * cosA + 200 * sinA + zx(0)
                                    zy(4) = 100 * sinA + 200 * cosA + zy(0)
                                    ptx(0) = Int(zx(0))
                                    pty(0) = Int(zy(0))
                                    ptx(1) = Int(zx(1))
                                    pty(1) = Int(zy(1))
                                    ptx(2) = Int(zx(2))
                                    pty(2) = Int(zy(2))
                                    ptx(3) = Int(zx(3))
                                    pty(3) = Int(zy(3))
                                    ptx(4) = Int(zx(4))
                                    pty(4) = Int(zy(4))
                                    g.DrawLine(pen_byou, ptx(2), pty(2), ptx(3), pty(3))
                                    g.DrawLine(pen_byou, ptx(1), pty(1), ptx(4), pty(4))
                                    g.DrawLine(pen_byou, ptx(1), pty(1), ptx(2), pty(2))
                                    g.DrawLine(pen_byou, ptx(3), pty(3), ptx(4), pty(4))

                                ElseIf SujikaiZusi(6) = 3 Then
                                    zx(0) = (SujikaiZusi(1) + SujikaiZusi(3)) / 2
                                    zy(0) = (SujikaiZusi(2) + SujikaiZusi(4)) / 2
                                    katamuki = (SujikaiZusi(4) - SujikaiZusi(2)) / (SujikaiZusi(3) - SujikaiZusi(1))
                                    cosA = Math.Cos(Math.Atan(katamuki))
                                    sinA = Math.Sin(Math.Atan(katamuki))
                                    zx(1) = -200 * cosA - 100 * sinA + zx(0)
                                    zy(1) = -200 * sinA + 100 * cosA + zy(0)
                                    zx(2) = -200 * cosA + 100 * sinA + zx(0)
                                    zy(2) = -200 * sinA - 100 * cosA + zy(0)
                                    zx(3) = 200 * cosA - 100 * sinA + zx(0)
                                    zy(3) = 200 * sinA + 100 * cosA + zy(0)
                                    zx(4) = 200 * cosA + 100 * sinA + zx(0)
                                    zy(4) = 200 * sinA - 100 * cosA + zy(0)
                                    ptx(0) = Int(zx(0))
                                    pty(0) = Int(zy(0))
                                    ptx(1) = Int(zx(1))
                                    pty(1) = Int(zy(1))
                                    ptx(2) = Int(zx(2))
                                    pty(2) = Int(zy(2))
                                    ptx(3) = Int(zx(3))
                                    pty(3) = Int(zy(3))
                                    ptx(4) = Int(zx(4))
                                    pty(4) = Int(zy(4))
                                    g.DrawLine(pen_byou, ptx(2), pty(2), ptx(3), pty(3))
                                    g.DrawLine(pen_byou, ptx(1), pty(1), ptx(4), pty(4))
                                    g.DrawLine(pen_byou, ptx(1), pty(1), ptx(2), pty(2))
                                    g.DrawLine(pen_byou, ptx(3), pty(3), ptx(4), pty(4))

                                End If

                            End If

                        End If

                    End If

                End If

            Next os

            '文字サイズ
            '------------------
            N_Large = 900 / (1 + GridBairitu)
            ' Legend text is larger than the labels: 900 / (1 + GridBairitu), so 600 when
            ' GridBairitu is 0.5, then divided by 1.4 and truncated when HeimenBairitu is 1.4.
            If HeimenBairitu = 1.4 Then
                N_Large = Fix(N_Large / 1.4)
            End If
            If InsatuFont = "ＭＳ ゴシック" Then
                InsatuFontJisin = New Font("ＭＳ Ｐゴシック", N_Large, FontStyle.Regular)
            Else
                InsatuFontJisin = New Font("ＭＳ Ｐ明朝", N_Large, FontStyle.Regular)
            End If


            '出隅柱判定
            '----------------------
            If Kaidate = 0 Then
                ' With Kaidate 0 and maincad's Radio枠組工法 checked, the corner-column legend is
                ' skipped and only the loft legend below can appear.
                If My.Forms.maincad.Radio枠組工法.Checked Then

                Else

                    ' Every row, on any floor, is searched for kind 9; one is enough to show the
                    ' corner legend, which is drawn only when KanamonoHeimenKara is set.
                    For os = 1 To LineCount
                        If CadData(os, 0) = 9 Then GoTo L2
                    Next
                    GoTo L3

L2:
                    If KanamonoHeimenKara Then
                        '赤枠で作図（記号で判別の為）

                        If Checkカラー印刷.Checked Then
                            pen_byou = New Pen(Brushes.Blue)

                        Else
                            pen_byou = New Pen(Brushes.Black)

                        End If

                        pen_byou.Width = 30

                        num(1) = CSng(ww_width)
                        num(2) = CSng(ww_height)

                        ' The legend square is 560 across, placed from -ww_width + 150 and
                        ' ww_height + 120, so it follows the extents held in ww_width and
                        ' ww_height; its text is placed at -ww_width + 900.
                        g.DrawRectangle(pen_byou, -num(1) + 150, num(2) + 120, 560, 560)

                        '文字
                        '--------------------

                        g.ScaleTransform(1.0F, -1.0F) '上下反転

                        brush1 = New SolidBrush(Color.Black)

                        W = "出隅柱"

                        my_sizef = g.MeasureString(W, InsatuFontJisin, 2000, txStr)

                        dx = -ww_width + 900
                        ' Each legend text is centred on flipped y -ww_height - 400, which is page
                        ' y ww_height + 400, the middle of the legend boxes that run from + 120 to
                        ' + 680.
                        dy = -ww_height - 400 - (my_sizef.Height / 2)
                        g.DrawString(W, InsatuFontJisin, brush1, dx, dy)
                        '-----
                        g.ScaleTransform(1.0F, -1.0F) '上下反転

                    End If

                End If

L3:

                ' The loft legend is a dashed square 560 across with both diagonals, in the second
                ' slot at -ww_width + 2500, with its text at + 3200.
                If KoyauraChk Then '小屋裏物置作図
                    '赤枠で作図（記号で判別の為）

                    If Checkカラー印刷.Checked Then
                        pen_byou = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 153, 0)))

                    Else
                        pen_byou = New Pen(Brushes.Black)

                    End If

                    Textrec.X = (-ww_width + 2500)
                    Textrec.Y = (ww_height + 120)
                    Textrec.Width = 560
                    Textrec.Height = 560

                    pen_byou.Width = 30
                    ' DashStyle is set on this pen only; later steps create new pens, so the
                    ' dashes do not carry over.
                    pen_byou.DashStyle = Drawing2D.DashStyle.Dash

                    g.DrawRectangle(pen_byou, Textrec)
                    '----------------

                    num(1) = CSng(ww_width)
                    ' The diagonals join opposite corners of the same box, from + 2500 to + 3060
                    ' in x and + 120 to + 680 in y.
                    num(2) = CSng(ww_height)
                    '右下がり
                    g.DrawLine(pen_byou, -num(1) + 2500, num(2) + 120, -num(1) + 3060, num(2) + 680)
                    '右上がり
                    g.DrawLine(pen_byou, -num(1) + 2500, num(2) + 680, -num(1) + 3060, num(2) + 120)

                    '文字
                    '--------------------

                    g.ScaleTransform(1.0F, -1.0F) '上下反転

                    brush1 = New SolidBrush(Color.Black)
                    W = "小屋裏物置"
                    my_sizef = g.MeasureString(W, InsatuFontJisin, 2000, txStr)

                    dx = -ww_width + 3200
                    dy = -ww_height - 400 - (my_sizef.Height / 2)
                    g.DrawString(W, InsatuFontJisin, brush1, dx, dy)
                    '-----
                    g.ScaleTransform(1.0F, -1.0F) '上下反転

                    ' KoyauraChk is cleared after drawing, so the loft legend is drawn once until
                    ' the flag is set again outside this method.
                    KoyauraChk = False

                End If

            Else
                ' When Kaidate is not 0, the through-column legend takes the first slot if any
                ' kind-8 row exists; the corner and loft legends move to the second and third
                ' slots, at + 2500 and + 4900.
                For os = 1 To LineCount
                    If CadData(os, 0) = 8 Then GoTo L4
                Next
                GoTo L5

L4:
                '通し柱

                If Checkカラー印刷.Checked Then
                    pen_byou = New Pen(Brushes.Red)

                Else
                    pen_byou = New Pen(Brushes.Black)

                End If

                num(1) = CSng(ww_width)
                num(2) = CSng(ww_height)
                pen_byou.Width = 30
                ' The legend circle is 500 across from -ww_width + 150 and ww_height + 150, so its
                ' centre sits at page y ww_height + 400, level with the boxes.
                g.DrawEllipse(pen_byou, -num(1) + 150, num(2) + 150, 500, 500)

                '文字
                '--------------------

                g.ScaleTransform(1.0F, -1.0F) '上下反転

                brush1 = New SolidBrush(Color.Black)
                ' With Radio枠組工法 checked, the text reads 上階位置 on floor 1 and is empty on other
                ' floors; otherwise it reads 通し柱.
                If My.Forms.maincad.Radio枠組工法.Checked Then

                    If MMkai = 1 Then
                        W = "上階位置"
                    Else
                        W = ""
                    End If


                Else
                    W = "通し柱"
                End If

                my_sizef = g.MeasureString(W, InsatuFontJisin, 2000, txStr)

                dx = -ww_width + 800
                dy = -ww_height - 400 - (my_sizef.Height / 2)
                g.DrawString(W, InsatuFontJisin, brush1, dx, dy)

                '-----
                g.ScaleTransform(1.0F, -1.0F) '上下反転

L5:

                If KanamonoHeimenKara Then
                    ' The corner legend is skipped with Radio枠組工法 checked, or when no kind-9 row
                    ' exists, going straight to the loft legend.
                    If My.Forms.maincad.Radio枠組工法.Checked Then GoTo L7

                    For os = 1 To LineCount
                        If CadData(os, 0) = 9 Then GoTo L6
                    Next
                    GoTo L7

L6:
                    '赤枠で作図（記号で判別の為）

                    If Checkカラー印刷.Checked Then
                        pen_byou = New Pen(Brushes.Blue)

                    Else
                        pen_byou = New Pen(Brushes.Black)

                    End If

                    pen_byou.Width = 30

                    num(1) = CSng(ww_width)
                    num(2) = CSng(ww_height)

                    ' Same 560 box as in the Kaidate 0 case, moved to the second slot because the
                    ' first belongs to the through-column legend.
                    g.DrawRectangle(pen_byou, -num(1) + 2500, num(2) + 120, 560, 560)

                    '文字
                    '--------------------

                    g.ScaleTransform(1.0F, -1.0F) '上下反転

                    brush1 = New SolidBrush(Color.Black)

                    W = "出隅柱"

                    my_sizef = g.MeasureString(W, InsatuFontJisin, 2000, txStr)

                    dx = -ww_width + 3200
                    dy = -ww_height - 400 - (my_sizef.Height / 2)
                    g.DrawString(W, InsatuFontJisin, brush1, dx, dy)
                    '-----
                    g.ScaleTransform(1.0F, -1.0F) '上下反転


                End If


L7:
                If KoyauraChk Then '小屋裏物置作図
                    '赤枠で作図（記号で判別の為）

                    If Checkカラー印刷.Checked Then
                        pen_byou = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 153, 0)))

                    Else
                        pen_byou = New Pen(Brushes.Black)

                    End If

                    ' The loft box moves to the third slot at -ww_width + 4900, with its text at +
                    ' 5600.
                    Textrec.X = (-ww_width + 4900)
                    Textrec.Y = (ww_height + 120)
                    Textrec.Width = 560
                    Textrec.Height = 560

                    pen_byou.Width = 30
                    pen_byou.DashStyle = Drawing2D.DashStyle.Dash

                    g.DrawRectangle(pen_byou, Textrec)
                    '----------------

                    num(1) = CSng(ww_width)
                    num(2) = CSng(ww_height)
                    '右下がり
                    g.DrawLine(pen_byou, -num(1) + 4900, num(2) + 120, -num(1) + 5460, num(2) + 680)
                    '右上がり
                    g.DrawLine(pen_byou, -num(1) + 4900, num(2) + 680, -num(1) + 5460, num(2) + 120)

                    '文字
                    '--------------------

                    g.ScaleTransform(1.0F, -1.0F) '上下反転

                    brush1 = New SolidBrush(Color.Black)
                    W = "小屋裏物置"
                    my_sizef = g.MeasureString(W, InsatuFontJisin, 2000, txStr)

                    dx = -ww_width + 5600
                    dy = -ww_height - 400 - (my_sizef.Height / 2)
                    g.DrawString(W, InsatuFontJisin, brush1, dx, dy)
                    '-----
                    g.ScaleTransform(1.0F, -1.0F) '上下反転

                    ' Cleared here as well, so the loft legend is drawn once in either layout.
                    KoyauraChk = False

                End If

            End If


            '出隅柱　小屋裏物置　金物表示用の記号を作図
            If KanamonoHeimenKara Then
                ' Under KanamonoHeimenKara, with Radio枠組工法 off and hold-down mode on, the
                ' hold-down legend is a gray circle 340 across, centred on x 0, with a black edge
                ' and the text ホールダウン金物.
                If Not My.Forms.maincad.Radio枠組工法.Checked And HoulDownChk Then
                    pen_byou = New Pen(Brushes.Black)
                    'ペン（白）
                    brush1 = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(208, 208, 208)))

                    'キレイに塗る為、金物線より大きく

                    num(1) = CSng(ww_width)
                    num(2) = CSng(ww_height)

                    ' With Check接合 set, the circle moves from ww_height + 230 to + 630 and its
                    ' text from page y + 400 to + 800, keeping it clear of the joint note drawn at
                    ' + 300.
                    If Check接合.Checked Then
                        g.FillEllipse(brush1, -170, num(2) + 630, 340, 340)
                        pen_byou.Width = 30
                        g.DrawEllipse(pen_byou, -170, num(2) + 630, 340, 340)
                    Else
                        g.FillEllipse(brush1, -170, num(2) + 230, 340, 340)
                        pen_byou.Width = 30
                        g.DrawEllipse(pen_byou, -170, num(2) + 230, 340, 340)
                    End If

                    '文字
                    '--------------------
                    g.ScaleTransform(1.0F, -1.0F) '上下反転

                    brush1 = New SolidBrush(Color.Black)

                    ' Only "*" is measured, so the vertical offset uses one character's height and
                    ' does not depend on the longer text that is drawn.
                    W = "*"
                    my_sizef = g.MeasureString(W, InsatuFontJisin, 2000, txStr)
                    W = "ホールダウン金物"
                    dx = 300
                    If Check接合.Checked Then
                        dy = -ww_height - 800 - (my_sizef.Height / 2)
                    Else
                        dy = -ww_height - 400 - (my_sizef.Height / 2)
                    End If
                    g.DrawString(W, InsatuFontJisin, brush1, dx, dy)
                    '-----
                    g.ScaleTransform(1.0F, -1.0F) '上下反転

                End If

                ' With Check接合 set, an extra note about the joint markers is printed at x -100,
                ' centred on page y ww_height + 300.
                If Check接合.Checked Then
                    '倍率表示が多数接合条件あった場合接合不明と、わからない場合があるので
                    '追加
                    '--------------------
                    g.ScaleTransform(1.0F, -1.0F) '上下反転

                    brush1 = New SolidBrush(Color.Black)

                    W = "*"
                    my_sizef = g.MeasureString(W, InsatuFontJisin, 2000, txStr)
                    W = "Ⅱ・Ⅲ・Ⅳ：接合部仕様　　　●：接合部仕様不明"
                    dx = -100
                    ' The note's offset uses the measured height of "*", as for the hold-down
                    ' text, so both lines are centred the same way on their y.
                    dy = -ww_height - 300 - (my_sizef.Height / 2)
                    g.DrawString(W, InsatuFontJisin, brush1, dx, dy)
                    '-----
                    g.ScaleTransform(1.0F, -1.0F) '上下反転
                End If

            End If

        End If

    End Sub

End Class
