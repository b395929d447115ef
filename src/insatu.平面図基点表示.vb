' Draws the base-point marker for the current floor's plan onto the supplied printing Graphics.
' KitenHyoji picks one of four corners built from MaxWidthX1/X2 and MaxWidthY1/Y2 indexed by
' MMkai. A circle is drawn at that corner and the label W is placed 80 units outside it. The
' Graphics is expected to carry a vertically flipped transform, so text is drawn under a temporary
' ScaleTransform(1, -1) that is undone afterwards. Nothing is drawn for floor 1 when
' KonKozoWarimasi is 1.2, or when KitenHyoji is outside 1 to 4.
Option Strict Off
Option Explicit On

Partial Public Class insatu
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Plan scale factor; a value of 1.4 shrinks the label font. It is held as Object, so the
    ''' comparison is late-bound under Option Strict Off.
    ''' </summary>
    Dim HeimenBairitu As Object

    Private Sub 平面図基点表示(ByVal g As Graphics)

        Dim Pen1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim sb As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim xx(4) As Single
        Dim myFont As System.Drawing.Font
        Dim Xpoint As Single
        Dim Ypoint As Single
        Dim 書体サイズ As Single

        書体サイズ = 9
        myFont = New Font(InsatuFont, 書体サイズ, FontStyle.Regular)
        Dim sf As New StringFormat

        ' Floor 1 with a KonKozoWarimasi of 1.2 gets no marker, and everything created above is
        ' disposed before leaving.
        If MMkai = 1 And KonKozoWarimasi = 1.2 Then
            Pen1.Dispose()
            sb.Dispose()
            myFont.Dispose()
            sf.Dispose()
            Exit Sub
        End If

        書体サイズ = 800
        ' The label size is in drawing units; at scale 1.4 it becomes Fix(800 / 1.4) = 571.
        If HeimenBairitu = 1.4 Then 書体サイズ = Fix(書体サイズ / 1.4)

        myFont.Dispose()
        Pen1.Dispose()
        sb.Dispose()

        ' The label uses the proportional variant of the print font: Gothic stays Gothic, and any
        ' other font falls back to Mincho.
        If (InsatuFont = "ＭＳ ゴシック") Then
            myFont = New Font("ＭＳ Ｐゴシック", 書体サイズ, FontStyle.Regular)
        Else
            myFont = New Font("ＭＳ Ｐ明朝", 書体サイズ, FontStyle.Regular)
        End If

        W = "基点"
        If KitenHyoji = 1 Then
            If Checkカラー印刷.Checked Then
                Pen1 = New Pen(Brushes.Red)
                sb = New SolidBrush(Color.Red)
            Else
                Pen1 = New Pen(Brushes.Black)
                sb = New SolidBrush(Color.Black)
            End If
            ' The marker is a circle of diameter 100 centred on the corner, outlined with a
            ' 30-unit pen.
            Pen1.Width = 30
            xx(1) = MaxWidthX1(MMkai)
            xx(2) = MaxWidthY1(MMkai)
            Dim sz As System.Drawing.SizeF
            g.DrawEllipse(Pen1, xx(1) - 50, xx(2) - 50, 100, 100)

            ' Flips Y so the text reads upright. A point (x, y) here lands at (x, -y) in the
            ' drawing, which is why the corner Y values are negated. The second ScaleTransform
            ' restores the transform.
            g.ScaleTransform(1, -1)
            sz = g.MeasureString(W, myFont, 1000, sf)
            ' At corner (X1, Y1), the text ends 80 units left of the point, and its top sits at Y1
            ' - 80 in drawing coordinates.
            Xpoint = MaxWidthX1(MMkai) - sz.Width - 80
            Ypoint = -MaxWidthY1(MMkai) + 80
            g.DrawString(W, myFont, sb, Xpoint, Ypoint)
            g.ScaleTransform(1, -1)
        ElseIf KitenHyoji = 2 Then
            If Checkカラー印刷.Checked Then
                Pen1 = New Pen(Brushes.Red)
                sb = New SolidBrush(Color.Red)
            Else
                Pen1 = New Pen(Brushes.Black)
                sb = New SolidBrush(Color.Black)
            End If
            Pen1.Width = 30
            xx(1) = MaxWidthX1(MMkai)
            xx(2) = MaxWidthY2(MMkai)
            Dim sz As System.Drawing.SizeF
            g.DrawEllipse(Pen1, xx(1) - 50, xx(2) - 50, 100, 100)

            g.ScaleTransform(1, -1)
            sz = g.MeasureString(W, myFont, 1000, sf)
            Xpoint = MaxWidthX1(MMkai) - 80 - sz.Width
            ' Subtracting sz.Height makes the text span drawing Y from Y2 + 80 to Y2 + 80 +
            ' height, so its near edge stays 80 units from the point.
            Ypoint = -MaxWidthY2(MMkai) - 80 - sz.Height
            g.DrawString(W, myFont, sb, Xpoint, Ypoint)
            g.ScaleTransform(1, -1)
        ElseIf KitenHyoji = 3 Then
            If Checkカラー印刷.Checked Then
                Pen1 = New Pen(Brushes.Red)
                sb = New SolidBrush(Color.Red)
            Else
                Pen1 = New Pen(Brushes.Black)
                sb = New SolidBrush(Color.Black)
            End If
            Pen1.Width = 30
            xx(1) = MaxWidthX2(MMkai)
            xx(2) = MaxWidthY2(MMkai)
            Dim sz As System.Drawing.SizeF
            g.DrawEllipse(Pen1, xx(1) - 50, xx(2) - 50, 100, 100)

            g.ScaleTransform(1, -1)
            sz = g.MeasureString(W, myFont, 1000, sf)
            ' At the X2 corners, the text starts 80 units to the right of the point.
            Xpoint = MaxWidthX2(MMkai) + 80
            Ypoint = -MaxWidthY2(MMkai) - 80 - sz.Height
            g.DrawString(W, myFont, sb, Xpoint, Ypoint)
            g.ScaleTransform(1, -1)
        ElseIf KitenHyoji = 4 Then
            If Checkカラー印刷.Checked Then
                Pen1 = New Pen(Brushes.Red)
                sb = New SolidBrush(Color.Red)
            Else
                Pen1 = New Pen(Brushes.Black)
                sb = New SolidBrush(Color.Black)
            End If
            Pen1.Width = 30
            xx(1) = MaxWidthX2(MMkai)
            xx(2) = MaxWidthY1(MMkai)
            Dim sz As System.Drawing.SizeF
            g.DrawEllipse(Pen1, xx(1) - 50, xx(2) - 50, 100, 100)

            g.ScaleTransform(1, -1)
            sz = g.MeasureString(W, myFont, 1000, sf)
            Xpoint = MaxWidthX2(MMkai) + 80
            Ypoint = -MaxWidthY1(MMkai) + 80
            g.DrawString(W, myFont, sb, Xpoint, Ypoint)
            g.ScaleTransform(1, -1)
        End If

        ' Releases whichever pen and brush the chosen branch created, plus the label font and sf.
        Pen1.Dispose()
        sb.Dispose()
        myFont.Dispose()
        sf.Dispose()

    End Sub

End Class
