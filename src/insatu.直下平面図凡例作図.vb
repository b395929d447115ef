' Draws the title band and the legend table for the floor plan that checks which load-bearing
' walls and columns stand over ones on the floor below, on a Graphics surface measured in
' millimetres. It shares class-level state with the rest of the form: it reads PTop, PLeft, MMkai
' and the ratio arrays, and it overwrites W, InjiTop and InjiWW1. The title is drawn first, in one
' of two styles chosen by HokokusyoBango. The legend is then placed by HeimenBairitu, DanperUMUchk
' and PrOffsetX. Its grid is drawn before the text rows, and each row is centred between two grid
' lines by advancing InjiTop in 6 mm steps.
Partial Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub 直下平面図凡例作図(ByVal g As Drawing.Graphics)
        Dim p2(1), p3(1) As Object
        ' The pen and brush start black. The brush is recoloured grey only in the banded-title
        ' branch, and both are disposed at the end.
        Dim myPen As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim mybrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim otherFont As Font = New Font(InsatuFont, 9, FontStyle.Regular)
        Dim SpringPen2() As Point

        Dim Hbrush(4) As Single

        Dim p3pt(2) As Point
        p3pt(0) = New Point(-3000, -3000)
        p3pt(1) = New Point(-1000, -3000)
        p3pt(2) = New Point(-2500, -500)

        SpringPen2 = p3pt

        Dim ix As Integer
        Dim stfmt As New StringFormat()
        Dim MojiSize As SizeF
        Dim MojiPointX, MojiPointY As Single
        Dim HanreiX, HanreiY As Object

        ' Every width, offset and font-free coordinate below is in millimetres because of this
        ' setting. An example is the 180 mm band width.
        g.PageUnit = GraphicsUnit.Millimeter

        ' Style 2 draws a left-aligned 12 pt title bracketed by two rules 10 mm apart. Any other
        ' value draws a grey 10 mm band with a centred 16 pt title and a closed border.
        If HokokusyoBango = 2 Then
            myPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            otherFont.Dispose()
            otherFont = New Font(InsatuFont, 12, FontStyle.Regular)
            ' W is set only when MMkai is 2 or 3. For any other floor it keeps whatever text the
            ' class field already held.
            If MMkai = 2 Then W = "□　２階 耐力壁・柱直下判定図　□"
            If MMkai = 3 Then W = "□　３階 耐力壁・柱直下判定図　□"
            MojiSize = g.MeasureString(W, otherFont, 5000, stfmt)
            MojiPointX = PLeft + 5
            ' Adding 5 and subtracting half the text height centres the text vertically in the 10
            ' mm band between the two rules.
            MojiPointY = InjiTop + 5 - MojiSize.Height / 2
            g.DrawString(W, otherFont, Brushes.Black, MojiPointX, MojiPointY)
            ' InjiTop advances past the band, and InjiWW1 keeps the band's top edge.
            InjiTop = InjiTop + 10
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        Else

            myPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            ' The grey fill is painted before the lines and text so that it does not cover them.
            mybrush.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
            Hbrush(1) = PLeft
            Hbrush(2) = InjiTop
            Hbrush(3) = 180
            Hbrush(4) = 10
            g.FillRectangle(mybrush, Hbrush(1), Hbrush(2), Hbrush(3), Hbrush(4))
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            otherFont.Dispose()
            otherFont = New Font(InsatuFont, 16, FontStyle.Regular)

            If MMkai = 2 Then W = "２階 耐力壁・柱直下判定図"
            If MMkai = 3 Then W = "３階 耐力壁・柱直下判定図"
            MojiSize = g.MeasureString(W, otherFont, 5000, stfmt)
            ' Centres the title horizontally in the 180 mm band. For example, an 80 mm wide title
            ' starts at PLeft + 50.
            MojiPointX = PLeft + (180 - MojiSize.Width) / 2
            MojiPointY = InjiTop + 5 - MojiSize.Height / 2
            g.DrawString(W, otherFont, Brushes.Black, MojiPointX, MojiPointY)
            InjiTop = InjiTop + 10
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            ' The side borders join the band's top edge, saved in InjiWW1, to its bottom edge in
            ' InjiTop.
            g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        End If

        ' Both title branches leave a large font in otherFont, so it is replaced with the 9 pt
        ' legend font.
        otherFont.Dispose()
        otherFont = New Font(InsatuFont, 9, FontStyle.Regular)
        otherFont.Dispose()
        otherFont = New Font(InsatuFont, 9, FontStyle.Regular)
        myPen.Width = 0.2
        ' When HeimenBairitu is 1, the legend sits 195 mm below PTop. It is further left when
        ' DanperUMUchk is set. Otherwise it sits near the top at about X = 300.
        If HeimenBairitu = 1 Then
            If DanperUMUchk = False Then
                ' The legend shifts left by PrOffsetX only up to 5 mm. For example, an offset of 3
                ' gives X = 57, while an offset of 8 stays at 55.
                If PrOffsetX <= 5 Then
                    HanreiX = 60 - PrOffsetX
                Else
                    HanreiX = 55
                End If
                HanreiY = PTop + 195
            Else
                If PrOffsetX <= 5 Then
                    HanreiX = 22 - PrOffsetX
                Else
                    HanreiX = 17
                End If
                HanreiY = PTop + 195
            End If
        Else
            If PrOffsetX <= 5 Then
                HanreiX = 305 - PrOffsetX
            Else
                HanreiX = 300
            End If
            HanreiY = PTop + 30
        End If

        ' Eight horizontal lines spaced 6 mm apart make seven rows. These hold the wall ratio, the
        ' column ratio and five colour keys, and the row count must match the text rows drawn
        ' further down.
        If TaiShindanKOHO <> 3 Then
            '直下図凡例
            '*****柱の例を示す
            For ix = 1 To 8
                g.DrawLine(myPen, HanreiX, HanreiY + ix * 6, HanreiX + 90, HanreiY + ix * 6)
            Next
            ' Three vertical lines split the table into columns at 0, 32 and 90 mm. The label
            ' column ends at 32.
            g.DrawLine(myPen, HanreiX, HanreiY + 6, HanreiX, HanreiY + 48)
            g.DrawLine(myPen, HanreiX + 32, HanreiY + 6, HanreiX + 32, HanreiY + 48)
            g.DrawLine(myPen, HanreiX + 90, HanreiY + 6, HanreiX + 90, HanreiY + 48)
        Else
            '***** 当階柱
            For ix = 1 To 5
                ' In this mode there are five lines and four rows: the wall ratio plus three wall
                ' colour keys.
                g.DrawLine(myPen, HanreiX, HanreiY + ix * 6, HanreiX + 90, HanreiY + ix * 6)
            Next
            g.DrawLine(myPen, HanreiX, HanreiY + 6, HanreiX, HanreiY + 30)
            g.DrawLine(myPen, HanreiX + 32, HanreiY + 6, HanreiX + 32, HanreiY + 30)
            g.DrawLine(myPen, HanreiX + 90, HanreiY + 6, HanreiX + 90, HanreiY + 30)
        End If

        ' Starting at HanreiY + 3 and adding 6 gives HanreiY + 9. That is midway between the first
        ' two grid lines at +6 and +12, so each row's text is centred in its cell.
        InjiTop = HanreiY + 3

        '耐力壁直下率
        InjiTop = InjiTop + 6
        W = "耐力壁直下率"
        MojiSize = g.MeasureString(W, otherFont, 1000, stfmt)
        MojiPointX = HanreiX + 3
        MojiPointY = InjiTop - MojiSize.Height / 2
        g.DrawString(W, otherFont, Brushes.Black, MojiPointX, MojiPointY)

        ' The ratio arrays are indexed by floor minus one, so MMkai = 2 reads element 1. Values
        ' are formatted to two decimals.
        W = "X方向 " & Format(TyokaKabeRituX(MMkai - 1), "0.00")
        ' Pads the text on the left to ten characters before measuring it.
        W = Space(10 - Len(W)) & W
        MojiSize = g.MeasureString(W, otherFont, 1000, stfmt)
        ' Subtracting the measured width right-aligns the X value so that it ends at HanreiX + 53.
        MojiPointX = HanreiX + 53 - MojiSize.Width
        MojiPointY = InjiTop - MojiSize.Height / 2
        g.DrawString(W, otherFont, Brushes.Black, MojiPointX, MojiPointY)

        W = "Y方向 " & Format(TyokaKabeRituY(MMkai - 1), "0.00")
        W = Space(10 - Len(W)) & W
        MojiSize = g.MeasureString(W, otherFont, 1000, stfmt)
        ' The Y value is right-aligned to end at HanreiX + 80, which puts it in the same row
        ' beside the X value.
        MojiPointX = HanreiX + 80 - MojiSize.Width
        MojiPointY = InjiTop - MojiSize.Height / 2
        g.DrawString(W, otherFont, Brushes.Black, MojiPointX, MojiPointY)

        ' This condition must match the one that chose the grid size. Otherwise the text rows
        ' would not line up with the drawn rows.
        If TaiShindanKOHO <> 3 Then
            '柱直下
            InjiTop = InjiTop + 6
            W = "柱 直 下 率"
            MojiSize = g.MeasureString(W, otherFont, 1000, stfmt)
            MojiPointX = HanreiX + 3
            MojiPointY = InjiTop - MojiSize.Height / 2
            g.DrawString(W, otherFont, Brushes.Black, MojiPointX, MojiPointY)
            ' The column ratio has no direction prefix and is right-aligned at the same 53 mm edge
            ' as the X wall ratio.
            W = Format(TyokaHasiraRitu(MMkai - 1), "0.00")
            W = Space(10 - Len(W)) & W
            MojiSize = g.MeasureString(W, otherFont, 1000, stfmt)
            MojiPointX = HanreiX + 53 - MojiSize.Width
            MojiPointY = InjiTop - MojiSize.Height / 2
            g.DrawString(W, otherFont, Brushes.Black, MojiPointX, MojiPointY)

            InjiTop = InjiTop + 6
            ' Each colour key puts its label at HanreiX + 3 and its explanation at HanreiX + 35,
            ' just right of the 32 mm divider.
            W = "グレー色柱・壁"
            MojiSize = g.MeasureString(W, otherFont, 1000, stfmt)
            MojiPointX = HanreiX + 3
            MojiPointY = InjiTop - MojiSize.Height / 2
            g.DrawString(W, otherFont, Brushes.Black, MojiPointX, MojiPointY)
            W = "階下の柱・壁を示す"
            MojiSize = g.MeasureString(W, otherFont, 1000, stfmt)
            ' The explanation is left-aligned rather than measured for alignment. Its width is
            ' measured only to find the height used for vertical centring.
            MojiPointX = HanreiX + 35
            MojiPointY = InjiTop - MojiSize.Height / 2
            g.DrawString(W, otherFont, Brushes.Black, MojiPointX, MojiPointY)

            InjiTop = InjiTop + 6
            W = "赤色柱"
            MojiSize = g.MeasureString(W, otherFont, 1000, stfmt)
            MojiPointX = HanreiX + 3
            MojiPointY = InjiTop - MojiSize.Height / 2
            g.DrawString(W, otherFont, Brushes.Black, MojiPointX, MojiPointY)
            W = "当階の柱で、階下に柱がない場合"
            MojiSize = g.MeasureString(W, otherFont, 1000, stfmt)
            MojiPointX = HanreiX + 35
            MojiPointY = InjiTop - MojiSize.Height / 2
            g.DrawString(W, otherFont, Brushes.Black, MojiPointX, MojiPointY)

            InjiTop = InjiTop + 6
            W = "赤色壁"
            MojiSize = g.MeasureString(W, otherFont, 1000, stfmt)
            MojiPointX = HanreiX + 3
            MojiPointY = InjiTop - MojiSize.Height / 2
            g.DrawString(W, otherFont, Brushes.Black, MojiPointX, MojiPointY)
            W = "当階の壁で、階下に壁がない場合"
            MojiSize = g.MeasureString(W, otherFont, 1000, stfmt)
            MojiPointX = HanreiX + 35
            MojiPointY = InjiTop - MojiSize.Height / 2
            g.DrawString(W, otherFont, Brushes.Black, MojiPointX, MojiPointY)

            InjiTop = InjiTop + 6
            W = "青色柱"
            MojiSize = g.MeasureString(W, otherFont, 1000, stfmt)
            MojiPointX = HanreiX + 3
            MojiPointY = InjiTop - MojiSize.Height / 2
            g.DrawString(W, otherFont, Brushes.Black, MojiPointX, MojiPointY)
            W = "当階の柱で、階下に柱がある場合"
            MojiSize = g.MeasureString(W, otherFont, 1000, stfmt)
            MojiPointX = HanreiX + 35
            MojiPointY = InjiTop - MojiSize.Height / 2
            g.DrawString(W, otherFont, Brushes.Black, MojiPointX, MojiPointY)

            InjiTop = InjiTop + 6
            W = "青色壁"
            MojiSize = g.MeasureString(W, otherFont, 1000, stfmt)
            MojiPointX = HanreiX + 3
            MojiPointY = InjiTop - MojiSize.Height / 2
            g.DrawString(W, otherFont, Brushes.Black, MojiPointX, MojiPointY)
            W = "当階の壁で、階下に壁がある場合"
            MojiSize = g.MeasureString(W, otherFont, 1000, stfmt)
            MojiPointX = HanreiX + 35
            MojiPointY = InjiTop - MojiSize.Height / 2
            g.DrawString(W, otherFont, Brushes.Black, MojiPointX, MojiPointY)
        Else
            ' Without the column rows, the three wall keys move up to fill rows two to four of the
            ' five-line grid.
            InjiTop = InjiTop + 6
            W = "グレー色壁"
            MojiSize = g.MeasureString(W, otherFont, 1000, stfmt)
            MojiPointX = HanreiX + 3
            MojiPointY = InjiTop - MojiSize.Height / 2
            g.DrawString(W, otherFont, Brushes.Black, MojiPointX, MojiPointY)
            W = "階下の壁を示す"
            MojiSize = g.MeasureString(W, otherFont, 1000, stfmt)
            MojiPointX = HanreiX + 35
            MojiPointY = InjiTop - MojiSize.Height / 2
            g.DrawString(W, otherFont, Brushes.Black, MojiPointX, MojiPointY)

            InjiTop = InjiTop + 6
            W = "赤色壁"
            MojiSize = g.MeasureString(W, otherFont, 1000, stfmt)
            MojiPointX = HanreiX + 3
            MojiPointY = InjiTop - MojiSize.Height / 2
            g.DrawString(W, otherFont, Brushes.Black, MojiPointX, MojiPointY)
            W = "当階の壁で、階下に壁がない場合"
            MojiSize = g.MeasureString(W, otherFont, 1000, stfmt)
            MojiPointX = HanreiX + 35
            MojiPointY = InjiTop - MojiSize.Height / 2
            g.DrawString(W, otherFont, Brushes.Black, MojiPointX, MojiPointY)

            InjiTop = InjiTop + 6
            W = "青色壁"
            MojiSize = g.MeasureString(W, otherFont, 1000, stfmt)
            MojiPointX = HanreiX + 3
            MojiPointY = InjiTop - MojiSize.Height / 2
            g.DrawString(W, otherFont, Brushes.Black, MojiPointX, MojiPointY)
            W = "当階の壁で、階下に壁がある場合"
            MojiSize = g.MeasureString(W, otherFont, 1000, stfmt)
            MojiPointX = HanreiX + 35
            MojiPointY = InjiTop - MojiSize.Height / 2
            g.DrawString(W, otherFont, Brushes.Black, MojiPointX, MojiPointY)
        End If

        ' The font, brush and pen are created in this method and released here. InjiTop is left at
        ' the last legend row for the shared class state.
        otherFont.Dispose()
        mybrush.Dispose()
        myPen.Dispose()
    End Sub
End Class
