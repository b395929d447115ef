' Draws the legend block that goes with an A3 floor plan of the floor chosen by MMkai. The block
' has a title band, a units note, a small table of the centre-of-gravity and stiffness-centre
' positions, and a key of wall codes and plan symbols. Every item is placed from the shared page
' origin PLeft and PTop. The shared cursor InjiTop moves down as each row is drawn, and InjiWW1
' keeps the top of the current box so its side lines can be drawn once the box height is known.
' The shared settings (HokokusyoBango, KitenHyoji, TairyokuKeisan, TaiShindan, KanaKeisanCHK) and
' the shared position and CadData arrays decide what is printed, so they must be filled before
' this runs.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Math

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each text item is measured with MeasureString against a 5000-wide layout box so it stays on
    ''' one line. Half the measured height is subtracted from the target y so the text is centred
    ''' vertically on that y, and the measured width is used to centre or right-align it
    ''' horizontally.
    ''' </summary>
    Private Sub 平面図凡例作図Ａ３(ByVal g As System.Drawing.Graphics)

        Dim pen1 As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' The brush starts black and is turned gray only for the filled title band; the labels
        ' themselves are drawn with Brushes.Black.
        Dim brush1 As New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim font1 As System.Drawing.Font
        Dim fontsize As Single = 9
        ' The font is rebuilt at every size change, and the old one is disposed first, so only one
        ' font is alive at a time and the last one is disposed at the end.
        font1 = New System.Drawing.Font(InsatuFont, fontsize, System.Drawing.FontStyle.Regular)
        Dim pppp1(2) As System.Drawing.Point
        pppp1(0) = New Point(-3000, -3000)
        pppp1(1) = New Point(-1000, -3000)
        pppp1(2) = New Point(-2500, -500)
        Dim ppp1() As System.Drawing.Point = pppp1

        ' Scratch values that use indices 1 to 4, either as x, y, width, height for a rectangle or
        ' as x1, y1, x2, y2 for a line; index 0 is not used.
        Dim point1(4) As Single
        Dim stringF1 As New StringFormat()
        Dim wsize As SizeF
        Dim i, n As Integer
        Dim k As Integer
        Dim xx, yy As Single

        '--------------------------------------------------------------------------------

        If HokokusyoBango = 2 Then

            ' With HokokusyoBango 2 the title band is just two rules 180 wide and 10 apart, with
            ' no fill and no side lines, and the title is left-aligned at PLeft + 5.
            pen1.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

            fontsize = 12
            font1.Dispose()
            font1 = New Font(InsatuFont, fontsize, FontStyle.Regular)
            ' Only floors 1 to 3 have a title text here.
            If MMkai = 1 Then W = "□　１ 階 平 面 図　□"
            If MMkai = 2 Then W = "□　２ 階 平 面 図　□"
            If MMkai = 3 Then W = "□　３ 階 平 面 図　□"
            wsize = g.MeasureString(W, font1, 5000, stringF1)
            xx = PLeft + 5
            ' Adding 5 puts the text centre halfway down the 10-high band; for example, a text
            ' height of 4.2 gives yy = InjiTop + 2.9.
            yy = InjiTop + 5 - wsize.Height / 2
            g.DrawString(W, font1, Brushes.Black, xx, yy)

            InjiTop = InjiTop + 10
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)


            '################################################################################
        Else
            '################################################################################


            pen1.Width = 0.3
            ' InjiWW1 keeps the band top so the side lines can run from it to the lower rule.
            InjiTop = PTop
            InjiWW1 = InjiTop
            brush1.Color = System.Drawing.ColorTranslator.FromOle(RGB(208, 208, 208))
            ' The fill is drawn before the rules so the rules stay visible on top of the gray.
            point1(1) = PLeft : point1(2) = InjiTop : point1(3) = 180 : point1(4) = 10
            Call g.FillRectangle(brush1, point1(1), point1(2), point1(3), point1(4))
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

            fontsize = 16
            font1.Dispose()
            font1 = New Font(InsatuFont, fontsize, FontStyle.Regular)
            If MMkai = 1 Then W = "１ 階 平 面 図"
            If MMkai = 2 Then W = "２ 階 平 面 図"
            If MMkai = 3 Then W = "３ 階 平 面 図"
            wsize = g.MeasureString(W, font1, 5000, stringF1)
            ' Centres the title in the 180-wide band; for example, a title width of 40 gives xx =
            ' PLeft + 70.
            xx = PLeft + (180 - wsize.Width) / 2
            yy = InjiTop + 5 - wsize.Height / 2
            g.DrawString(W, font1, Brushes.Black, xx, yy)

            InjiTop = InjiTop + 10
            g.DrawLine(pen1, PLeft, InjiTop, PLeft + 180, InjiTop)

            ' These two side lines close the box from the saved top InjiWW1 down to the lower
            ' rule.
            g.DrawLine(pen1, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(pen1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        End If

        '--------------------------------------------------------------------------------

        fontsize = 9
        font1.Dispose()
        font1 = New Font(InsatuFont, fontsize, FontStyle.Regular)
        ' The units note sits 3 below the band, with its right edge at PLeft + 165.
        InjiTop = InjiTop + 3
        W = "( 長さの単位：㎜ )"
        wsize = g.MeasureString(W, font1, 5000, stringF1)
        xx = PLeft + 165 - wsize.Width
        yy = InjiTop - wsize.Height / 2
        g.DrawString(W, font1, Brushes.Black, xx, yy)


        '================================================================================
        'KitenHyoji = 0 : 通り芯間寸法、座標     表示
        'KitenHyoji = 1 : 左上壁端をゼロとする   表示
        'KitenHyoji = 2 : 左下壁端をゼロとする   表示
        'KitenHyoji = 3 : 右上壁端をゼロとする   表示
        'KitenHyoji = 4 : 右下壁端をゼロとする   表示
        '================================================================================

        pen1.Width = 0.2

        '================================================================================
        If PrOffsetX <= 5 Then
            ' The table's left edge moves left by the printer offset, but never by more than 5:
            ' PrOffsetX 3 gives i = 222, and any value above 5 gives 220.
            i = 225 - PrOffsetX
        Else
            i = 225 - 5
        End If

        ' The table starts at PTop, level with the title band, and lies to its right.
        n = PTop
        pen1.Width = 0.3
        InjiTop = n
        InjiWW1 = InjiTop
        g.DrawLine(pen1, i, InjiTop, i + 60, InjiTop)

        ' Each row is 7 high (two steps of 3.5); the text sits on the middle step and the rule on
        ' the next one.
        InjiTop = InjiTop + 3.5
        fontsize = 9
        font1.Dispose()
        font1 = New Font(InsatuFont, fontsize, FontStyle.Regular)
        ' The headers are coordinates when KitenHyoji is 0 and distances otherwise. They are
        ' centred at i + 30 and i + 50, the middles of the second and third 20-wide columns.
        If KitenHyoji = 0 Then W = "Ｘ座標" Else W = "Ｘ方向距離"
        wsize = g.MeasureString(W, font1, 5000, stringF1)
        xx = i + 30 - wsize.Width / 2
        yy = InjiTop - wsize.Height / 2
        g.DrawString(W, font1, Brushes.Black, xx, yy)
        If KitenHyoji = 0 Then W = "Ｙ座標" Else W = "Ｙ方向距離"
        wsize = g.MeasureString(W, font1, 5000, stringF1)
        xx = i + 50 - wsize.Width / 2
        yy = InjiTop - wsize.Height / 2
        g.DrawString(W, font1, Brushes.Black, xx, yy)

        pen1.Width = 0.1

        InjiTop = InjiTop + 3.5
        g.DrawLine(pen1, i, InjiTop, i + 60, InjiTop)
        ' Diagonal line across the empty first header cell, from the table's top-left corner to
        ' that cell's bottom-right corner.
        g.DrawLine(pen1, i, InjiWW1, i + 20, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "重　心 (m)"
        wsize = g.MeasureString(W, font1, 5000, stringF1)
        xx = i + 10 - wsize.Width / 2
        yy = InjiTop - wsize.Height / 2
        g.DrawString(W, font1, Brushes.Black, xx, yy)
        ' Stored values are divided by 1000 to match the metre label and shown with three
        ' decimals; for example, JusinX 4550 prints as 4.550.
        If KitenHyoji = 0 Then W = Format(JusinX(MMkai) / 1000, "0.000")
        ' In the offset modes the value is JusinX − MaxWidthX1; for example, MaxWidthX1 = −910 and
        ' JusinX = 3640 give 4.550. Modes 1 and 2 measure from MaxWidthX1, and modes 3 and 4 from
        ' MaxWidthX2.
        If KitenHyoji = 1 Then W = Format((-(MaxWidthX1(MMkai) - JusinX(MMkai))) / 1000, "0.000")
        If KitenHyoji = 2 Then W = Format((-(MaxWidthX1(MMkai) - JusinX(MMkai))) / 1000, "0.000")
        If KitenHyoji = 3 Then W = Format((-(MaxWidthX2(MMkai) - JusinX(MMkai))) / 1000, "0.000")
        If KitenHyoji = 4 Then W = Format((-(MaxWidthX2(MMkai) - JusinX(MMkai))) / 1000, "0.000")
        wsize = g.MeasureString(W, font1, 5000, stringF1)
        ' The value is right-aligned at i + 35, which is 5 inside the second column's right edge
        ' at i + 40.
        xx = i + 35 - wsize.Width
        yy = InjiTop - wsize.Height / 2
        g.DrawString(W, font1, Brushes.Black, xx, yy)
        If KitenHyoji = 0 Then W = Format(JusinY(MMkai) / 1000, "0.000")
        ' For Y, modes 1 and 4 measure from MaxWidthY1 and modes 2 and 3 from MaxWidthY2, which is
        ' not the same pairing as for X.
        If KitenHyoji = 1 Then W = Format((-(MaxWidthY1(MMkai) - JusinY(MMkai))) / 1000, "0.000")
        If KitenHyoji = 2 Then W = Format((-(MaxWidthY2(MMkai) - JusinY(MMkai))) / 1000, "0.000")
        If KitenHyoji = 3 Then W = Format((-(MaxWidthY2(MMkai) - JusinY(MMkai))) / 1000, "0.000")
        If KitenHyoji = 4 Then W = Format((-(MaxWidthY1(MMkai) - JusinY(MMkai))) / 1000, "0.000")
        wsize = g.MeasureString(W, font1, 5000, stringF1)
        xx = i + 55 - wsize.Width
        yy = InjiTop - wsize.Height / 2
        g.DrawString(W, font1, Brushes.Black, xx, yy)
        ' When TairyokuKeisan is 3 the stiffness-centre row is left out. The frame drawn
        ' afterwards follows InjiTop, so it shrinks to match.
        If TairyokuKeisan = 3 Then
            'なにもしない
        Else
            InjiTop = InjiTop + 3.5
            g.DrawLine(pen1, i, InjiTop, i + 60, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "剛　心 (m)"
            wsize = g.MeasureString(W, font1, 5000, stringF1)
            xx = i + 10 - wsize.Width / 2
            yy = InjiTop - wsize.Height / 2
            g.DrawString(W, font1, Brushes.Black, xx, yy)
            ' TaiShindan 2 takes GosinX and GosinY, and any other value takes GosinXK and GosinYK.
            ' The origin rules are the same as for the centre of gravity.
            If TaiShindan = 2 Then
                '最大荷重時
                If KitenHyoji = 0 Then W = Format(GosinX(MMkai) / 1000, "0.000")
                If KitenHyoji = 1 Then W = Format((-(MaxWidthX1(MMkai) - GosinX(MMkai))) / 1000, "0.000")
                If KitenHyoji = 2 Then W = Format((-(MaxWidthX1(MMkai) - GosinX(MMkai))) / 1000, "0.000")
                If KitenHyoji = 3 Then W = Format((-(MaxWidthX2(MMkai) - GosinX(MMkai))) / 1000, "0.000")
                If KitenHyoji = 4 Then W = Format((-(MaxWidthX2(MMkai) - GosinX(MMkai))) / 1000, "0.000")
            Else
                '短期荷重時
                If KitenHyoji = 0 Then W = Format(GosinXK(MMkai) / 1000, "0.000")
                If KitenHyoji = 1 Then W = Format((-(MaxWidthX1(MMkai) - GosinXK(MMkai))) / 1000, "0.000")
                If KitenHyoji = 2 Then W = Format((-(MaxWidthX1(MMkai) - GosinXK(MMkai))) / 1000, "0.000")
                If KitenHyoji = 3 Then W = Format((-(MaxWidthX2(MMkai) - GosinXK(MMkai))) / 1000, "0.000")
                If KitenHyoji = 4 Then W = Format((-(MaxWidthX2(MMkai) - GosinXK(MMkai))) / 1000, "0.000")
            End If
            ' Right-aligned on the same column edges as the centre-of-gravity values, so the
            ' decimals line up.
            wsize = g.MeasureString(W, font1, 5000, stringF1)
            xx = i + 35 - wsize.Width
            yy = InjiTop - wsize.Height / 2
            g.DrawString(W, font1, Brushes.Black, xx, yy)
            If TaiShindan = 2 Then
                '最大荷重時
                If KitenHyoji = 0 Then W = Format(GosinY(MMkai) / 1000, "0.000")
                If KitenHyoji = 1 Then W = Format((-(MaxWidthY1(MMkai) - GosinY(MMkai))) / 1000, "0.000")
                If KitenHyoji = 2 Then W = Format((-(MaxWidthY2(MMkai) - GosinY(MMkai))) / 1000, "0.000")
                If KitenHyoji = 3 Then W = Format((-(MaxWidthY2(MMkai) - GosinY(MMkai))) / 1000, "0.000")
                If KitenHyoji = 4 Then W = Format((-(MaxWidthY1(MMkai) - GosinY(MMkai))) / 1000, "0.000")
            Else
                '短期荷重時
                If KitenHyoji = 0 Then W = Format(GosinYK(MMkai) / 1000, "0.000")
                If KitenHyoji = 1 Then W = Format((-(MaxWidthY1(MMkai) - GosinYK(MMkai))) / 1000, "0.000")
                If KitenHyoji = 2 Then W = Format((-(MaxWidthY2(MMkai) - GosinYK(MMkai))) / 1000, "0.000")
                If KitenHyoji = 3 Then W = Format((-(MaxWidthY2(MMkai) - GosinYK(MMkai))) / 1000, "0.000")
                If KitenHyoji = 4 Then W = Format((-(MaxWidthY1(MMkai) - GosinYK(MMkai))) / 1000, "0.000")
            End If
            wsize = g.MeasureString(W, font1, 5000, stringF1)
            xx = i + 55 - wsize.Width
            yy = InjiTop - wsize.Height / 2
            g.DrawString(W, font1, Brushes.Black, xx, yy)
        End If

        ' The frame is drawn last because its height is only known now: 14 with one data row, or
        ' 21 when the stiffness-centre row is present.
        InjiTop = InjiTop + 3.5
        pen1.Width = 0.3
        g.DrawLine(pen1, i, InjiTop, i + 60, InjiTop)
        g.DrawLine(pen1, i, InjiWW1, i, InjiTop)
        g.DrawLine(pen1, i + 60, InjiWW1, i + 60, InjiTop)
        pen1.Width = 0.1
        ' The inner column dividers use the thinner pen, while the outer frame uses 0.3.
        g.DrawLine(pen1, i + 20, InjiWW1, i + 20, InjiTop)
        g.DrawLine(pen1, i + 40, InjiWW1, i + 40, InjiTop)

        '================================================================================

        InjiTop = PTop + 3.5

        ' The key column starts at x = 290. InjiTop restarts at PTop + 3.5, so the key runs beside
        ' the table rather than below it.
        i = 290

        ' With TaiShindan 1, floor 1 gets a three-digit sample code plus two lines on framed
        ' codes, and other floors get a two-digit sample and one line.
        If TaiShindan = 1 Then
            If MMkai = 1 Then
                W = "①11"
                wsize = g.MeasureString(W, font1, 5000, stringF1)
                xx = i
                yy = InjiTop - wsize.Height / 2
                g.DrawString(W, font1, Brushes.Black, xx, yy)
                pen1.Width = 0.1
                ' A box drawn 0.5 outside the measured sample text shows what a framed code looks
                ' like on the plan.
                point1(1) = i - 0.5 : point1(2) = InjiTop - wsize.Height / 2 - 0.5
                point1(3) = i + wsize.Width + 0.5 : point1(4) = InjiTop + wsize.Height / 2 + 0.5
                g.DrawLine(pen1, point1(1), point1(2), point1(3), point1(2))
                g.DrawLine(pen1, point1(1), point1(4), point1(3), point1(4))
                g.DrawLine(pen1, point1(1), point1(2), point1(1), point1(4))
                g.DrawLine(pen1, point1(3), point1(2), point1(3), point1(4))
                ' The explanation starts at i + 12. Its y reuses the sample's measured height
                ' because wsize is not measured again; the font is the same, so the lines stay
                ' aligned.
                W = "１番目：壁仕様　２番目：接合部仕様"
                xx = i + 12
                yy = InjiTop - wsize.Height / 2
                g.DrawString(W, font1, Brushes.Black, xx, yy)

                InjiTop = InjiTop + 3.5
                W = "３番目：基礎仕様"
                xx = i + 12
                yy = InjiTop - wsize.Height / 2
                g.DrawString(W, font1, Brushes.Black, xx, yy)

                InjiTop = InjiTop + 3.5
                W = "枠：基礎仕様が基本と違う場合表示　斜め壁は省略"
                xx = i + 12
                yy = InjiTop - wsize.Height / 2
                g.DrawString(W, font1, Brushes.Black, xx, yy)

                InjiTop = InjiTop + 3.5
                W = "　　有開口壁等で符号が無くても基礎仕様が違えば枠を表示"
                xx = i + 12
                yy = InjiTop - wsize.Height / 2
                g.DrawString(W, font1, Brushes.Black, xx, yy)

            Else
                W = "①1"
                wsize = g.MeasureString(W, font1, 5000, stringF1)
                xx = i
                yy = InjiTop - wsize.Height / 2
                g.DrawString(W, font1, Brushes.Black, xx, yy)
                W = "１番目：壁仕様　２番目：接合部仕様"
                xx = i + 12
                yy = InjiTop - wsize.Height / 2
                g.DrawString(W, font1, Brushes.Black, xx, yy)

            End If

        Else
            '================================================================================


            If MMkai = 1 Then


                ' For any TaiShindan other than 1, the sample code has five positions, and the
                ' explanation covers the opening and deterioration digits.
                W = "①1111"
                wsize = g.MeasureString(W, font1, 5000, stringF1)
                xx = i
                yy = InjiTop - wsize.Height / 2
                g.DrawString(W, font1, Brushes.Black, xx, yy)
                pen1.Width = 0.1
                point1(1) = i - 0.5 : point1(2) = InjiTop - wsize.Height / 2 - 0.5
                point1(3) = i + wsize.Width + 0.5 : point1(4) = InjiTop + wsize.Height / 2 + 0.5
                g.DrawLine(pen1, point1(1), point1(2), point1(3), point1(2))
                g.DrawLine(pen1, point1(1), point1(4), point1(3), point1(4))
                g.DrawLine(pen1, point1(1), point1(2), point1(1), point1(4))
                g.DrawLine(pen1, point1(3), point1(2), point1(3), point1(4))
                W = "１番目：壁仕様　２番目：接合部仕様"
                xx = i + 12
                yy = InjiTop - wsize.Height / 2
                g.DrawString(W, font1, Brushes.Black, xx, yy)
                InjiTop = InjiTop + 3.5
                W = "３番目４番目：開口仕様　５番目：劣化度"
                xx = i + 12
                yy = InjiTop - wsize.Height / 2
                g.DrawString(W, font1, Brushes.Black, xx, yy)

                InjiTop = InjiTop + 3.5
                W = "枠：基礎仕様が基本と違う場合表示　斜め壁は省略"
                xx = i + 12
                yy = InjiTop - wsize.Height / 2
                g.DrawString(W, font1, Brushes.Black, xx, yy)

                InjiTop = InjiTop + 3.5
                W = "　　有開口壁等で符号が無くても基礎仕様が違えば枠を表示"
                xx = i + 12
                yy = InjiTop - wsize.Height / 2
                g.DrawString(W, font1, Brushes.Black, xx, yy)

            Else
                '１階以外
                W = "①1111"
                ' Floors other than the first get the sample without a frame box and without the
                ' lines on framed codes.
                wsize = g.MeasureString(W, font1, 5000, stringF1)
                xx = i
                yy = InjiTop - wsize.Height / 2
                g.DrawString(W, font1, Brushes.Black, xx, yy)
                W = "１番目：壁仕様　２番目：接合部仕様"
                xx = i + 12
                yy = InjiTop - wsize.Height / 2
                g.DrawString(W, font1, Brushes.Black, xx, yy)
                InjiTop = InjiTop + 3.5
                W = "３番目４番目：開口仕様　５番目：劣化度"
                xx = i + 12
                yy = InjiTop - wsize.Height / 2
                g.DrawString(W, font1, Brushes.Black, xx, yy)


            End If
        End If

        '================================================================================


        '================================================================================
        If KanaKeisanCHK = 0 Then '筋かい必要判定閾値

            pen1.Width = 0.3
            ' A gap of 4.5 separates the code key from the symbol list; the symbol entries below
            ' are 3.5 apart.
            InjiTop = InjiTop + 4.5
            W = "片筋かい"
            wsize = g.MeasureString(W, font1, 5000, stringF1)
            xx = i + 12
            yy = InjiTop - wsize.Height / 2
            g.DrawString(W, font1, Brushes.Black, xx, yy)
            ' With KanaKeisanCHK 0, the single-brace symbol is a circle of diameter 2 centred at
            ' (i + 3, InjiTop).
            g.DrawEllipse(pen1, i + 2, InjiTop - 1, 2, 2)
        Else
            pen1.Width = 0.3
            InjiTop = InjiTop + 4.5
            W = "片筋かい (例　左：柱脚 右：柱頭)"
            wsize = g.MeasureString(W, font1, 5000, stringF1)
            xx = i + 12
            yy = InjiTop - wsize.Height / 2
            g.DrawString(W, font1, Brushes.Black, xx, yy)
            ' Otherwise the single brace is drawn as a triangle 2 high pointing right, from x = i
            ' + 2 to i + 4.
            g.DrawLine(pen1, i + 4, InjiTop, i + 2, InjiTop + 1)
            g.DrawLine(pen1, i + 4, InjiTop, i + 2, InjiTop - 1)
            g.DrawLine(pen1, i + 2, InjiTop - 1, i + 2, InjiTop + 1)
        End If
        If KanaKeisanCHK = 0 Then '筋かい必要判定閾値

            pen1.Width = 0.3
            InjiTop = InjiTop + 3.5
            W = "たすき掛筋かい"
            wsize = g.MeasureString(W, font1, 5000, stringF1)
            xx = i + 12
            yy = InjiTop - wsize.Height / 2
            g.DrawString(W, font1, Brushes.Black, xx, yy)
            ' The cross-brace symbol is an X of four strokes meeting at (i + 3, InjiTop).
            g.DrawLine(pen1, i + 3, InjiTop, i + 2, InjiTop + 1)
            g.DrawLine(pen1, i + 3, InjiTop, i + 2, InjiTop - 1)
            g.DrawLine(pen1, i + 3, InjiTop, i + 4, InjiTop + 1)
            g.DrawLine(pen1, i + 3, InjiTop, i + 4, InjiTop - 1)
        Else
            pen1.Width = 0.3
            InjiTop = InjiTop + 3.5
            W = "たすき掛筋かい"
            wsize = g.MeasureString(W, font1, 5000, stringF1)
            xx = i + 12
            yy = InjiTop - wsize.Height / 2
            g.DrawString(W, font1, Brushes.Black, xx, yy)
            ' In this mode the cross brace is two triangles tip to tip at i + 3, closed by
            ' vertical bars at i + 2 and i + 4.
            g.DrawLine(pen1, i + 3, InjiTop, i + 2, InjiTop + 1)
            g.DrawLine(pen1, i + 3, InjiTop, i + 2, InjiTop - 1)
            g.DrawLine(pen1, i + 2, InjiTop - 1, i + 2, InjiTop + 1)
            g.DrawLine(pen1, i + 3, InjiTop, i + 4, InjiTop + 1)
            g.DrawLine(pen1, i + 3, InjiTop, i + 4, InjiTop - 1)
            g.DrawLine(pen1, i + 4, InjiTop - 1, i + 4, InjiTop + 1)

        End If
        If KanaKeisanCHK = 1 Then '筋かい必要判定閾値

            ' With KanaKeisanCHK 1, the rows of the current floor (column 8) are scanned for a row
            ' with type 4 in column 0 and 0 in column 20. If the wall spec that the row points to
            ' names either listed brace, the circle and X symbols are added with those labels.
            ' Exit For keeps it to one pair of entries.
            For k = 1 To LineCount
                If Val(CadData(k, 8)) = MMkai And Val(CadData(k, 0)) = 4 And Val(CadData(k, 20)) = 0 Then
                    ' The KabeYoso row is the value in column 9 minus 1; for example, a 3 reads
                    ' KabeYoso(2, 1).
                    If InStr(KabeYoso(Val(CadData(k, 9)) - 1, 1), "鉄筋9φ") > 0 OrElse InStr(KabeYoso(Val(CadData(k, 9)) - 1, 1), "15*90") > 0 Then
                        '鉄筋9φ又は15*90の筋かいがある場合
                        pen1.Width = 0.3
                        InjiTop = InjiTop + 3.5
                        W = "片筋かい（鉄筋9φ又は15*90）"
                        wsize = g.MeasureString(W, font1, 5000, stringF1)
                        xx = i + 12
                        yy = InjiTop - wsize.Height / 2
                        g.DrawString(W, font1, Brushes.Black, xx, yy)
                        g.DrawEllipse(pen1, i + 2, InjiTop - 1, 2, 2)

                        pen1.Width = 0.3
                        InjiTop = InjiTop + 3.5
                        W = "たすき掛筋かい（鉄筋9φ又は15*90）"
                        wsize = g.MeasureString(W, font1, 5000, stringF1)
                        xx = i + 12
                        yy = InjiTop - wsize.Height / 2
                        g.DrawString(W, font1, Brushes.Black, xx, yy)
                        g.DrawLine(pen1, i + 3, InjiTop, i + 2, InjiTop + 1)
                        g.DrawLine(pen1, i + 3, InjiTop, i + 2, InjiTop - 1)
                        g.DrawLine(pen1, i + 3, InjiTop, i + 4, InjiTop + 1)
                        g.DrawLine(pen1, i + 3, InjiTop, i + 4, InjiTop - 1)
                        Exit For
                    End If
                End If
            Next k

        End If

        ' Any CadData row with 201 in column 0, on any floor since no floor test is made, adds one
        ' wall-mounted damper entry. Its symbol is a diamond from i to i + 6, 2 high.
        For k = 1 To LineCount
            If CadData(k, 0) = 201 Then
                '制震金具がある場合
                pen1.Width = 0.1
                InjiTop = InjiTop + 3.5
                W = "制震金具（壁取付タイプ）"
                wsize = g.MeasureString(W, font1, 5000, stringF1)
                xx = i + 12
                yy = InjiTop - wsize.Height / 2
                g.DrawString(W, font1, Brushes.Black, xx, yy)
                g.DrawLine(pen1, i + 6, InjiTop, i + 3, InjiTop + 1)
                g.DrawLine(pen1, i + 6, InjiTop, i + 3, InjiTop - 1)
                g.DrawLine(pen1, i + 0, InjiTop, i + 3, InjiTop + 1)
                g.DrawLine(pen1, i + 0, InjiTop, i + 3, InjiTop - 1)
                Exit For
            End If
        Next k
        ' A row with 200 in column 0 adds the joint-type entry, a downward triangle 3 wide and 1.5
        ' high. The pen width is not set here, so it is 0.1 if the 201 entry was drawn and 0.3
        ' otherwise.
        For k = 1 To LineCount
            If CadData(k, 0) = 200 Then
                '制震金具がある場合
                InjiTop = InjiTop + 3.5
                W = "制震金具（仕口タイプ）"
                wsize = g.MeasureString(W, font1, 5000, stringF1)
                xx = i + 12
                yy = InjiTop - wsize.Height / 2
                g.DrawString(W, font1, Brushes.Black, xx, yy)
                point1(1) = i + 1.5 : point1(2) = InjiTop - 0.75
                point1(3) = i + 4.5 : point1(4) = InjiTop - 0.75
                g.DrawLine(pen1, point1(1), point1(2), point1(3), point1(4))
                point1(1) = i + 1.5 : point1(2) = InjiTop - 0.75
                point1(3) = i + 3 : point1(4) = InjiTop + 0.75
                g.DrawLine(pen1, point1(1), point1(2), point1(3), point1(4))
                point1(1) = i + 4.5 : point1(2) = InjiTop - 0.75
                point1(3) = i + 3 : point1(4) = InjiTop + 0.75
                g.DrawLine(pen1, point1(1), point1(2), point1(3), point1(4))
                Exit For
            End If
        Next k


        '================================================================================

        HeimenNo = 1

        ' Disposes the last font, the pen, the brush and the StringFormat. The Graphics object
        ' belongs to the caller and is left open.
        font1.Dispose()
        pen1.Dispose()
        brush1.Dispose()
        stringF1.Dispose()

        Exit Sub

    End Sub

End Class
