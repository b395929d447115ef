' Draws the title bands and legend notes for three kinds of printed page onto a Graphics set to
' millimetre units. Each procedure draws a 180 mm wide, 10 mm high band at PLeft and PTop. When
' HokokusyoBango is 2 the band is a pair of horizontal rules around a 12 pt left-set title;
' otherwise it is a grey boxed band around a 16 pt centred title. The procedures share the running
' vertical position InjiTop, the band top InjiWW1 and the text buffer W with the rest of the
' class. The floor-plan and horizontal-diaphragm legends then place a small note below the band,
' or at a fixed page position.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '印字開始位置

    Private Sub 劣化平面図凡例作図Ａ３(ByVal g As System.Drawing.Graphics)

        ' Draws the deterioration floor-plan header for the floor in MMkai, then the unit note,
        ' then a renovation note when that floor has a matching CAD record.
        Dim LL(1) As Object
        Dim LL1(1) As Object

        'ペン
        Dim myPen As New System.Drawing.Pen(System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Black))
        'ブラシ
        Dim myBrush As New System.Drawing.SolidBrush(System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Black))
        ' フォントの設定
        Dim FontPoint As Single = 9
        ' The font is rebuilt at each size change, and the old font is disposed first. Only the
        ' font held at the end of the procedure is disposed there.
        Dim MyFont As New System.Drawing.Font(Module1.InsatuFont, FontPoint, FontStyle.Regular)

        Dim PntAry(2) As System.Drawing.Point
        PntAry(0) = New System.Drawing.Point(-3000, -3000)
        PntAry(1) = New System.Drawing.Point(-1000, -3000)
        PntAry(2) = New System.Drawing.Point(-2500, -500)
        Dim newPoints() As Point = PntAry
        Dim dataX(4) As Single
        Dim Sp As System.Drawing.StringFormat
        Dim MySize As SizeF
        Dim X, Y As Single
        Sp = New StringFormat

        ' From here on every coordinate and length is in millimetres, so 180 is the band width and
        ' 10 is its height.
        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter

        If HokokusyoBango = 2 Then
            myPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)    '罫線（横線）

            FontPoint = 12
            MyFont.Dispose()
            MyFont = New System.Drawing.Font(InsatuFont, FontPoint, FontStyle.Regular)
            ' Only MMkai values of 1, 2 or 3 assign W here. Any other value leaves W holding
            ' whatever text it had before this call.
            If MMkai = 1 Then W = "□　劣化　１階平面図　□"
            If MMkai = 2 Then W = "□　劣化　２階平面図　□"
            If MMkai = 3 Then W = "□　劣化　３階平面図　□"

            MySize = g.MeasureString(W, MyFont, 5000, Sp)
            X = PLeft + 5
            ' Centres the text vertically in the 10 mm band. For example, a text height of 6 gives
            ' Y = InjiTop + 2, so the text spans InjiTop + 2 to InjiTop + 8.
            Y = InjiTop + 5 - MySize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, X, Y)
            InjiTop = InjiTop + 10
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)    '罫線（横線）
        Else
            myPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            ' Sets the band fill to a light grey, converted from an OLE RGB value, before the
            ' rectangle is filled.
            myBrush.Color = System.Drawing.ColorTranslator.FromOle(RGB(208, 208, 208))
            dataX(1) = PLeft
            dataX(2) = InjiTop
            dataX(3) = 180
            dataX(4) = 10
            g.FillRectangle(myBrush, dataX(1), dataX(2), dataX(3), dataX(4))
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)    '罫線（横線）

            FontPoint = 16
            MyFont.Dispose()
            MyFont = New System.Drawing.Font(InsatuFont, FontPoint, FontStyle.Regular)
            If MMkai = 1 Then W = "劣化　１階平面図"
            If MMkai = 2 Then W = "劣化　２階平面図"
            If MMkai = 3 Then W = "劣化　３階平面図"
            MySize = g.MeasureString(W, MyFont, 5000, Sp)
            ' Centres the title horizontally. For example, a measured width of 60 gives X = PLeft
            ' + 60, which leaves 60 mm on each side.
            X = PLeft + (180 - MySize.Width) / 2
            Y = InjiTop + 5 - MySize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, X, Y)
            InjiTop = InjiTop + 10
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)    '罫線（横線）

            ' These two vertical rules join the band top (InjiWW1) to the band bottom (InjiTop)
            ' and close the box. The HokokusyoBango 2 style leaves its ends open.
            g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)   '罫線（縦線）
            g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)   '罫線（縦線）
        End If

        Dim iii As Integer
        iii = 0

        ' Sets iii to 1 at the first CAD row whose column 8 equals MMkai, column 0 equals 4 and
        ' column 24 equals 1, then stops scanning. If no row matches, or LineCount is 0, iii stays
        ' 0 and no renovation note is drawn.
        For i As Integer = 1 To LineCount
            If Val(CadData(i, 8)) = MMkai And Val(CadData(i, 0)) = 4 Then
                If Val(CadData(i, 24)) = 1 Then
                    iii = 1
                    Exit For
                End If
            End If
        Next

        FontPoint = 9
        MyFont.Dispose()
        MyFont = New System.Drawing.Font(InsatuFont, FontPoint, FontStyle.Regular)

        ' Places the unit note 3 mm below the band. Y then centres the text on that line.
        InjiTop = InjiTop + 3.0
        W = "( 長さの単位：㎜ )"
        MySize = g.MeasureString(W, MyFont, 5000, Sp)
        ' Right-aligns the note so that it ends 15 mm short of the band's right edge. For example,
        ' a width of 25 gives X = PLeft + 140.
        X = (PLeft + 165) - MySize.Width
        Y = InjiTop - MySize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, X, Y)

        FontPoint = 9
        MyFont.Dispose()
        MyFont = New System.Drawing.Font(InsatuFont, FontPoint, FontStyle.Regular)

        myPen.Width = 0.2

        Dim GG As Object
        ' Sets the note's absolute left position. With PrOffsetX at 3, GG is 302; at 5 it is 300,
        ' the same as the Else value.
        If PrOffsetX <= 5 Then
            GG = 305 - PrOffsetX
        Else
            GG = 300
        End If

        ' When MM is 1 and KonKozoWarimasi is 1.2, the renovation note is skipped even if a
        ' matching record was found.
        If MM = 1 And KonKozoWarimasi = 1.2 Then
        Else
            If iii <> 0 Then
                W = "＊"
                ' The height of the asterisk is measured, and W is then replaced. The note is
                ' centred vertically on InjiTop using that asterisk height.
                MySize = g.MeasureString(W, MyFont, 5000, Sp)
                W = "改：劣化の改修"
                X = GG + 10
                Y = InjiTop - MySize.Height / 2
                g.DrawString(W, MyFont, Brushes.Black, X, Y)
            End If
        End If

        ' Leaves HeimenNo at 5 after every call, whichever title style ran.
        HeimenNo = 5

        myPen.Dispose()
        myBrush.Dispose()
        MyFont.Dispose()

    End Sub

    Private Sub 水平構面凡例(ByVal g As System.Drawing.Graphics)

        ' Draws the horizontal-diaphragm header for the layer chosen by MMkai, the unit note, and
        ' a note about the circled numbers. The note is placed at a position that depends on the
        ' scale and damper settings.
        Dim LL(1) As Object
        Dim LL1(1) As Object

        'ペン
        Dim myPen As New System.Drawing.Pen(System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Black))
        'ブラシ
        Dim myBrush As New System.Drawing.SolidBrush(System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Black))
        ' フォントの設定
        Dim FontPoint As Single = 9
        Dim MyFont As New System.Drawing.Font(Module1.InsatuFont, FontPoint, FontStyle.Regular)

        Dim PntAry(2) As System.Drawing.Point
        PntAry(0) = New System.Drawing.Point(-3000, -3000)
        PntAry(1) = New System.Drawing.Point(-1000, -3000)
        PntAry(2) = New System.Drawing.Point(-2500, -500)
        Dim newPoints() As Point = PntAry
        Dim dataX(4) As Single
        Dim Sp As System.Drawing.StringFormat
        Dim MySize As SizeF
        Dim X, Y As Single
        Sp = New StringFormat

        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter

        If HokokusyoBango = 2 Then
            myPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)    '罫線（横線）

            FontPoint = 12
            MyFont.Dispose()
            MyFont = New System.Drawing.Font(InsatuFont, FontPoint, FontStyle.Regular)
            ' MMkai 1, 2 and 3 map to the 2nd, 3rd and 4th layer titles. Any other value leaves W
            ' unchanged.
            If MMkai = 1 Then W = "□　２層 水平構面図　□"
            If MMkai = 2 Then W = "□　３層 水平構面図　□"
            If MMkai = 3 Then W = "□　４層 水平構面図　□"

            MySize = g.MeasureString(W, MyFont, 5000, Sp)
            X = PLeft + 5
            Y = InjiTop + 5 - MySize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, X, Y)
            InjiTop = InjiTop + 10
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)    '罫線（横線）
        Else
            myPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            myBrush.Color = System.Drawing.ColorTranslator.FromOle(RGB(208, 208, 208))
            dataX(1) = PLeft
            dataX(2) = InjiTop
            dataX(3) = 180
            dataX(4) = 10
            g.FillRectangle(myBrush, dataX(1), dataX(2), dataX(3), dataX(4))
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)    '罫線（横線）

            FontPoint = 16
            MyFont.Dispose()
            MyFont = New System.Drawing.Font(InsatuFont, FontPoint, FontStyle.Regular)
            If MMkai = 1 Then W = "２層 水平構面図"
            If MMkai = 2 Then W = "３層 水平構面図"
            If MMkai = 3 Then W = "４層 水平構面図"
            MySize = g.MeasureString(W, MyFont, 5000, Sp)
            X = PLeft + (180 - MySize.Width) / 2
            Y = InjiTop + 5 - MySize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, X, Y)
            InjiTop = InjiTop + 10
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)    '罫線（横線）

            g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)   '罫線（縦線）
            g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)   '罫線（縦線）
        End If

        FontPoint = 9
        MyFont.Dispose()
        MyFont = New System.Drawing.Font(InsatuFont, FontPoint, FontStyle.Regular)

        InjiTop = InjiTop + 3.0
        W = "( 長さの単位：㎜ )"
        MySize = g.MeasureString(W, MyFont, 5000, Sp)
        X = (PLeft + 165) - MySize.Width
        Y = InjiTop - MySize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, X, Y)


        ' The circled-number note uses 10.5 pt, which is larger than the 9 pt unit note.
        FontPoint = 10.5
        MyFont.Dispose()
        MyFont = New System.Drawing.Font(InsatuFont, FontPoint, FontStyle.Regular)
        myPen.Width = 0.2


        Dim GG As Object
        Dim HH As Object
        ' GG and HH are absolute page coordinates. For example, with HeimenBairitu 1, DanperUMUchk
        ' False and PrOffsetX 2, GG is 58 and HH is PTop + 195. With any other HeimenBairitu and
        ' PrOffsetX 8, GG is 300 and HH is PTop + 30.
        If HeimenBairitu = 1 Then
            If DanperUMUchk = False Then
                If PrOffsetX <= 5 Then
                    GG = 60 - PrOffsetX
                Else
                    GG = 55
                End If
                HH = PTop + 195
            Else
                If PrOffsetX <= 5 Then
                    GG = 22 - PrOffsetX
                Else
                    GG = 17
                End If
                HH = PTop + 195

            End If
        Else
            If PrOffsetX <= 5 Then
                GG = 305 - PrOffsetX
            Else
                GG = 300
            End If
            HH = PTop + 30
        End If

        W = "＊"
        MySize = g.MeasureString(W, MyFont, 5000, Sp)
        ' InjiTop is overwritten with HH + 3.5 rather than advanced from the band, so the note
        ' ignores where the unit note was drawn. In the first example above, the text starts at X
        ' = 68 and is centred on PTop + 198.5.
        InjiTop = HH + 3.5
        W = "丸数字は水平構面番号を示す"
        X = GG + 10
        Y = InjiTop - MySize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, X, Y)

        myPen.Dispose()
        myBrush.Dispose()
        MyFont.Dispose()

    End Sub

    Private Sub 水平構面仕様凡例(ByVal g As System.Drawing.Graphics)

        'ペン
        Dim myPen As New System.Drawing.Pen(System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Black))
        'ブラシ
        Dim myBrush As New System.Drawing.SolidBrush(System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Black))
        ' フォントの設定
        Dim FontPoint As Single = 9
        ' Draws only the title band for the horizontal-diaphragm specification page. The title
        ' does not depend on MMkai.
        Dim MyFont As New System.Drawing.Font(Module1.InsatuFont, FontPoint, FontStyle.Regular)

        Dim PntAry(2) As System.Drawing.Point
        PntAry(0) = New System.Drawing.Point(-3000, -3000)
        PntAry(1) = New System.Drawing.Point(-1000, -3000)
        PntAry(2) = New System.Drawing.Point(-2500, -500)
        Dim newPoints() As Point = PntAry
        Dim dataX(4) As Single
        Dim Sp As System.Drawing.StringFormat
        Dim MySize As SizeF
        Dim X, Y As Single
        Sp = New StringFormat

        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter

        If HokokusyoBango = 2 Then
            myPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)    '罫線（横線）

            FontPoint = 12
            MyFont.Dispose()
            MyFont = New System.Drawing.Font(InsatuFont, FontPoint, FontStyle.Regular)
            W = "□　水平構面の仕様　□"

            MySize = g.MeasureString(W, MyFont, 5000, Sp)
            X = PLeft + 5
            Y = InjiTop + 5 - MySize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, X, Y)
            InjiTop = InjiTop + 10
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)    '罫線（横線）
        Else
            myPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            myBrush.Color = System.Drawing.ColorTranslator.FromOle(RGB(208, 208, 208))
            dataX(1) = PLeft
            dataX(2) = InjiTop
            dataX(3) = 180
            dataX(4) = 10
            g.FillRectangle(myBrush, dataX(1), dataX(2), dataX(3), dataX(4))
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)    '罫線（横線）

            FontPoint = 16
            MyFont.Dispose()
            MyFont = New System.Drawing.Font(InsatuFont, FontPoint, FontStyle.Regular)
            W = "水 平 構 面 の 仕 様"
            MySize = g.MeasureString(W, MyFont, 5000, Sp)
            X = PLeft + (180 - MySize.Width) / 2
            Y = InjiTop + 5 - MySize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, X, Y)
            InjiTop = InjiTop + 10
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)    '罫線（横線）

            g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)   '罫線（縦線）
            g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)   '罫線（縦線）
        End If

        ' After either style, InjiTop is left at PTop + 10, the bottom of the band, ready for
        ' whatever is drawn next.
        myPen.Dispose()
        myBrush.Dispose()
        MyFont.Dispose()

    End Sub

End Class
