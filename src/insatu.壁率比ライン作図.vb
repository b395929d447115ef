' When TairyokuKeisan is 3, draws dashed lines at the quarter points of the current floor's X and
' Y extents (the MaxWidth arrays indexed by MMkai), each labelled "1/4". Vertical lines are drawn
' first, then horizontal ones, and each pair is labelled under a temporary y flip so the text is
' not mirrored. The quarter positions are stored in the shared fields Jusoku1 and jusoku2, and the
' label text in W.
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub 壁率比ライン作図(ByVal g As System.Drawing.Graphics)

        Dim PenB As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim BlushB As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim x(4) As Single

        Dim Jisu As Single = 9
        Dim fnt As New Font(InsatuFont, Jisu, FontStyle.Regular)
        Dim sf As New StringFormat()

        ' Only when TairyokuKeisan is 3 is anything drawn; the early exit still releases the pen,
        ' brush and font created above.
        If TairyokuKeisan <> 3 Then PenB.Dispose() : BlushB.Dispose() : fnt.Dispose() : Exit Sub

        ' The label height of 800 units is reduced by the 1.4 plane magnification so that labels
        ' keep their printed size: 800 / 1.4 = 571.43, truncated to 571.
        Jisu = 800
        If HeimenBairitu = 1.4 Then
            Jisu = Fix(Jisu / 1.4)
        End If

        fnt.Dispose()
        ' The font is rebuilt at the new size, using the proportional gothic face when InsatuFont
        ' is the gothic face, otherwise the proportional mincho face.
        If InsatuFont = "ＭＳ ゴシック" Then
            fnt = New Font("ＭＳ Ｐゴシック", Jisu, FontStyle.Regular)
        Else
            fnt = New Font("ＭＳ Ｐ明朝", Jisu, FontStyle.Regular)
        End If

        ' A zero extent on either axis has no quarter points, so nothing is drawn.
        If MaxWidthX1(MMkai) = MaxWidthX2(MMkai) Then PenB.Dispose() : BlushB.Dispose() : fnt.Dispose() : Exit Sub
        If MaxWidthY1(MMkai) = MaxWidthY2(MMkai) Then PenB.Dispose() : BlushB.Dispose() : fnt.Dispose() : Exit Sub
        ' Both branches give the same points whichever bound is larger; e.g. bounds 1000 and 5000
        ' give Jusoku1 = Fix(4000/4 + 1000) = 2000 and jusoku2 = Fix(5000 - 1000) = 4000.
        If MaxWidthX1(MMkai) < MaxWidthX2(MMkai) Then
            Jusoku1 = Fix((MaxWidthX2(MMkai) - MaxWidthX1(MMkai)) / 4 + MaxWidthX1(MMkai))
            jusoku2 = Fix(MaxWidthX2(MMkai) - (MaxWidthX2(MMkai) - MaxWidthX1(MMkai)) / 4)
        Else
            Jusoku1 = Fix((MaxWidthX1(MMkai) - MaxWidthX2(MMkai)) / 4 + MaxWidthX2(MMkai))
            jusoku2 = Fix(MaxWidthX1(MMkai) - (MaxWidthX1(MMkai) - MaxWidthX2(MMkai)) / 4)
        End If
        ' The old pen and brush are disposed before being replaced with brown ones for colour
        ' printing, or black ones otherwise.
        PenB.Dispose()
        BlushB.Dispose()
        If Checkカラー印刷.Checked = True Then
            PenB = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(105, 51, 0)))
            BlushB = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(105, 51, 0)))
        Else

            PenB = New System.Drawing.Pen(Brushes.Black)
            BlushB = New System.Drawing.SolidBrush(Color.Black)
        End If

        x(1) = Jusoku1
        x(2) = -ww_height
        x(3) = Jusoku1
        x(4) = ww_height
        PenB.Width = 40
        PenB.DashStyle = Drawing2D.DashStyle.Dash
        g.DrawLine(PenB, x(1), x(2), x(3), x(4))
        x(1) = jusoku2
        x(2) = -ww_height
        x(3) = jusoku2
        x(4) = ww_height
        g.DrawLine(PenB, x(1), x(2), x(3), x(4))

        ' The flip negates MH, so -ww_height + 50 places each label 50 units short of the
        ' ww_height end of its vertical line.
        g.ScaleTransform(1, -1)
        W = "1/4"
        Dim mojisize As SizeF = g.MeasureString(W, fnt, 2000, sf)
        Dim ML, MH As Single

        ML = Jusoku1 - mojisize.Width / 2
        MH = -ww_height + 50
        g.DrawString(W, fnt, BlushB, ML, MH)

        mojisize = g.MeasureString(W, fnt, 2000, sf)
        ML = jusoku2 - mojisize.Width / 2
        MH = -ww_height + 50
        g.DrawString(W, fnt, BlushB, ML, MH)

        ' The second flip restores the original orientation before the horizontal lines are drawn
        ' in unflipped coordinates.
        g.ScaleTransform(1, -1)



        ' The same quarter-point calculation for the Y extent overwrites Jusoku1 and jusoku2, so
        ' the X positions are lost from here on.
        If MaxWidthY1(MMkai) < MaxWidthY2(MMkai) Then
            Jusoku1 = Fix((MaxWidthY2(MMkai) - MaxWidthY1(MMkai)) / 4 + MaxWidthY1(MMkai))
            jusoku2 = Fix(MaxWidthY2(MMkai) - (MaxWidthY2(MMkai) - MaxWidthY1(MMkai)) / 4)
        Else
            Jusoku1 = Fix((MaxWidthY1(MMkai) - MaxWidthY2(MMkai)) / 4 + MaxWidthY2(MMkai))
            jusoku2 = Fix(MaxWidthY1(MMkai) - (MaxWidthY1(MMkai) - MaxWidthY2(MMkai)) / 4)
        End If

        PenB.Dispose()
        BlushB.Dispose()
        If Checkカラー印刷.Checked = True Then
            PenB = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(105, 51, 0)))
            BlushB = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(105, 51, 0)))
        Else
            PenB = New System.Drawing.Pen(Brushes.Black)
            BlushB = New System.Drawing.SolidBrush(Color.Black)
        End If


        x(1) = -ww_width
        x(2) = Jusoku1
        x(3) = ww_width
        x(4) = Jusoku1
        PenB.Width = 40
        PenB.DashStyle = Drawing2D.DashStyle.Dash
        g.DrawLine(PenB, x(1), x(2), x(3), x(4))
        x(1) = -ww_width
        x(2) = jusoku2
        x(3) = ww_width
        x(4) = jusoku2
        g.DrawLine(PenB, x(1), x(2), x(3), x(4))

        ' Under the flip, MH = -Jusoku1 minus half the text height centres each label vertically
        ' on its line, and ML puts it 150 units in from the -ww_width end.
        g.ScaleTransform(1, -1)
        W = "1/4"
        mojisize = g.MeasureString(W, fnt, 2000, sf)
        ML = -Int(ww_width) + 150
        MH = -Jusoku1 - mojisize.Height / 2
        g.DrawString(W, fnt, BlushB, ML, MH)
        mojisize = g.MeasureString(W, fnt, 2000, sf)
        ML = -ww_width + 150
        MH = -jusoku2 - mojisize.Height / 2
        g.DrawString(W, fnt, BlushB, ML, MH)

        g.ScaleTransform(1, -1)
        ' The transform on g has been flipped an even number of times, so it ends as it started.
        PenB.Dispose()
        BlushB.Dispose()
        fnt.Dispose()
    End Sub
End Class
