' Draws the heading band that tops each of three printed legend tables (wall specifications,
' damping hardware and floor area) on a Graphics whose unit each method switches to millimetres.
' All three use one layout: a band 180 mm wide and 10 mm tall at PLeft and PTop. When
' HokokusyoBango is 2 the band is a plain ruled heading; otherwise it is a grey, boxed, centred
' heading. The methods share state through fields rather than parameters: they read PTop and
' PLeft, W holds the text being drawn, InjiWW1 keeps the band's top, and InjiTop is left at PTop +
' 10 so later drawing can continue below the band. The wall routine also adds a right-aligned note
' whose limit depends on TaiShindan.
Partial Public Class insatu
    Inherits Form

    '以下　国交省関連凡例
    Private Sub 壁仕様凡例(ByVal g As Graphics)
        ' Draws the wall-specification heading and then an 8 pt note below it. The pen, brush,
        ' font and StringFormat are created here and disposed at the end of the call.
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim InsatuFontSize As Single
        Dim myFont As Font
        InsatuFontSize = 9
        myFont = New Font(Module1.InsatuFont, InsatuFontSize, FontStyle.Regular)

        Dim dPoint(2) As Point
        Dim InjiLeft, MojiTop As Single
        Dim sf = New StringFormat()
        Dim sz As SizeF
        dPoint(0) = New Point(-3000, -3000)
        dPoint(1) = New Point(-1000, -3000)
        dPoint(2) = New Point(-2500, -500)
        Dim p As Point() = dPoint

        Dim Draw(4) As Single

        ' The unit must be set before any MeasureString call, because sizes come back in page
        ' units and the layout arithmetic below treats sz as millimetres.
        g.PageUnit = GraphicsUnit.Millimeter                                    '座標をmmに設定
        ' Report layout 2 gets an unfilled heading with only top and bottom rules and a
        ' left-aligned title; every other value takes the grey boxed style.
        If HokokusyoBango = 2 Then
            myPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            '① 塗りつぶし無し　報告書2用
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            InsatuFontSize = 12
            ' The previous font is disposed before it is replaced, so each swap releases its
            ' handle.
            myFont.Dispose()
            myFont = New Font(Module1.InsatuFont, InsatuFontSize, FontStyle.Regular)
            W = "□　壁仕様一覧　□"
            sz = g.MeasureString(W, myFont, 5000, sf)
            InjiLeft = PLeft + 5
            ' Centres the text vertically in the 10 mm band: with a measured height of 6 mm,
            ' MojiTop = InjiTop + 2, so the text spans InjiTop + 2 to InjiTop + 8.
            MojiTop = InjiTop + 5 - sz.Height / 2
            g.DrawString(W, myFont, Brushes.Black, InjiLeft, MojiTop) '印刷実行

            ' Moves InjiTop to the band's bottom edge, which is where anything drawn afterwards
            ' starts.
            InjiTop = InjiTop + 10
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        Else


            myPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            ' Light grey fill for the heading band, painted before the rules and text so they stay
            ' visible on top of it.
            myBrush.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
            Draw(1) = PLeft ' x座標
            Draw(2) = InjiTop ' ｙ座標
            Draw(3) = 180    '幅
            Draw(4) = 10        '高さ
            g.FillRectangle(myBrush, Draw(1), Draw(2), Draw(3), Draw(4))
            '① 塗りつぶしあり終わり
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            InsatuFontSize = 16
            myFont.Dispose()
            myFont = New Font(Module1.InsatuFont, InsatuFontSize, FontStyle.Regular)
            W = "壁　仕　様　一　覧"
            sz = g.MeasureString(W, myFont, 5000, sf)
            ' Centres the title horizontally within the 180 mm width: a title 60 mm wide starts at
            ' PLeft + 60.
            InjiLeft = PLeft + (180 - sz.Width) / 2
            MojiTop = InjiTop + 5 - sz.Height / 2
            g.DrawString(W, myFont, Brushes.Black, InjiLeft, MojiTop) '印刷実行


            InjiTop = InjiTop + 10
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            ' The side rules run from InjiWW1, the band's saved top, down to the new InjiTop,
            ' closing the box.
            g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        End If
        ' Both branches reach this point with InjiTop at PTop + 10, so the note is placed the same
        ' way in either layout.
        InsatuFontSize = 8
        myFont.Dispose()
        myFont = New Font(Module1.InsatuFont, InsatuFontSize, FontStyle.Regular)
        ' TaiShindan selects the cap quoted in the note: 10 kN for 1, 14 kN for 2.
        If TaiShindan = 1 Then
            W = "※基準耐力の合計が、10kNを超える場合は、10kNとする"
        End If
        If TaiShindan = 2 Then
            W = "※基準耐力の合計が、14kNを超える場合は、14kNとする"
        End If
        sz = g.MeasureString(W, myFont, 5000, sf)
        ' Right-aligns the note 2 mm inside the band's right edge: a note 90 mm wide starts at
        ' PLeft + 88.
        InjiLeft = PLeft + 178 - sz.Width
        MojiTop = InjiTop + 5 - sz.Height / 2
        g.DrawString(W, myFont, Brushes.Black, InjiLeft, MojiTop) '印刷実行
        myFont.Dispose()
        myPen.Dispose()
        myBrush.Dispose()
        sf.Dispose()

    End Sub
    ''' <summary>
    ''' Draws the same heading as the wall routine, with the damping-hardware title and no note
    ''' underneath.
    ''' </summary>
    Private Sub 制震金具凡例(ByVal g As Graphics)
        '以下　国交省関連凡例
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim InsatuFontSize As Single
        Dim myFont As Font
        InsatuFontSize = 9
        myFont = New Font(Module1.InsatuFont, InsatuFontSize, FontStyle.Regular)

        Dim dPoint(2) As Point
        Dim InjiLeft, MojiTop As Single
        Dim sf = New StringFormat()
        Dim sz As SizeF
        dPoint(0) = New Point(-3000, -3000)
        dPoint(1) = New Point(-1000, -3000)
        dPoint(2) = New Point(-2500, -500)
        Dim p As Point() = dPoint

        Dim Draw(4) As Single

        ' Set before measuring, so the widths used for centring are in millimetres.
        g.PageUnit = GraphicsUnit.Millimeter                                    '座標をmmに設定
        ' A value of 2 again selects the plain, left-aligned heading without fill or side rules.
        If HokokusyoBango = 2 Then
            myPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            '① 塗りつぶし無し　報告書2用
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            InsatuFontSize = 12
            myFont.Dispose()
            myFont = New Font(Module1.InsatuFont, InsatuFontSize, FontStyle.Regular)
            W = "□　制震金具一覧　□"
            sz = g.MeasureString(W, myFont, 5000, sf)
            InjiLeft = PLeft + 5
            MojiTop = InjiTop + 5 - sz.Height / 2
            g.DrawString(W, myFont, Brushes.Black, InjiLeft, MojiTop) '印刷実行

            ' InjiTop ends at PTop + 10, the bottom of the heading band, in this branch and in the
            ' one below.
            InjiTop = InjiTop + 10
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        Else


            myPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            myBrush.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
            Draw(1) = PLeft ' x座標
            Draw(2) = InjiTop ' ｙ座標
            Draw(3) = 180    '幅
            Draw(4) = 10        '高さ
            g.FillRectangle(myBrush, Draw(1), Draw(2), Draw(3), Draw(4))
            '① 塗りつぶしあり終わり
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            InsatuFontSize = 16
            myFont.Dispose()
            myFont = New Font(Module1.InsatuFont, InsatuFontSize, FontStyle.Regular)
            W = "制　震　金　具　一　覧"
            sz = g.MeasureString(W, myFont, 5000, sf)
            ' Same centring rule as the wall heading: PLeft plus half of the width left over after
            ' the title.
            InjiLeft = PLeft + (180 - sz.Width) / 2
            MojiTop = InjiTop + 5 - sz.Height / 2
            g.DrawString(W, myFont, Brushes.Black, InjiLeft, MojiTop) '印刷実行


            InjiTop = InjiTop + 10
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            ' The vertical rules reuse InjiWW1 as the band's top, so it must be saved before
            ' InjiTop is advanced.
            g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        End If
        ' Only the last font created is still undisposed here; earlier ones were released at each
        ' swap.
        myFont.Dispose()
        myPen.Dispose()
        myBrush.Dispose()
        sf.Dispose()
    End Sub

    ''' <summary>
    ''' Draws the same heading pattern for the floor-area legend and leaves InjiTop at the band's
    ''' bottom for the rows that follow.
    ''' </summary>
    Private Sub 床面積凡例(ByVal g As Graphics)
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim InsatuFontSize As Single
        Dim myFont As Font
        InsatuFontSize = 9
        myFont = New Font(Module1.InsatuFont, InsatuFontSize, FontStyle.Regular)

        Dim dPoint(2) As Point
        Dim InjiLeft, MojiTop As Single
        Dim sf = New StringFormat()
        Dim sz As SizeF
        dPoint(0) = New Point(-3000, -3000)
        dPoint(1) = New Point(-1000, -3000)
        dPoint(2) = New Point(-2500, -500)
        Dim p As Point() = dPoint

        Dim Draw(4) As Single

        g.PageUnit = GraphicsUnit.Millimeter                                    '座標をmmに設定
        ' Layout 2 draws only the two horizontal rules and a left-aligned 12 pt title 5 mm in from
        ' PLeft.
        If HokokusyoBango = 2 Then
            myPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            '① 塗りつぶし無し　報告書2用
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            InsatuFontSize = 12
            myFont.Dispose()
            myFont = New Font(Module1.InsatuFont, InsatuFontSize, FontStyle.Regular)
            W = "□　床　面　積　□"
            sz = g.MeasureString(W, myFont, 5000, sf)
            InjiLeft = PLeft + 5
            MojiTop = InjiTop + 5 - sz.Height / 2
            g.DrawString(W, myFont, Brushes.Black, InjiLeft, MojiTop) '印刷実行

            ' Advancing by the fixed 10 mm band height keeps this heading the same size as the
            ' other two legends.
            InjiTop = InjiTop + 10
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        Else


            myPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            myBrush.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
            Draw(1) = PLeft ' x座標
            Draw(2) = InjiTop ' ｙ座標
            Draw(3) = 180    '幅
            Draw(4) = 10        '高さ
            g.FillRectangle(myBrush, Draw(1), Draw(2), Draw(3), Draw(4))
            '① 塗りつぶしあり終わり
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            InsatuFontSize = 16
            myFont.Dispose()
            myFont = New Font(Module1.InsatuFont, InsatuFontSize, FontStyle.Regular)
            W = "床　面　積"
            sz = g.MeasureString(W, myFont, 5000, sf)
            ' Centred in the 180 mm band; a title 40 mm wide would start at PLeft + 70.
            InjiLeft = PLeft + (180 - sz.Width) / 2
            MojiTop = InjiTop + 5 - sz.Height / 2
            g.DrawString(W, myFont, Brushes.Black, InjiLeft, MojiTop) '印刷実行


            ' Bottom rule at the band's lower edge; the two side rules that follow complete the
            ' box.
            InjiTop = InjiTop + 10
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        End If
        ' Releases the drawing objects created at the top of the method.
        myFont.Dispose()
        myPen.Dispose()
        myBrush.Dispose()
        sf.Dispose()
    End Sub


End Class
