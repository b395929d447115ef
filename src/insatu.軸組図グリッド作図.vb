' Prints the title band and reference grid of a framing elevation sheet onto the supplied
' Graphics. It first draws the title in page coordinates. HokokusyoBango and SmollPrint choose its
' rules, font size and width, and the selected X or Y line supplies its text. It then scales the
' drawing so the model extent fits and flips Y so that model heights grow upward. On that scaled
' drawing it draws the frame, the centre lines, the floor-level lines with labels, and symmetric
' grid labels with optional grid lines. It reads and writes shared form state (PLeft, PTop,
' InjiTop, InjiWW1, GridBairitu, ww_width, ww_height, W) and leaves its transforms on g.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub 軸組図グリッド作図(ByVal g As Graphics)
        Dim ss(), sx, sx2 As Single
        Dim ff As Font
        Dim i1, i2, i As Integer
        Dim sy As Single
        Dim pen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim fonti As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FF_height As Single
        '図面全体の矩形を求める
        FF_height = 9
        ' ff is recreated every time the size changes, disposing the previous font first; the
        ' Dispose at the end releases whichever instance is current.
        ff = New Font(InsatuFont, FF_height, FontStyle.Regular)

        Dim arrowPoints() As Point
        Dim point1, point2, point3 As Point

        point1 = New Point(-3000, -3000)
        point2 = New Point(-1000, -3000)
        point3 = New Point(-2500, -500)
        arrowPoints = New Point() {point1, point2, point3}

        '用紙描画
        ReDim ss(4)
        '矩形の描写
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15 '20に変更して逆Zが見切れないように 2013.10.22
        End If
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10 '20に変更して逆Zが見切れないように 2013.10.22
        End If

        '軸組図タイトルの描写
        If HokokusyoBango = 2 Then
            pen.Width = 0.3
            '半面で左上に印刷の場合　サイズの大きい文字はこの印刷方向に作ることができない
            If (SmollPrint = 1) And (SyuturyokuHoko = 2) Then
                InjiTop = PTop + 135 'A4なら平面図の上に作図できる
            Else
                InjiTop = PTop
            End If
            ' InjiWW1 keeps the band's top edge so the side rules of the large-drawing frame can
            ' still be drawn after InjiTop has moved down.
            InjiWW1 = InjiTop
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 160, InjiTop)
            '図面名称描写
            FF_height = 12
            ff.Dispose()
            ff = New Font(InsatuFont, FF_height, FontStyle.Regular)
            ' JikuHyoji 1 titles the sheet by the selected Y line (YTori), 2 by the X line
            ' (XTori); the resulting text is left in the shared W.
            If JikuHyoji = 1 Then
                If maincad.任意軸名ToolStripMenuItem.Checked Then '軸名変更チェック
                    If Val(YTori) > 0 Then 'チェックが入っているとき
                        ' Rows with column 0 equal to 2 are matched on column 9 against the line
                        ' number; if several rows match, the name in column 18 of the last one
                        ' wins.
                        For i = 1 To SinCount
                            If (SinData(i, 0) = 2) And (SinData(i, 9) = Val(YTori)) Then
                                W = "□　" & SinData(i, 18) & " 通 軸 組 図　□"
                            End If
                        Next i
                    Else
                        W = "□　 通 軸 組 図　□"
                    End If
                ElseIf maincad.デフォルトToolStripMenuItem.Checked Then
                    W = "□　Y " & YTori & " 通 軸 組 図　□"
                Else
                    If YJikumei = 0 Then
                        W = "□　Y " & YTori & " 通 軸 組 図　□"
                    ElseIf YJikumei = 3 Then
                        W = "□　" & YTori & " 通 軸 組 図　□"
                    Else
                        ' JikumeiHenko works from JikumeiHoko and JikumeiSuji and returns its name
                        ' in JikuNameHen, so both must be set before the call (2 for Y lines, 1
                        ' for X lines).
                        JikumeiHoko = 2
                        JikumeiSuji = YTori
                        Call JikumeiHenko()
                        W = JikuNameHen
                        W = "□　" & W & " 通 軸 組 図　□"
                    End If
                End If

            ElseIf JikuHyoji = 2 Then
                If maincad.任意軸名ToolStripMenuItem.Checked Then '軸名変更チェック
                    If Val(XTori) > 0 Then 'チェックが入っているとき
                        ' Same lookup as the Y branch, but column 0 equal to 1 selects the rows
                        ' for X lines.
                        For i = 1 To SinCount
                            If (SinData(i, 0) = 1) And (SinData(i, 9) = Val(XTori)) Then
                                W = "□　" & SinData(i, 18) & " 通 軸 組 図　□"
                            End If
                        Next i
                    Else
                        W = "□　 通 軸 組 図　□"
                    End If
                ElseIf maincad.デフォルトToolStripMenuItem.Checked Then
                    W = "□　X " & XTori & " 通 軸 組 図　□"
                Else
                    If XJikumei = 0 Then
                        W = "□　X " & XTori & " 通 軸 組 図　□"
                    ElseIf XJikumei = 3 Then
                        W = "□　" & XTori & " 通 軸 組 図　" & "□"
                    Else
                        JikumeiHoko = 1
                        JikumeiSuji = XTori
                        Call JikumeiHenko()
                        W = JikuNameHen
                        W = "□　" & W & " 通 軸 組 図　□"
                    End If
                End If
            End If

            Dim sfS As SizeF
            ' The string is measured so it can be centred vertically in the 10-high band: sy =
            ' InjiTop + 5 - height/2.
            sfS = g.MeasureString(W, ff, 5000, New StringFormat)
            sx = PLeft + 5
            sy = InjiTop + 5 - sfS.Height / 2
            g.DrawString(W, ff, System.Drawing.Brushes.Black, sx, sy)
            InjiTop = InjiTop + 10
            g.DrawLine(pen, PLeft, InjiTop, PLeft + 160, InjiTop)

        Else '大判の場合
            pen.Width = 0.3
            If (SmollPrint = 1) And (SyuturyokuHoko = 2) Then
                InjiTop = PTop + 135 'A4なら平面図の上に作図できる
            Else
                InjiTop = PTop
            End If
            InjiWW1 = InjiTop
            ' Large drawings get a grey-filled 170 by 10 band and a 16-point title; half-size
            ' prints use 12 points with no fill or border.
            If SmollPrint = 0 Then '大図面
                fonti.Color = ColorTranslator.FromOle(RGB(208, 208, 208))  'グレーのブラシ
                ss(1) = PLeft
                ss(2) = InjiTop
                ss(3) = 170
                ss(4) = 10
                g.FillRectangle(fonti, ss(1), ss(2), ss(3), ss(4))
                g.DrawLine(pen, PLeft, InjiTop, PLeft + 170, InjiTop)
                FF_height = 16
                ff.Dispose()
                ff = New Font(InsatuFont, FF_height, FontStyle.Regular)
            Else
                FF_height = 12
                ff.Dispose()
                ff = New Font(InsatuFont, FF_height, FontStyle.Regular)
            End If

            If JikuHyoji = 1 Then
                If maincad.任意軸名ToolStripMenuItem.Checked Then '軸名変更チェック
                    If Val(YTori) > 0 Then 'チェックが入っているとき
                        For i = 1 To SinCount
                            If (SinData(i, 0) = 2) And (SinData(i, 9) = Val(YTori)) Then
                                W = SinData(i, 18) & " 通 軸 組 図"
                            End If
                        Next i
                    Else
                        W = " 通 軸 組 図"
                    End If
                ElseIf maincad.デフォルトToolStripMenuItem.Checked Then
                    W = "Y " & YTori & " 通 軸 組 図"
                Else
                    If YJikumei = 0 Then
                        W = "Y " & YTori & " 通 軸 組 図"
                    ElseIf YJikumei = 3 Then
                        W = YTori & " 通 軸 組 図"
                    Else
                        JikumeiHoko = 2
                        JikumeiSuji = YTori
                        Call JikumeiHenko()
                        W = JikuNameHen
                        W = W & " 通 軸 組 図"
                    End If
                End If
            ElseIf JikuHyoji = 2 Then
                If maincad.任意軸名ToolStripMenuItem.Checked Then '軸名変更チェック
                    If Val(XTori) > 0 Then 'チェックが入っているとき
                        For i = 1 To SinCount
                            If (SinData(i, 0) = 1) And (SinData(i, 9) = Val(XTori)) Then
                                W = SinData(i, 18) & " 通 軸 組 図"
                            End If
                        Next i
                    Else
                        W = " 通 軸 組 図"
                    End If
                ElseIf maincad.デフォルトToolStripMenuItem.Checked Then
                    W = "X " & XTori & " 通 軸 組 図"
                Else
                    If XJikumei = 0 Then
                        W = "X " & XTori & " 通 軸 組 図"
                    ElseIf XJikumei = 3 Then
                        W = XTori & " 通 軸 組 図"
                    Else
                        JikumeiHoko = 1
                        JikumeiSuji = XTori
                        Call JikumeiHenko()
                        W = JikuNameHen
                        W = W & " 通 軸 組 図"
                    End If
                End If
            End If
            Dim sfS As SizeF
            sfS = g.MeasureString(W, ff, 5000, New StringFormat)
            ' Centres the title across the 170 width; a 70-wide string, for example, starts at
            ' PLeft + 50.
            sx = PLeft + (170 - sfS.Width) / 2
            sy = InjiTop + 5 - sfS.Height / 2
            g.DrawString(W, ff, System.Drawing.Brushes.Black, sx, sy)
            InjiTop = InjiTop + 10
            ' The bottom rule and the two side rules close the band from InjiWW1 down to the
            ' advanced InjiTop, only for large drawings.
            If SmollPrint = 0 Then '大図面
                g.DrawLine(pen, PLeft, InjiTop, PLeft + 170, InjiTop)
                g.DrawLine(pen, PLeft, InjiWW1, PLeft, InjiTop)
                g.DrawLine(pen, PLeft + 170, InjiWW1, PLeft + 170, InjiTop)
            End If
        End If

        'ここから矩形の線を描く
