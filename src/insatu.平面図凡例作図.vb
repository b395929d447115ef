' Draws the title band and the legend for one floor of a floor-plan print page onto a Graphics
' object, with every coordinate in millimetres. The shared field InjiTop acts as a running
' vertical cursor, so each block starts where the previous one ended. The method draws the title,
' a unit note and a table of two point positions, then a set of symbol legend rows. Each symbol
' row is added only if a scan of CadData finds a matching element on the drawing. Shared fields
' such as PLeft, PTop, MMkai and the option flags must be set before the call, and HeimenNo is set
' at the end.
Imports System.Drawing.Printing

Partial Public Class insatu
    Inherits Form

#Region "平面図凡例作図()"
    ''' <summary>
    ''' InjiWW1 stores the top of the box being drawn, so that its vertical borders can be drawn
    ''' once the bottom is known. MMkai values 1 to 3 produce a title; for any other value W keeps
    ''' whatever text it held before.
    ''' </summary>
    Private Sub 平面図凡例作図(ByVal g As System.Drawing.Graphics)

        ' Pen and brush start black. The pen width is reassigned before each group of lines, and
        ' the brush is recoloured grey only for the title band in the non-2 branch.
        Dim PR1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim MyBrush1 As SolidBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FontSize1 As Single = 9
        ' The font is disposed and recreated whenever its size changes, because a Font's size is
        ' fixed when it is constructed. The last instance is disposed at the end.
        Dim MyFont As New Font(InsatuFont, FontSize1, FontStyle.Regular)
        Dim XX As Single
        Dim YY As Single
        Dim SF As New StringFormat
        Dim SSF As SizeF
        Dim Wx As Integer
        Dim Wy As Integer

        Dim XP(2) As Point '三角印用
        XP(0) = New Point(-3000, -3000)
        XP(1) = New Point(-1000, -3000)
        XP(2) = New Point(-2500, -500)

        ' Only indices 1 to 4 are used. Depending on the call, they hold x, y, width and height,
        ' or the two endpoints of a line.
        Dim Bas1(4) As Single

        ' After this line, every coordinate, length and pen width below is in millimetres. For
        ' example, the title band spans 180 mm from PLeft.
        g.PageUnit = GraphicsUnit.Millimeter

        ' Report number 2 gets a plain title between two horizontal rules, with the label
        ' left-aligned. Every other value gets a grey-filled, framed band with a centred label.
        If HokokusyoBango = 2 Then '２号の場合

            PR1.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            g.DrawLine(PR1, PLeft, InjiTop, PLeft + 180, InjiTop)

            FontSize1 = 12
            MyFont.Dispose()
            MyFont = New Font(InsatuFont, FontSize1, FontStyle.Regular)

            If MMkai = 1 Then W = "□　１ 階 平 面 図　□"
            If MMkai = 2 Then W = "□　２ 階 平 面 図　□"
            If MMkai = 3 Then W = "□　３ 階 平 面 図　□"
            ' The measured height centres the text vertically in the 10 mm band: YY = InjiTop + 5
            ' − Height/2 places the text midline 5 mm below the top rule.
            SSF = g.MeasureString(W, MyFont, 5000, SF)

            XX = PLeft + 5
            YY = InjiTop + 5 - SSF.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, XX, YY)

            InjiTop = InjiTop + 10
            g.DrawLine(PR1, PLeft, InjiTop, PLeft + 180, InjiTop)

        Else

            PR1.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            MyBrush1.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
            Bas1(1) = PLeft
            Bas1(2) = InjiTop
            Bas1(3) = 180
            Bas1(4) = 10
            g.FillRectangle(MyBrush1, Bas1(1), Bas1(2), Bas1(3), Bas1(4))
            g.DrawLine(PR1, PLeft, InjiTop, PLeft + 180, InjiTop)

            'タイトル '---16/06/20 005
            FontSize1 = 16
            MyFont.Dispose()
            MyFont = New Font(InsatuFont, FontSize1, FontStyle.Regular)


            If MMkai = 1 Then W = "１ 階 平 面 図"
            If MMkai = 2 Then W = "２ 階 平 面 図"
            If MMkai = 3 Then W = "３ 階 平 面 図"

            SSF = g.MeasureString(W, MyFont, 5000, SF)
            ' This centres the label horizontally. For example, a label 40 mm wide gives XX =
            ' PLeft + 70, leaving 70 mm on each side of the 180 mm band.
            XX = PLeft + ((180 - SSF.Width) / 2) '実寸の中央表示   W18.11.23
            YY = InjiTop + 5 - SSF.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, XX, YY)

            InjiTop = InjiTop + 10
            g.DrawLine(PR1, PLeft, InjiTop, PLeft + 180, InjiTop)
            ' The side borders run from InjiWW1, saved before the fill, down to the advanced
            ' InjiTop. This closes the box over the grey fill.
            g.DrawLine(PR1, PLeft, InjiWW1, PLeft, InjiTop)   '左|縦線
            g.DrawLine(PR1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop) '右|縦線

        End If

        FontSize1 = 9
        MyFont.Dispose()
        MyFont = New Font(InsatuFont, FontSize1, FontStyle.Regular)

        ' The unit note sits 3 mm below the band. It is right-aligned so that it ends at PLeft +
        ' 165, which is 15 mm short of the band's right edge.
        InjiTop = InjiTop + 3
        W = "( 長さの単位：㎜ )"
        SSF = g.MeasureString(W, MyFont, 5000, SF)
        XX = PLeft + 165 - SSF.Width
        YY = InjiTop - SSF.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, XX, YY)


        ' The font is recreated at the same 9 pt size it already had, and the legend below uses
        ' this instance.
        FontSize1 = 9
        MyFont.Dispose()
        MyFont = New Font(InsatuFont, FontSize1, FontStyle.Regular)

        PR1.Width = 0.2

        ' Wx and Wy set the legend's top-left corner. With HeimenBairitu = 1 the legend sits at
        ' PTop + 195, and further left when DanperUMUchk is True; otherwise it sits near x = 300,
        ' 30 mm below PTop. A PrOffsetX of 5 or less is subtracted from the base x, and larger
        ' offsets use a fixed x. For example, an offset of 3 gives Wx = 57, and an offset of 8
        ' gives Wx = 55.
        If HeimenBairitu = 1 Then
            If DanperUMUchk = False Then '段なし平面図
                If PrOffsetX <= 5 Then
                    Wx = 60 - PrOffsetX
                Else
                    Wx = 55
                End If
                Wy = PTop + 195   ' 16/11/04
            Else
                If PrOffsetX <= 5 Then
                    Wx = 22 - PrOffsetX
                Else
                    Wx = 17
                End If
                Wy = PTop + 195   ' 16/11/04
            End If
        Else
            If PrOffsetX <= 5 Then
                Wx = 305 - PrOffsetX
            Else
                Wx = 300
            End If
            Wy = PTop + 30
        End If

        ' When this condition holds, the table and all symbol rows are skipped. Only the releases
        ' and the HeimenNo assignment at the end still run.
        If MMkai = 1 And KonKozoWarimasi = 1.2 Then '１階で１．２：１の折面がある場合　W18.01.28
        Else

            PR1.Width = 0.3
            ' The table is 60 mm wide, split into three 20 mm columns: row label, X value and Y
            ' value. The header texts are centred on the column middles at Wx + 30 and Wx + 50.
            InjiTop = Wy + 6
            InjiWW1 = InjiTop

            g.DrawLine(PR1, Wx, InjiTop, Wx + 60, InjiTop)

            InjiTop = InjiTop + 3.5
            FontSize1 = 9
            MyFont.Dispose()
            MyFont = New Font(InsatuFont, FontSize1, FontStyle.Regular)


            ' KitenHyoji 0 shows absolute coordinates. Any other value shows distances from a
            ' reference edge, and the headers are labelled to match.
            If KitenHyoji = 0 Then W = "Ｘ座標" Else W = "Ｘ方向距離"
            SSF = g.MeasureString(W, MyFont, 5000, SF)
            XX = Wx + 30 - SSF.Width / 2
            YY = InjiTop - SSF.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, XX, YY)

            If KitenHyoji = 0 Then W = "Ｙ座標" Else W = "Ｙ方向距離"
            SSF = g.MeasureString(W, MyFont, 5000, SF)
            XX = Wx + 50 - SSF.Width / 2
            YY = InjiTop - SSF.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, XX, YY)


            PR1.Width = 0.1
            InjiTop = InjiTop + 3.5
            g.DrawLine(PR1, Wx, InjiTop, Wx + 60, InjiTop)

            ' This diagonal runs from the table's top-left corner to the bottom of the first
            ' column's header cell, filling the empty corner cell.
            g.DrawLine(PR1, Wx, InjiWW1, Wx + 20, InjiTop)


            InjiTop = InjiTop + 3.5
            W = "重　心 (m)"
            SSF = g.MeasureString(W, MyFont, 5000, SF)
            XX = Wx + 10 - SSF.Width / 2
            YY = InjiTop - SSF.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, XX, YY)

            ' Stored values are divided by 1000 and shown with three decimals. For KitenHyoji 1 to
            ' 4, the value is the negated distance from the chosen maximum width; for example,
            ' MaxWidthX1 = 9100 and JusinX = 4550 give "-4.550". For X, values 1 and 2 use
            ' MaxWidthX1 and values 3 and 4 use MaxWidthX2. For Y, values 1 and 4 use MaxWidthY1
            ' and values 2 and 3 use MaxWidthY2.
            If KitenHyoji = 0 Then W = Format(JusinX(MMkai) / 1000, "0.000")
            If KitenHyoji = 1 Then W = Format(-(MaxWidthX1(MMkai) - JusinX(MMkai)) / 1000, "0.000")
            If KitenHyoji = 2 Then W = Format(-(MaxWidthX1(MMkai) - JusinX(MMkai)) / 1000, "0.000")
            If KitenHyoji = 3 Then W = Format(-(MaxWidthX2(MMkai) - JusinX(MMkai)) / 1000, "0.000")
            If KitenHyoji = 4 Then W = Format(-(MaxWidthX2(MMkai) - JusinX(MMkai)) / 1000, "0.000")

            SSF = g.MeasureString(W, MyFont, 5000, SF)
            ' Numbers are right-aligned 5 mm inside each column's right edge: Wx + 35 for the 20
            ' to 40 mm column, and Wx + 55 for the 40 to 60 mm column.
            XX = Wx + 35 - SSF.Width
            YY = InjiTop - SSF.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, XX, YY)

            If KitenHyoji = 0 Then W = Format(JusinY(MMkai) / 1000, "0.000")
            If KitenHyoji = 1 Then W = Format(-(MaxWidthY1(MMkai) - JusinY(MMkai)) / 1000, "0.000")
            If KitenHyoji = 2 Then W = Format(-(MaxWidthY2(MMkai) - JusinY(MMkai)) / 1000, "0.000")
            If KitenHyoji = 3 Then W = Format(-(MaxWidthY2(MMkai) - JusinY(MMkai)) / 1000, "0.000")
            If KitenHyoji = 4 Then W = Format(-(MaxWidthY1(MMkai) - JusinY(MMkai)) / 1000, "0.000")

            SSF = g.MeasureString(W, MyFont, 5000, SF)
            XX = Wx + 55 - SSF.Width
            YY = InjiTop - SSF.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, XX, YY)

            ' When TairyokuKeisan is 3, the second data row is omitted. The closing lines below
            ' then follow the shorter table height automatically.
            If TairyokuKeisan = 3 Then 'W18.06.22
            Else
                InjiTop = InjiTop + 3.5
                g.DrawLine(PR1, Wx, InjiTop, Wx + 60, InjiTop)

                InjiTop = InjiTop + 3.5
                W = "剛　心 (m)"
                SSF = g.MeasureString(W, MyFont, 5000, SF)
                XX = Wx + 10 - SSF.Width / 2
                YY = InjiTop - SSF.Height / 2
                g.DrawString(W, MyFont, Brushes.Black, XX, YY)

                ' TaiShindan 2 reads the GosinX and GosinY arrays, and any other value reads
                ' GosinXK and GosinYK. The reference-edge pairing per KitenHyoji value is the same
                ' as in the first row.
                If TaiShindan = 2 Then
                    If KitenHyoji = 0 Then W = Format(GosinX(MMkai) / 1000, "0.000")
                    If KitenHyoji = 1 Then W = Format(-(MaxWidthX1(MMkai) - GosinX(MMkai)) / 1000, "0.000")
                    If KitenHyoji = 2 Then W = Format(-(MaxWidthX1(MMkai) - GosinX(MMkai)) / 1000, "0.000")
                    If KitenHyoji = 3 Then W = Format(-(MaxWidthX2(MMkai) - GosinX(MMkai)) / 1000, "0.000")
                    If KitenHyoji = 4 Then W = Format(-(MaxWidthX2(MMkai) - GosinX(MMkai)) / 1000, "0.000")
                Else
                    If KitenHyoji = 0 Then W = Format(GosinXK(MMkai) / 1000, "0.000")
                    If KitenHyoji = 1 Then W = Format(-(MaxWidthX1(MMkai) - GosinXK(MMkai)) / 1000, "0.000")
                    If KitenHyoji = 2 Then W = Format(-(MaxWidthX1(MMkai) - GosinXK(MMkai)) / 1000, "0.000")
                    If KitenHyoji = 3 Then W = Format(-(MaxWidthX2(MMkai) - GosinXK(MMkai)) / 1000, "0.000")
                    If KitenHyoji = 4 Then W = Format(-(MaxWidthX2(MMkai) - GosinXK(MMkai)) / 1000, "0.000")
                End If

                SSF = g.MeasureString(W, MyFont, 5000, SF)
                XX = Wx + 35 - SSF.Width
                YY = InjiTop - SSF.Height / 2
                g.DrawString(W, MyFont, Brushes.Black, XX, YY)

                If TaiShindan = 2 Then
                    If KitenHyoji = 0 Then W = Format(GosinY(MMkai) / 1000, "0.000")
                    If KitenHyoji = 1 Then W = Format(-(MaxWidthY1(MMkai) - GosinY(MMkai)) / 1000, "0.000")
                    If KitenHyoji = 2 Then W = Format(-(MaxWidthY2(MMkai) - GosinY(MMkai)) / 1000, "0.000")
                    If KitenHyoji = 3 Then W = Format(-(MaxWidthY2(MMkai) - GosinY(MMkai)) / 1000, "0.000")
                    If KitenHyoji = 4 Then W = Format(-(MaxWidthY1(MMkai) - GosinY(MMkai)) / 1000, "0.000")
                Else
                    If KitenHyoji = 0 Then W = Format(GosinYK(MMkai) / 1000, "0.000")
                    If KitenHyoji = 1 Then W = Format(-(MaxWidthY1(MMkai) - GosinYK(MMkai)) / 1000, "0.000")
                    If KitenHyoji = 2 Then W = Format(-(MaxWidthY2(MMkai) - GosinYK(MMkai)) / 1000, "0.000")
                    If KitenHyoji = 3 Then W = Format(-(MaxWidthY2(MMkai) - GosinYK(MMkai)) / 1000, "0.000")
                    If KitenHyoji = 4 Then W = Format(-(MaxWidthY1(MMkai) - GosinYK(MMkai)) / 1000, "0.000")
                End If

                SSF = g.MeasureString(W, MyFont, 5000, SF)
                XX = Wx + 55 - SSF.Width
                YY = InjiTop - SSF.Height / 2
                g.DrawString(W, MyFont, Brushes.Black, XX, YY)

            End If

            ' The outer frame is drawn last at 0.3 mm and the column dividers at 0.1 mm. Both span
            ' from InjiWW1 to the final InjiTop, so they fit whichever number of rows was drawn.
            InjiTop = InjiTop + 3.5
            PR1.Width = 0.3
            g.DrawLine(PR1, Wx, InjiTop, Wx + 60, InjiTop)

            g.DrawLine(PR1, Wx, InjiWW1, Wx, InjiTop)
            g.DrawLine(PR1, Wx + 60, InjiWW1, Wx + 60, InjiTop)

            PR1.Width = 0.1
            g.DrawLine(PR1, Wx + 20, InjiWW1, Wx + 20, InjiTop)
            g.DrawLine(PR1, Wx + 40, InjiWW1, Wx + 40, InjiTop)


            ' This sample code explains the order of characters in the wall labels. TaiShindan 1
            ' uses a three-digit sample on floor 1 and a one-digit sample on other floors; other
            ' values use four digits. On floor 1, the sample is also boxed and two extra lines
            ' explain what the frame means.
            InjiTop = InjiTop + 3.5
            If TaiShindan = 1 Then
                If MMkai = 1 Then
                    W = "①11"
                    SSF = g.MeasureString(W, MyFont, 5000, SF)
                    XX = Wx
                    YY = InjiTop - SSF.Height / 2
                    g.DrawString(W, MyFont, Brushes.Black, XX, YY)

                    ' The box is the measured text rectangle enlarged by 0.5 mm on every side. It
                    ' is drawn as four separate lines, with Bas1 holding left, top, right and
                    ' bottom.
                    PR1.Width = 0.1
                    Bas1(1) = Wx - 0.5
                    Bas1(2) = InjiTop - SSF.Height / 2 - 0.5
                    Bas1(3) = Wx + SSF.Width + 0.5
                    Bas1(4) = InjiTop + SSF.Height / 2 + 0.5
                    g.DrawLine(PR1, Bas1(1), Bas1(2), Bas1(3), Bas1(2))
                    g.DrawLine(PR1, Bas1(1), Bas1(4), Bas1(3), Bas1(4))
                    g.DrawLine(PR1, Bas1(1), Bas1(2), Bas1(1), Bas1(4))
                    g.DrawLine(PR1, Bas1(3), Bas1(2), Bas1(3), Bas1(4))

                    ' The explanation lines reuse SSF from the sample code, so each is centred
                    ' vertically by the sample's height rather than by its own. They all start 12
                    ' mm to the right of Wx.
                    W = "１番目：壁仕様　２番目：接合部仕様"
                    XX = Wx + 12
                    YY = InjiTop - SSF.Height / 2
                    g.DrawString(W, MyFont, Brushes.Black, XX, YY)

                    InjiTop = InjiTop + 3.5
                    W = "３番目：基礎仕様"
                    XX = Wx + 12
                    YY = InjiTop - SSF.Height / 2
                    g.DrawString(W, MyFont, Brushes.Black, XX, YY)

                    InjiTop = InjiTop + 3.5
                    W = "枠：基礎仕様が基本と違う場合表示　斜め壁は省略"
                    XX = Wx + 12
                    YY = InjiTop - SSF.Height / 2
                    g.DrawString(W, MyFont, Brushes.Black, XX, YY)

                    InjiTop = InjiTop + 3.5
                    W = "　　有開口壁等で符号が無くても基礎仕様が違えば枠を表示"
                    XX = Wx + 12
                    YY = InjiTop - SSF.Height / 2
                    g.DrawString(W, MyFont, Brushes.Black, XX, YY)
                Else
                    W = "①1"
                    SSF = g.MeasureString(W, MyFont, 5000, SF)
                    XX = Wx
                    YY = InjiTop - SSF.Height / 2
                    g.DrawString(W, MyFont, Brushes.Black, XX, YY)

                    W = "１番目：壁仕様　２番目：接合部仕様"
                    XX = Wx + 12
                    YY = InjiTop - SSF.Height / 2
                    g.DrawString(W, MyFont, Brushes.Black, XX, YY)
                End If
            Else
                If MMkai = 1 Then
                    W = "①1111"
                    SSF = g.MeasureString(W, MyFont, 5000, SF)
                    XX = Wx
                    YY = InjiTop - SSF.Height / 2
                    g.DrawString(W, MyFont, Brushes.Black, XX, YY)

                    PR1.Width = 0.1
                    Bas1(1) = Wx - 0.5
                    Bas1(2) = InjiTop - SSF.Height / 2 - 0.5
                    Bas1(3) = Wx + SSF.Width + 0.5
                    Bas1(4) = InjiTop + SSF.Height / 2 + 0.5
                    g.DrawLine(PR1, Bas1(1), Bas1(2), Bas1(3), Bas1(2))
                    g.DrawLine(PR1, Bas1(1), Bas1(4), Bas1(3), Bas1(4))
                    g.DrawLine(PR1, Bas1(1), Bas1(2), Bas1(1), Bas1(4))
                    g.DrawLine(PR1, Bas1(3), Bas1(2), Bas1(3), Bas1(4))

                    W = "１番目：壁仕様　２番目：接合部仕様"
                    XX = Wx + 12
                    YY = InjiTop - SSF.Height / 2
                    g.DrawString(W, MyFont, Brushes.Black, XX, YY)

                    InjiTop = InjiTop + 3.5
                    W = "３番目４番目：開口仕様　５番目：劣化度"
                    XX = Wx + 12
                    YY = InjiTop - SSF.Height / 2
                    g.DrawString(W, MyFont, Brushes.Black, XX, YY)

                    InjiTop = InjiTop + 3.5
                    W = "枠：基礎仕様が基本と違う場合表示　斜め壁は省略"
                    XX = Wx + 12
                    YY = InjiTop - SSF.Height / 2
                    g.DrawString(W, MyFont, Brushes.Black, XX, YY)

                    InjiTop = InjiTop + 3.5
                    W = "　　有開口壁等で符号が無くても基礎仕様が違えば枠を表示"
                    XX = Wx + 12
                    YY = InjiTop - SSF.Height / 2
                    g.DrawString(W, MyFont, Brushes.Black, XX, YY)
                Else
                    W = "①1111"
                    SSF = g.MeasureString(W, MyFont, 5000, SF)
                    XX = Wx
                    YY = InjiTop - SSF.Height / 2
                    g.DrawString(W, MyFont, Brushes.Black, XX, YY)

                    W = "１番目：壁仕様　２番目：接合部仕様"
                    XX = Wx + 12
                    YY = InjiTop - SSF.Height / 2
                    g.DrawString(W, MyFont, Brushes.Black, XX, YY)

                    InjiTop = InjiTop + 3.5
                    W = "３番目４番目：開口仕様　５番目：劣化度"
                    XX = Wx + 12
                    YY = InjiTop - SSF.Height / 2
                    g.DrawString(W, MyFont, Brushes.Black, XX, YY)
                End If
            End If


            ' KanaKeisanCHK 0 draws the single-brace symbol as a 2 mm circle and the cross-brace
            ' symbol as an X of four strokes. Any other value draws a right-pointing triangle for
            ' the single brace, adds an example note to its text, and draws two triangles meeting
            ' at Wx + 3 for the cross brace.
            If KanaKeisanCHK = 0 Then '従来’１７・０１・３１
                PR1.Width = 0.3
                InjiTop = InjiTop + 4.5
                W = "片筋かい"
                SSF = g.MeasureString(W, MyFont, 5000, SF)
                XX = Wx + 12
                YY = InjiTop - SSF.Height / 2
                g.DrawString(W, MyFont, Brushes.Black, XX, YY)
                g.DrawEllipse(PR1, Wx + 2, InjiTop - 1, 2, 2)
            Else
                PR1.Width = 0.3
                InjiTop = InjiTop + 4.5
                W = "片筋かい (例　左：柱脚 右：柱頭)"
                SSF = g.MeasureString(W, MyFont, 5000, SF)
                XX = Wx + 12
                YY = InjiTop - SSF.Height / 2
                g.DrawString(W, MyFont, Brushes.Black, XX, YY)

                g.DrawLine(PR1, Wx + 4, InjiTop, Wx + 2, InjiTop + 1)
                g.DrawLine(PR1, Wx + 4, InjiTop, Wx + 2, InjiTop - 1)
                g.DrawLine(PR1, Wx + 2, InjiTop - 1, Wx + 2, InjiTop + 1)
            End If

            If KanaKeisanCHK = 0 Then '従来’１７・０１・３１
                PR1.Width = 0.3
                InjiTop = InjiTop + 3.5
                W = "たすき掛筋かい"
                SSF = g.MeasureString(W, MyFont, 5000, SF)
                XX = Wx + 12
                YY = InjiTop - SSF.Height / 2
                g.DrawString(W, MyFont, Brushes.Black, XX, YY)

                ' The four strokes meet at Wx + 3 and reach 1 mm out diagonally on each side,
                ' forming a 2 mm by 2 mm X.
                g.DrawLine(PR1, Wx + 3, InjiTop, Wx + 2, InjiTop + 1)
                g.DrawLine(PR1, Wx + 3, InjiTop, Wx + 2, InjiTop - 1)
                g.DrawLine(PR1, Wx + 3, InjiTop, Wx + 4, InjiTop + 1)
                g.DrawLine(PR1, Wx + 3, InjiTop, Wx + 4, InjiTop - 1)
            Else
                PR1.Width = 0.3
                InjiTop = InjiTop + 3.5
                W = "たすき掛筋かい"
                SSF = g.MeasureString(W, MyFont, 5000, SF)
                XX = Wx + 12
                YY = InjiTop - SSF.Height / 2
                g.DrawString(W, MyFont, Brushes.Black, XX, YY)

                g.DrawLine(PR1, Wx + 3, InjiTop, Wx + 2, InjiTop + 1)
                g.DrawLine(PR1, Wx + 3, InjiTop, Wx + 2, InjiTop - 1)
                g.DrawLine(PR1, Wx + 2, InjiTop - 1, Wx + 2, InjiTop + 1)

                g.DrawLine(PR1, Wx + 3, InjiTop, Wx + 4, InjiTop + 1)
                g.DrawLine(PR1, Wx + 3, InjiTop, Wx + 4, InjiTop - 1)
                g.DrawLine(PR1, Wx + 4, InjiTop - 1, Wx + 4, InjiTop + 1)
            End If

            ' This block runs only for KanaKeisanCHK 1. It scans the CAD lines for a type-4
            ' element on the current floor whose column 20 is 0. The element's column 9 value,
            ' minus 1, is used as an index into KabeYoso. If that entry contains either of the two
            ' searched texts, two extra rows with the circle and X symbols are added and the scan
            ' stops, so these rows appear at most once.
            If KanaKeisanCHK = 1 Then '新たすき
                For i As Integer = 1 To LineCount
                    If Val(CadData(i, 8)) = MMkai And Val(CadData(i, 0)) = 4 And Val(CadData(i, 20)) = 0 Then '４の場合',W17.03.12
                        If InStr(KabeYoso(Val(CadData(i, 9)) - 1, 1), "鉄筋9φ") > 0 OrElse InStr(KabeYoso(Val(CadData(i, 9)) - 1, 1), "15*90") > 0 Then
                            PR1.Width = 0.3
                            InjiTop = InjiTop + 3.5
                            W = "片筋かい（鉄筋9φ又は15*90）"
                            SSF = g.MeasureString(W, MyFont, 5000, SF)
                            XX = Wx + 12
                            YY = InjiTop - SSF.Height / 2
                            g.DrawString(W, MyFont, Brushes.Black, XX, YY)
                            g.DrawEllipse(PR1, Wx + 2, InjiTop - 1, 2, 2)

                            PR1.Width = 0.3
                            InjiTop = InjiTop + 3.5
                            W = "たすき掛筋かい（鉄筋9φ又は15*90）"
                            SSF = g.MeasureString(W, MyFont, 5000, SF)
                            XX = Wx + 12
                            YY = InjiTop - SSF.Height / 2
                            g.DrawString(W, MyFont, Brushes.Black, XX, YY)

                            g.DrawLine(PR1, Wx + 3, InjiTop, Wx + 2, InjiTop + 1)
                            g.DrawLine(PR1, Wx + 3, InjiTop, Wx + 2, InjiTop - 1)
                            g.DrawLine(PR1, Wx + 3, InjiTop, Wx + 4, InjiTop + 1)
                            g.DrawLine(PR1, Wx + 3, InjiTop, Wx + 4, InjiTop - 1)

                            Exit For
                        End If
                    End If
                Next
            End If

            ' The loop stops at the first CAD line of type 201. This row is therefore drawn at
            ' most once, and only when the drawing contains such an element.
            For i As Integer = 1 To LineCount
                If CadData(i, 0) = 201 Then '制震金具の場合

                    PR1.Width = 0.1 '0.1/1.7/07/27
                    InjiTop = InjiTop + 3.5
                    W = "制震金具（壁取付タイプ）"
                    SSF = g.MeasureString(W, MyFont, 5000, SF)
                    XX = Wx + 12
                    YY = InjiTop - SSF.Height / 2
                    g.DrawString(W, MyFont, Brushes.Black, XX, YY)

                    ' Four strokes form a diamond with left and right points at Wx and Wx + 6, and
                    ' top and bottom points at Wx + 3 ± 1 mm.
                    g.DrawLine(PR1, Wx + 6, InjiTop, Wx + 3, InjiTop + 1)
                    g.DrawLine(PR1, Wx + 6, InjiTop, Wx + 3, InjiTop - 1)

                    g.DrawLine(PR1, Wx, InjiTop, Wx + 3, InjiTop + 1)
                    g.DrawLine(PR1, Wx, InjiTop, Wx + 3, InjiTop - 1)

                    Exit For
                End If
            Next

            For i As Integer = 1 To LineCount
                ' Type-200 elements get their own single row. It uses the current pen width: 0.1
                ' mm if the type-201 row was drawn, otherwise the 0.3 mm left over from the brace
                ' symbols.
                If CadData(i, 0) = 200 Then '制震金具の場合

                    InjiTop = InjiTop + 3.5
                    W = "制震金具（仕口タイプ）"
                    SSF = g.MeasureString(W, MyFont, 5000, SF)
                    XX = Wx + 12
                    YY = InjiTop - SSF.Height / 2
                    g.DrawString(W, MyFont, Brushes.Black, XX, YY)


                    ' Three lines form a downward-pointing triangle, 3 mm wide and 1.5 mm tall,
                    ' centred at Wx + 3.
                    Bas1(1) = Wx + 1.5
                    Bas1(2) = InjiTop - 0.75
                    Bas1(3) = Wx + 4.5
                    Bas1(4) = InjiTop - 0.75
                    g.DrawLine(PR1, Bas1(1), Bas1(2), Bas1(3), Bas1(4))

                    Bas1(1) = Wx + 1.5
                    Bas1(2) = InjiTop - 0.75
                    Bas1(3) = Wx + 3
                    Bas1(4) = InjiTop + 0.75
                    g.DrawLine(PR1, Bas1(1), Bas1(2), Bas1(3), Bas1(4))

                    Bas1(1) = Wx + 4.5
                    Bas1(2) = InjiTop - 0.75
                    Bas1(3) = Wx + 3
                    Bas1(4) = InjiTop + 0.75
                    g.DrawLine(PR1, Bas1(1), Bas1(2), Bas1(3), Bas1(4))

                    Exit For
                End If
            Next

        End If


        ' Font, string format, brush and pen are all created inside this method, so they are
        ' released here before it returns.
        MyFont.Dispose()
        SF.Dispose()
        MyBrush1.Dispose()
        PR1.Dispose()

        ' Both paths reach this assignment, whether or not the table was skipped.
        HeimenNo = 1

    End Sub
#End Region

End Class
