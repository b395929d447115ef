' Draws the cautions section of a printed report onto a Graphics surface in millimetres, as a 180
' mm wide block starting at PTop from PLeft. It draws a 10 mm title band, then a separate bordered
' box of fixed notice paragraphs laid out one line at a time. The shared InjiTop field is the
' vertical cursor: each step moves it down, and it ends at the bottom edge of the box. InjiWW1
' holds the top of the current band or box so its side borders can be drawn once the bottom is
' known. HokokusyoBango chooses between the two title styles.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub 注意事項出力(ByVal g As System.Drawing.Graphics)
        ' RGB builds an OLE colour value and ColorTranslator.FromOle turns it into a Color, so
        ' this pen draws in black.
        Dim pn As New Pen(ColorTranslator.FromOle(RGB(&H0, &H0, &H0)))
        ' This brush is used only for the grey title fill. All text is drawn with Brushes.Black
        ' instead.
        Dim bn As New SolidBrush(ColorTranslator.FromOle(RGB(&H0, &H0, &H0)))
        Dim fsiz As Single
        fsiz = 9
        Dim fn As New Font(InsatuFont, fsiz, FontStyle.Regular)
        Dim X As Single
        Dim Y As Single
        Dim strfmt As New StringFormat
        Dim sizef As SizeF
        Dim hani(4) As Single

        g.PageUnit = GraphicsUnit.Millimeter

        ' When HokokusyoBango is 2, the title is a plain 12 pt heading indented 5 mm, with rules
        ' above and below only. Any other value gives a grey-filled, centred 16 pt title with a
        ' full border.
        If HokokusyoBango = 2 Then
            pn.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)
            fsiz = 12
            ' Each font is disposed before the variable is pointed at a new size, so only the last
            ' font is left to dispose at the end.
            fn.Dispose()
            fn = New Font(InsatuFont, fsiz, FontStyle.Regular)
            W = "□　注意事項　□"
            sizef = g.MeasureString(W, fn, 5000, strfmt)
            X = PLeft + 5
            ' Subtracting half the measured height centres the text on InjiTop+5, the middle of
            ' the 10 mm band.
            Y = InjiTop + 5 - sizef.Height / 2
            g.DrawString(W, fn, Brushes.Black, X, Y)
            InjiTop = InjiTop + 10
            g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)
        Else
            pn.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            ' RGB(&HD0, &HD0, &HD0) is a light grey. The fill is drawn before the lines and text
            ' so they stay visible on top of it.
            bn.Color = ColorTranslator.FromOle(RGB(&HD0, &HD0, &HD0))
            hani(1) = PLeft : hani(2) = InjiTop : hani(3) = 180 : hani(4) = 10
            g.FillRectangle(bn, hani(1), hani(2), hani(3), hani(4))
            g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)
            fsiz = 16
            fn.Dispose()
            fn = New Font(InsatuFont, fsiz, FontStyle.Regular)
            W = "注　意　事　項"
            sizef = g.MeasureString(W, fn, 5000, strfmt)
            ' This centres the title across the 180 mm width. For example, a title 60 mm wide gets
            ' X = PLeft + (180 − 60) / 2 = PLeft + 60.
            X = PLeft + (180 - sizef.Width) / 2
            Y = InjiTop + 5 - sizef.Height / 2
            g.DrawString(W, fn, Brushes.Black, X, Y)
            InjiTop = InjiTop + 10
            g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(pn, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(pn, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        End If
        pn.Width = 0.3
        ' A 5 mm gap separates the title band from the notice box. InjiWW1 is reset here so the
        ' closing side borders start at this box's top.
        InjiTop = InjiTop + 5
        InjiWW1 = InjiTop
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)
        fsiz = 10.5
        fn.Dispose()
        fn = New Font(InsatuFont, fsiz, FontStyle.Regular)
        W = "＊"
        ' The height is measured once from a single character and reused for every line. This
        ' gives all lines the same vertical offset, whatever their content.
        sizef = g.MeasureString(W, fn, 5000, strfmt)
        W = "　この診断は大規模な地震に対して木造住宅がどの程度の安全性があるかを判定する"
        ' Each Y centres a line on InjiTop. The first line is 6 mm below the box top, lines within
        ' a paragraph are 5 mm apart, and a new paragraph is 9 mm down.
        InjiTop = InjiTop + 6
        X = PLeft + 16
        Y = InjiTop - sizef.Height / 2
        g.DrawString(W, fn, Brushes.Black, X, Y)
        W = "ものです。「倒壊する可能性がある」、「倒壊する可能性が高い」と判定された場合"
        InjiTop = InjiTop + 5
        X = PLeft + 16
        Y = InjiTop - sizef.Height / 2
        g.DrawString(W, fn, Brushes.Black, X, Y)
        W = "は補強改修等の対策を講じる必要があります。"
        InjiTop = InjiTop + 5
        X = PLeft + 16
        Y = InjiTop - sizef.Height / 2
        g.DrawString(W, fn, Brushes.Black, X, Y)
        W = "　また、「倒壊しない」、「一応倒壊しない」と判定された場合は、住宅に被害がな"
        InjiTop = InjiTop + 9
        X = PLeft + 16
        Y = InjiTop - sizef.Height / 2
        g.DrawString(W, fn, Brushes.Black, X, Y)
        W = "いということではなく、建物に損傷を受けることはあっても、倒壊して人命が失われ"
        InjiTop = InjiTop + 5
        X = PLeft + 16
        Y = InjiTop - sizef.Height / 2
        g.DrawString(W, fn, Brushes.Black, X, Y)
        W = "るほどの被害は受けないという意味です。"
        InjiTop = InjiTop + 5
        X = PLeft + 16
        Y = InjiTop - sizef.Height / 2
        g.DrawString(W, fn, Brushes.Black, X, Y)
        W = "  また、この診断は住宅の工事が良好に行われ、かつ、適切に維持管理されていて部"
        InjiTop = InjiTop + 9
        X = PLeft + 16
        Y = InjiTop - sizef.Height / 2
        g.DrawString(W, fn, Brushes.Black, X, Y)
        W = "分的な欠陥がないことを前提としていますので、総合判定が高くても部分的な欠陥が"
        InjiTop = InjiTop + 5
        X = PLeft + 16
        Y = InjiTop - sizef.Height / 2
        g.DrawString(W, fn, Brushes.Black, X, Y)
        W = "ある場合はその補修等の検討が必要となります｡"
        InjiTop = InjiTop + 5
        X = PLeft + 16
        Y = InjiTop - sizef.Height / 2
        g.DrawString(W, fn, Brushes.Black, X, Y)
        W = "　この診断は国土交通省による「木造住宅の耐震診断と補強方法」の一般診断法に基"
        InjiTop = InjiTop + 9
        X = PLeft + 16
        Y = InjiTop - sizef.Height / 2
        g.DrawString(W, fn, Brushes.Black, X, Y)
        W = "づくもので、充分信頼できるものですが、あくまで安全性を判断する目安であり、倒"
        InjiTop = InjiTop + 5
        X = PLeft + 16
        Y = InjiTop - sizef.Height / 2
        g.DrawString(W, fn, Brushes.Black, X, Y)
        W = "壊しないことを保証するものではありません。"
        InjiTop = InjiTop + 5
        X = PLeft + 16
        Y = InjiTop - sizef.Height / 2
        g.DrawString(W, fn, Brushes.Black, X, Y)
        W = "  なお、一般診断法に基づく調査の結果、耐震補強の必要性が高いと判断される建築"
        InjiTop = InjiTop + 5
        X = PLeft + 16
        Y = InjiTop - sizef.Height / 2
        g.DrawString(W, fn, Brushes.Black, X, Y)
        W = "物については、より詳細な調査に基づき補強の必要性の最終的な判断を行うことがで"
        InjiTop = InjiTop + 5
        X = PLeft + 16
        Y = InjiTop - sizef.Height / 2
        g.DrawString(W, fn, Brushes.Black, X, Y)
        W = "きる精密診断法による調査をすることをお勧めします｡ "
        InjiTop = InjiTop + 5
        X = PLeft + 16
        Y = InjiTop - sizef.Height / 2
        g.DrawString(W, fn, Brushes.Black, X, Y)
        W = "　また、図面などの資料が無く、建物の状況が十分に把握できない場合は、推計に基"
        InjiTop = InjiTop + 9
        X = PLeft + 16
        Y = InjiTop - sizef.Height / 2
        g.DrawString(W, fn, Brushes.Black, X, Y)
        W = "づき診断を行いますので、診断結果は幅を持ってとらえてください。"
        InjiTop = InjiTop + 5
        X = PLeft + 16
        Y = InjiTop - sizef.Height / 2
        g.DrawString(W, fn, Brushes.Black, X, Y)
        W = "　また、特定の地震に対する判定ではありませんので、震源地からの距離など、地震"
        InjiTop = InjiTop + 9
        X = PLeft + 16
        Y = InjiTop - sizef.Height / 2
        g.DrawString(W, fn, Brushes.Black, X, Y)
        W = "により影響は異なります。"
        InjiTop = InjiTop + 5
        X = PLeft + 16
        Y = InjiTop - sizef.Height / 2
        g.DrawString(W, fn, Brushes.Black, X, Y)
        W = "　この診断は、あくまで、建物自体を対象としたものでありますが、兵庫県南部地震"
        InjiTop = InjiTop + 9
        X = PLeft + 16
        Y = InjiTop - sizef.Height / 2
        g.DrawString(W, fn, Brushes.Black, X, Y)
        W = "でも建物は無事でありながら家具の転倒などによる犠牲者も多数でましたので、建物"
        InjiTop = InjiTop + 5
        X = PLeft + 16
        Y = InjiTop - sizef.Height / 2
        g.DrawString(W, fn, Brushes.Black, X, Y)
        W = "の耐震化と同時に、家具の転倒防止などについてもぜひ行ってください。"
        InjiTop = InjiTop + 5
        X = PLeft + 16
        Y = InjiTop - sizef.Height / 2
        g.DrawString(W, fn, Brushes.Black, X, Y)

        ' Working through the steps, the last line is centred at PTop+150, so this 6 mm padding
        ' puts the bottom of the box at PTop+156. The box runs from PTop+15 to PTop+156.
        InjiTop = InjiTop + 6

        pn.Width = 0.3
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' The side borders run from InjiWW1 to the final InjiTop, so any change to the line
        ' spacing above moves the box's height along with it.
        g.DrawLine(pn, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(pn, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' Only the objects created in this method are disposed. Brushes.Black is a shared system
        ' brush and is not disposed.
        fn.Dispose()
        strfmt.Dispose()
        bn.Dispose()
        pn.Dispose()
    End Sub
End Class