1005:
        '用紙の大きさに合わせて作図範囲を決める
        GridBairitu = 1
        ' Model extents within ±9000 keep the default 10000 half-width; otherwise the half-width
        ' grows in whole 1000 steps plus one spare 1000. A widest extent of 12500 gives MaxLengs
        ' 3500, ww_width 10000 + 3000 + 1000 = 14000 and a reduction of 10000/14000 ≈ 0.714.
        If MaxWidthX1(1) > -9000 And MaxWidthX2(1) < 9000 And MaxWidthY1(1) > -9000 And MaxWidthY2(1) < 9000 Then
            ww_width = 10000
            ww_height = 10000
        Else

            MaxLengs = Math.Abs(MaxWidthX1(1)) - 9000 '範囲を広げる
            If MaxLengs < Math.Abs(MaxWidthX2(1)) - 9000 Then MaxLengs = Math.Abs(MaxWidthX2(1)) - 9000
            If MaxLengs < Math.Abs(MaxWidthY1(1)) - 9000 Then MaxLengs = Math.Abs(MaxWidthY1(1)) - 9000
            If MaxLengs < Math.Abs(MaxWidthY2(1)) - 9000 Then MaxLengs = Math.Abs(MaxWidthY2(1)) - 9000

            ww_width = 10000 + Fix(MaxLengs / 1000) * 1000 + 1000
            ww_height = 10000 + Fix(MaxLengs / 1000) * 1000 + 1000
            GridBairitu = 10000 / ww_width '10m/ww_width　縮小係数
        End If

        ' Half-size output halves the scale, and the factor 0.0085 maps model units to page units:
        ' the default 10000 half-width becomes 85, or 42.5 on half-size.
        If SmollPrint = 1 Then GridBairitu = GridBairitu / 2
        GridBairitu = GridBairitu * 0.0085

        '用紙を印刷範囲の中央に移動させる
        If PrOffsetX <= 5 Then
            PLeft = 5 - PrOffsetX
        Else
            PLeft = 0
        End If
        If PrOffsetY <= 5 Then
            PTop = 5 - PrOffsetY
        Else
            PTop = 0
        End If
        ' The origin goes to mid-page horizontally and to a fixed depth that depends on the
        ' layout: 50 for the half-size plan, 185 for the half-size list, 90 for large drawings.
        If SmollPrint = 1 Then
            If SyuturyokuHoko = 1 Then
                g.TranslateTransform(PrWidth / 2, 50 + PTop) 'A4用平面図 
            Else
                g.TranslateTransform(PrWidth / 2, 185 + PTop) 'A4用リスト
            End If
        Else
            g.TranslateTransform(PrWidth / 2, 90 + PTop) '大判
        End If
        ' The negative Y scale makes model heights grow upward; from here coordinates are model
        ' units centred on the origin.
        g.ScaleTransform(GridBairitu, -GridBairitu)

        System.Threading.Thread.Sleep(100)
        Application.DoEvents()

        ' ss now holds the frame: half-width ww_width, reaching 2000 below ground level and 7500
        ' above.
        ss(1) = ww_width
        ss(2) = 2000
        ss(3) = 7500

        '用紙枠の描写
        pen.Dispose()
        If Checkカラー印刷.Checked Then
            pen = New Pen(Brushes.Orange)
        Else
            pen = New Pen(Brushes.Black)
        End If

        ' Pen widths are now in model units, so 40 prints at about 0.34 page units at the default
        ' scale.
        pen.Width = 40 '通芯線の太さ  

        pen.DashStyle = Drawing2D.DashStyle.Solid
        g.DrawLine(pen, -ss(1), -ss(2), -ss(1), ss(3))
        g.DrawLine(pen, ss(1), -ss(2), ss(1), ss(3))
        g.DrawLine(pen, -ss(1), -ss(2), ss(1), -ss(2))
        g.DrawLine(pen, -ss(1), ss(3), ss(1), ss(3))
        '通芯用紙中央に描写
        pen.Width = 20 '通芯線の太さ
        ' Dash-dot centre lines through the origin mark the vertical axis and ground level.
        pen.DashStyle = Drawing2D.DashStyle.DashDot
        g.DrawLine(pen, 0, -ss(2), 0, ss(3))
        g.DrawLine(pen, -ss(1), 0, ss(1), 0)
        'X通りライン描写
        pen.Dispose()
        pen = New Pen(Brushes.Black)
        pen.Width = 20 '通芯線の太さ
        pen.DashStyle = Drawing2D.DashStyle.Dash
        ' Dashed horizontals at heights 500 and 3300 mark the levels labelled below; a third at
        ' 6300 is added only when Kaidate is 1.
        g.DrawLine(pen, -ss(1), 500, ss(1), 500)
        g.DrawLine(pen, -ss(1), 3300, ss(1), 3300)
        '2階平面図
        If Kaidate = 1 Then
            g.DrawLine(pen, -ss(1), 6300, ss(1), 6300)
        End If
        '座標軸（赤色）
        g.ScaleTransform(1, -1)
        FF_height = 1000
        ff.Dispose()
        ' The label font is one of two proportional faces chosen by InsatuFont, sized in model
        ' units, so 1000 prints at about 8.5 page units at the default scale.
        If InsatuFont = "ＭＳ ゴシック" Then
            ff = New Font("ＭＳ Ｐゴシック", FF_height, FontStyle.Regular)
        Else
            ff = New Font("ＭＳ Ｐ明朝", FF_height, FontStyle.Regular)
        End If
        fonti.Dispose()
        If Checkカラー印刷.Checked Then
            fonti = New SolidBrush(Color.Red)
        Else
            fonti = New SolidBrush(Color.Black)
        End If
        ' A Y-line sheet (JikuHyoji 1) labels the origin X0, an X-line sheet Y0.
        If JikuHyoji = 1 Then
            W = "X0"
        ElseIf JikuHyoji = 2 Then
            W = "Y0"
        End If
        Dim sfS2 As SizeF
        sfS2 = g.MeasureString(W, ff, 2000, New StringFormat)
        sx = -sfS2.Width / 2
        ' Positive y in the flipped space lies below ground, so the label starts just under the
        ' frame's 2000-deep bottom edge.
        sy = 2000 + sfS2.Height / 2
        g.DrawString(W, ff, fonti, sx, sy)
        W = "Z0"
        sfS2 = g.MeasureString(W, ff, 2000, New StringFormat)
        sx = ww_width + 100
        sy = -sfS2.Height / 2
        g.DrawString(W, ff, fonti, sx, sy)
        fonti.Dispose()
        fonti = New SolidBrush(Color.Black)
        W = "1FL"
        sfS2 = g.MeasureString(W, ff, 2000, New StringFormat)
        sx = ww_width + 100
        sy = -500 - sfS2.Height / 2
        g.DrawString(W, ff, fonti, sx, sy)
        ' Kaidate 0 labels the 3300 line RFL; Kaidate 1 labels it 2FL and adds RFL at 6300.
        If Kaidate = 0 Then
            W = "RFL"
            sfS2 = g.MeasureString(W, ff, 2000, New StringFormat)
            sx = ww_width + 100
            sy = -3300 - sfS2.Height / 2
            g.DrawString(W, ff, fonti, sx, sy)
        ElseIf Kaidate = 1 Then
            W = "2FL"
            sfS2 = g.MeasureString(W, ff, 2000, New StringFormat)
            sx = ww_width + 100
            sy = -3300 - sfS2.Height / 2
            g.DrawString(W, ff, fonti, sx, sy)
            W = "RFL"
            sfS2 = g.MeasureString(W, ff, 2000, New StringFormat)
            sx = ww_width + 100
            sy = -6300 - sfS2.Height / 2
            g.DrawString(W, ff, fonti, sx, sy)
        End If
        ' Restores the upward Y axis for the grid pass.
        g.ScaleTransform(1, -1)

        '用紙枠にグリッドを描写（グリッドは上下、左右対象でもとめる）
