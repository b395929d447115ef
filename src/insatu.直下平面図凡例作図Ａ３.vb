' Draws the legend block for the A3 under-floor plan sheet: a header band titled for the floor in
' MMkai, then a ruled table with the wall under-ratios in X and Y, the column under-ratio when
' shown, and keys explaining the plan's colors. Everything is placed from the page origin
' PLeft/PTop and from a table reference point WW1/WW2 that shifts with PrOffsetX. HokokusyoBango =
' 2 gives a plain left-aligned title between two rules; any other value gives a grey, centered,
' side-framed title. TaiShindanKOHO = 3 drops the column entries and shrinks the table from four
' rows to two. The shared field InjiTop serves as a vertical cursor and is left at the midline of
' the last row drawn.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports System


Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Coordinates are in whatever page unit g already uses. The pen, brush, font and StringFormat
    ''' are created and disposed here, but g itself is never disposed.
    ''' </summary>
    Private Sub 直下平面図凡例作図Ａ３(g As Graphics)

        Dim myPen As Pen = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim MyBrush As New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Myfont As Single = 9
        Dim MyFont1 As New Font(InsatuFont, Myfont, FontStyle.Regular)
        Dim X, Y As Single
        Dim StringF As New StringFormat
        Dim SizeF As SizeF
        Dim WW1, WW2 As Object
        Dim myArrow() As Point = {New Point(-3000, -3000), New Point(-1000, -3000), New Point(-2500, -500)}
        Dim Aryf(4) As Single
        Dim fData(1) As Object
        Dim fFormat(1) As Object

        '■□■□■□■□■□凡例■□■□■□■□■□'

        If HokokusyoBango = 2 Then

            'Ｘ 直交左端線
            myPen.Width = 0.3
            ' InjiTop starts at the page top and moves down 10 once the title band is drawn.
            InjiTop = PTop
            InjiWW1 = InjiTop
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            '3階１階 耐力壁・柱直下判定図
            Myfont = 12                                                             'フォントサイズ
            ' The old font is disposed before each replacement, so only one Font created here is
            ' held at a time.
            MyFont1.Dispose()
            MyFont1 = New Font(InsatuFont, Myfont, FontStyle.Regular)
            ' Only floors 2 and 3 set a title, so any other MMkai leaves W holding its earlier
            ' value.
            If MMkai = 2 Then
                W = "□　２階 耐力壁・柱直下判定図　□"
            End If
            If MMkai = 3 Then
                W = "□　３階 耐力壁・柱直下判定図　□"
            End If

            SizeF = g.MeasureString(W, MyFont1, 5000, StringF)                      '文字設定
            X = PLeft + 5
            ' Subtracting half the measured height centers the text on InjiTop + 5, which is the
            ' middle of the 10-tall band between the two rules.
            Y = InjiTop + 5 - SizeF.Height / 2
            g.DrawString(W, MyFont1, Brushes.Black, X, Y)


            InjiTop = InjiTop + 10
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        Else
            'Ｘ 直交左端線
            myPen.Width = 0.3
            InjiTop = PTop
            ' InjiWW1 stores the band's top so the frame sides drawn below can span from it down
            ' to the advanced InjiTop.
            InjiWW1 = InjiTop
            ' The grey fill is painted first, so the rule and the title drawn afterwards appear on
            ' top of it.
            MyBrush.Color = System.Drawing.ColorTranslator.FromOle(RGB(208, 208, 208))
            Aryf(1) = PLeft
            Aryf(2) = InjiTop
            Aryf(3) = 180
            Aryf(4) = 10
            g.FillRectangle(MyBrush, Aryf(1), Aryf(2), Aryf(3), Aryf(4))
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            '3階１階 耐力壁・柱直下判定図
            Myfont = 16                                                             'フォントサイズ
            MyFont1.Dispose()
            MyFont1 = New Font(InsatuFont, Myfont, FontStyle.Regular)
            If MMkai = 2 Then
                W = "２階 耐力壁・柱直下判定図"
            End If
            If MMkai = 3 Then
                W = "３階 耐力壁・柱直下判定図"
            End If
            SizeF = g.MeasureString(W, MyFont1, 5000, StringF)                      '文字設定
            ' This centers the title in the 180-wide band. For example, a measured width of 100
            ' starts the text at PLeft + 40, which leaves 40 on each side.
            X = PLeft + (180 - SizeF.Width) / 2
            Y = InjiTop + 5 - SizeF.Height / 2
            g.DrawString(W, MyFont1, Brushes.Black, X, Y)
            InjiTop = InjiTop + 10
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            '外枠
            g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        End If

        ' The table below uses 9-point text whichever title style was drawn.
        Myfont = 9                                                             'フォントサイズ
        MyFont1.Dispose()
        MyFont1 = New Font(InsatuFont, Myfont, FontStyle.Regular)

        myPen.Width = 0.2
        ' WW1 is the table's horizontal reference. Offsets up to 5 move it left one for one (0
        ' gives 263, 5 gives 258), and larger offsets are held at 258, so both branches agree at
        ' 5.
        If PrOffsetX <= 5 Then
            WW1 = 263 - PrOffsetX   'イメージの中心Ｘ位置     ← 直下平面図Ｘ１はＸ方向直下率値の中央値
        Else
            WW1 = 258
        End If


        ' WW2 is the table's top rule, and every row is 6 tall.
        WW2 = PTop + 2          'イメージの中心Ｙ位置

        ' Five rules make four rows spanning WW1 - 60 to WW1 + 120, the same 180 width as the
        ' header. The verticals at -28, +63 and the doubled +30/+31 line split the table into
        ' label and value cells in two halves.
        If TaiShindanKOHO <> 3 Then
            'Ｘ 直下率 座標
            For i As Integer = 0 To 4
                g.DrawLine(myPen, WW1 - 60, WW2 + i * 6, WW1 + 120, WW2 + i * 6)
            Next
            'Ｘ 直下率 座標
            g.DrawLine(myPen, WW1 - 60, WW2, WW1 - 60, WW2 + 24)
            'Ｘ 直下率
            g.DrawLine(myPen, WW1 - 28, WW2, WW1 - 28, WW2 + 24)
            'Ｘ 直下率
            g.DrawLine(myPen, WW1 + 30, WW2, WW1 + 30, WW2 + 24)
            'Ｘ 直下率
            g.DrawLine(myPen, WW1 + 31, WW2, WW1 + 31, WW2 + 24)
            'Ｘ 直下率
            g.DrawLine(myPen, WW1 + 63, WW2, WW1 + 63, WW2 + 24)

            ''Ｘ 直交座標（不足率）
            g.DrawLine(myPen, WW1 + 120, WW2, WW1 + 120, WW2 + 24)
        Else
            'Ｘ 直下率 座標
            For i As Integer = 0 To 2
                ' With TaiShindanKOHO = 3, three rules give two rows, 12 tall in all, and the
                ' column dividers stay the same.
                g.DrawLine(myPen, WW1 - 60, WW2 + i * 6, WW1 + 120, WW2 + i * 6)
            Next
            'Ｘ 直下率 座標
            g.DrawLine(myPen, WW1 - 60, WW2, WW1 - 60, WW2 + 12)
            'Ｘ 直下率
            g.DrawLine(myPen, WW1 - 28, WW2, WW1 - 28, WW2 + 12)
            'Ｘ 直下率
            g.DrawLine(myPen, WW1 + 30, WW2, WW1 + 30, WW2 + 12)
            'Ｘ 直下率
            g.DrawLine(myPen, WW1 + 31, WW2, WW1 + 31, WW2 + 12)
            'Ｘ 直下率
            g.DrawLine(myPen, WW1 + 63, WW2, WW1 + 63, WW2 + 12)

            ''Ｘ 直交座標（不足率）
            g.DrawLine(myPen, WW1 + 120, WW2, WW1 + 120, WW2 + 12)
        End If

        ' WW2 + 3 is the midline of the first 6-tall row, and each later row adds 6.
        InjiTop = WW2 + 3
        W = "耐力壁直下率"
        SizeF = g.MeasureString(W, MyFont1, 3000, StringF)       '文字設定
        ' Labels start 3 inside their cell's left divider (-60 becomes -57), and the same inset
        ' appears at +33 and +65.
        X = WW1 - 57
        Y = InjiTop - SizeF.Height / 2
        g.DrawString(W, MyFont1, Brushes.Black, X, Y)

        ' Ratios are indexed by floor minus one, so MMkai = 2 reads element 1. Format gives two
        ' decimals, so 0.85 becomes "X方向 0.85", eight characters, which the next line pads with
        ' two leading spaces to ten.
        W = "X方向 " & Format(TyokaKabeRituX(MMkai - 1), "0.00")
        W = Space(10 - Len(W)) & W
        SizeF = g.MeasureString(W, MyFont1, 1000, StringF)       '文字設定
        ' Subtracting the measured width right-aligns the value so it ends at WW1 - 7.
        X = (WW1 - 7) - SizeF.Width
        Y = InjiTop - SizeF.Height / 2
        g.DrawString(W, MyFont1, Brushes.Black, X, Y)
        ' Y
        W = "Y方向 " & Format(TyokaKabeRituY(MMkai - 1), "0.00")
        W = Space(10 - Len(W)) & W
        SizeF = g.MeasureString(W, MyFont1, 1000, StringF)       '文字設定
        ' The Y value ends at WW1 + 20, so both ratios share the cell between the -28 and +30
        ' dividers.
        X = (WW1 + 20) - SizeF.Width
        Y = InjiTop - SizeF.Height / 2
        g.DrawString(W, MyFont1, Brushes.Black, X, Y)

        If TaiShindanKOHO <> 3 Then
            '柱 直下率
            W = "柱 直 下 率"
            SizeF = g.MeasureString(W, MyFont1, 1000, StringF)       '文字設定
            ' The column ratio label sits in the right half, 2 past the doubled divider.
            X = WW1 + 33
            Y = InjiTop - SizeF.Height / 2
            g.DrawString(W, MyFont1, Brushes.Black, X, Y)

            W = Format(TyokaHasiraRitu(MMkai - 1), "0.00")
            W = Space(10 - Len(W)) & W
            SizeF = g.MeasureString(W, MyFont1, 1000, StringF)       '文字設定
            ' The column ratio is right-aligned the same way, ending at WW1 + 81.
            X = (WW1 + 81) - SizeF.Width
            Y = InjiTop - SizeF.Height / 2
            g.DrawString(W, MyFont1, Brushes.Black, X, Y)

            '------------------------------------
            '柱・壁凡例　Ｘ方向
            '------------------------------------
            InjiTop = InjiTop + 6
            'Ｘ 
            W = "グレー色柱・壁"                                                  'Ｘタイトル
            SizeF = g.MeasureString(W, MyFont1, 1000, StringF)      '文字設定
            ' Rows two to four pair each color key with its meaning. Keys go at WW1 - 57 and WW1 +
            ' 33, and their meanings go at WW1 - 25 and WW1 + 65.
            X = WW1 - 57
            Y = InjiTop - SizeF.Height / 2
            g.DrawString(W, MyFont1, Brushes.Black, X, Y)

            W = "階下の柱・壁を示す"                                              'Ｘタイトル
            SizeF = g.MeasureString(W, MyFont1, 1000, StringF)      '文字設定
            X = WW1 - 25
            Y = InjiTop - SizeF.Height / 2
            g.DrawString(W, MyFont1, Brushes.Black, X, Y)

            InjiTop = InjiTop + 6
            ' In the red and blue rows, the column key fills the left half and the wall key fills
            ' the right half of the same row.
            W = "赤色柱"                                                          'Ｘタイトル
            SizeF = g.MeasureString(W, MyFont1, 1000, StringF)      '文字設定
            X = WW1 - 57
            Y = InjiTop - SizeF.Height / 2
            g.DrawString(W, MyFont1, Brushes.Black, X, Y)

            W = "当階の柱で、階下に柱がない場合"                                  'Ｘタイトル
            SizeF = g.MeasureString(W, MyFont1, 1000, StringF)      '文字設定
            X = WW1 - 25
            Y = InjiTop - SizeF.Height / 2
            g.DrawString(W, MyFont1, Brushes.Black, X, Y)
            W = "赤色壁"                                                          'Ｘタイトル
            SizeF = g.MeasureString(W, MyFont1, 1000, StringF)      '文字設定
            X = WW1 + 33
            Y = InjiTop - SizeF.Height / 2
            g.DrawString(W, MyFont1, Brushes.Black, X, Y)

            W = "当階の壁で、階下に壁がない場合"                                  'Ｘタイトル
            SizeF = g.MeasureString(W, MyFont1, 1000, StringF)      '文字設定
            X = WW1 + 65
            Y = InjiTop - SizeF.Height / 2
            g.DrawString(W, MyFont1, Brushes.Black, X, Y)

            InjiTop = InjiTop + 6
            W = "青色柱"                                                          'Ｘタイトル
            SizeF = g.MeasureString(W, MyFont1, 1000, StringF)      '文字設定
            X = WW1 - 57
            Y = InjiTop - SizeF.Height / 2
            g.DrawString(W, MyFont1, Brushes.Black, X, Y)

            W = "当階の柱で、階下に柱がある場合"                                  'Ｘタイトル
            SizeF = g.MeasureString(W, MyFont1, 1000, StringF)      '文字設定
            X = WW1 - 25
            Y = InjiTop - SizeF.Height / 2
            g.DrawString(W, MyFont1, Brushes.Black, X, Y)
            W = "青色壁"                                                          'Ｘタイトル
            SizeF = g.MeasureString(W, MyFont1, 1000, StringF)      '文字設定
            X = WW1 + 33
            Y = InjiTop - SizeF.Height / 2
            g.DrawString(W, MyFont1, Brushes.Black, X, Y)

            W = "当階の壁で、階下に壁がある場合"                                  'Ｘタイトル
            SizeF = g.MeasureString(W, MyFont1, 1000, StringF)      '文字設定
            X = WW1 + 65
            Y = InjiTop - SizeF.Height / 2
            g.DrawString(W, MyFont1, Brushes.Black, X, Y)

        Else
            'Ｘ 
            W = "グレー色柱・壁"                                                  'Ｘタイトル
            SizeF = g.MeasureString(W, MyFont1, 1000, StringF)      '文字設定
            ' With no column entries, the grey key moves into the right half of the first row,
            ' beside the wall ratios, and the single remaining row holds the red and blue wall
            ' keys.
            X = WW1 + 33
            Y = InjiTop - SizeF.Height / 2
            g.DrawString(W, MyFont1, Brushes.Black, X, Y)

            W = "階下の柱・壁を示す"                                              'Ｘタイトル
            SizeF = g.MeasureString(W, MyFont1, 1000, StringF)      '文字設定
            X = WW1 + 65
            Y = InjiTop - SizeF.Height / 2
            g.DrawString(W, MyFont1, Brushes.Black, X, Y)
            'Ｘ 
            InjiTop = InjiTop + 6
            ' Red wall goes on the left and blue wall on the right, using the same x positions as
            ' the four-row layout.
            W = "赤色壁"                                                          'Ｘタイトル
            SizeF = g.MeasureString(W, MyFont1, 1000, StringF)      '文字設定
            X = WW1 - 57
            Y = InjiTop - SizeF.Height / 2
            g.DrawString(W, MyFont1, Brushes.Black, X, Y)

            W = "当階の壁で、階下に壁がない場合"                                  'Ｘタイトル
            SizeF = g.MeasureString(W, MyFont1, 1000, StringF)      '文字設定
            X = WW1 - 25
            Y = InjiTop - SizeF.Height / 2
            g.DrawString(W, MyFont1, Brushes.Black, X, Y)
            'Ｘ 
            W = "青色壁"                                                          'Ｘタイトル
            SizeF = g.MeasureString(W, MyFont1, 1000, StringF)      '文字設定
            X = WW1 + 33
            Y = InjiTop - SizeF.Height / 2
            g.DrawString(W, MyFont1, Brushes.Black, X, Y)

            W = "当階の壁で、階下に壁がある場合"                                  'Ｘタイトル
            SizeF = g.MeasureString(W, MyFont1, 1000, StringF)      '文字設定
            X = WW1 + 65
            Y = InjiTop - SizeF.Height / 2
            g.DrawString(W, MyFont1, Brushes.Black, X, Y)

        End If

        ' These are disposed only once all text is drawn, because MyFont1 and StringF are used up
        ' to the last DrawString.
        MyFont1.Dispose()
        StringF.Dispose()
        MyBrush.Dispose()
        myPen.Dispose()

    End Sub

End Class