9009:
        fonti.Dispose()
        fonti = New SolidBrush(Color.Black)
        FF_height = 800
        ff.Dispose()
        If InsatuFont = "ＭＳ ゴシック" Then
            ff = New Font("ＭＳ Ｐゴシック", FF_height, FontStyle.Regular)
        Else
            ff = New Font("ＭＳ Ｐ明朝", FF_height, FontStyle.Regular)
        End If
        ' i1 alternates so labels and grid lines appear only on every second step, skipping the
        ' first; with GRID = 910 they fall at 1820, 3640 and so on.
        i1 = 1
        ' The loop stops at the first multiple beyond ww_width or after 100 steps, whichever comes
        ' first.
        For i = 1 To 100
            sx = Int(i * GRID)
            If sx > ww_width Then Exit For
            If i1 = 0 Then  'A4平面図で文字が被りすぎるため間引く（文字のみ）
                i1 = 1
                g.ScaleTransform(1, -1)
                ' Each position is labelled on both sides with its signed value, measured so the
                ' text centres on the line.
                W = CStr(sx)
                sfS2 = g.MeasureString(W, ff, 2000, New StringFormat)
                sx2 = sx - (sfS2.Width / 2)
                sy = 2000 + sfS2.Height / 2
                g.DrawString(W, ff, fonti, sx2, sy)
                W = CStr(-sx)
                sfS2 = g.MeasureString(W, ff, 2000, New StringFormat)
                sx2 = -sx - (sfS2.Width / 2)
                sy = 2000 + sfS2.Height / 2
                g.DrawString(W, ff, fonti, sx2, sy)
                g.ScaleTransform(1, -1)
                '点線有り無しの選択にする
                If Checkグリッド印刷.Checked Then
                    pen.Dispose()
                    pen = New Pen(Brushes.Black)
                    pen.DashStyle = Drawing2D.DashStyle.Dash
                    pen.Width = 20
                    ss(1) = 2000
                    ss(2) = 7500
                    ss(3) = sx
                    g.DrawLine(pen, ss(3), -ss(1), ss(3), ss(2))
                    g.DrawLine(pen, -ss(3), -ss(1), -ss(3), ss(2))
                End If
            Else
                i1 = 0
            End If
        Next i
        '*すでに作図が終了しています***************************
        pen.Dispose()
        ff.Dispose()
        fonti.Dispose()
        Exit Sub
    End Sub

End Class
