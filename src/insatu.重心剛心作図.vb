' Draws the centre-of-gravity marker for the floor indexed by MMkai and, under certain analysis
' settings, a centre-of-rigidity marker. Each marker is a circle and cross with a label character
' to its left. A new pen and brush are made for each marker: red for gravity and blue for rigidity
' in colour print, black otherwise. Sizes shrink when HeimenBairitu is 1.4. Each label is drawn
' between two ScaleTransform(1, -1) calls, so the transform on exit matches the one on entry.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub 重心剛心作図(ByVal g As Graphics)
        '''' 重心剛心を作図する
        Dim pn1 As New Pen(ColorTranslator.FromOle(RGB(&H0, &H0, &H0)))
        Dim Brush1 As New SolidBrush(ColorTranslator.FromOle(RGB(&H0, &H0, &H0)))
        Dim XY(4) As Single, Font1 As Font
        Dim W座標 As SizeF
        Dim Jika As Single           '文字の大きさ
        Jika = 9
        Font1 = New System.Drawing.Font(InsatuFont, Jika, FontStyle.Regular)

        Dim r2 As Single, mi As Single
        Dim SF As New StringFormat
        If MMkai = 1 And KonKozoWarimasi = 1.2 Then '任意図 建物拡大用画面モード時 作画しない
            ' Early exit still disposes everything created so far, so no GDI objects leak on this
            ' path.
            pn1.Dispose() : Brush1.Dispose() : Font1.Dispose() : SF.Dispose()
            Exit Sub
        End If

        ' The size is in the surface's units, not points; at HeimenBairitu 1.4 it becomes Fix(800
        ' / 1.4) = 571.
        Jika = 800
        If HeimenBairitu = 1.4 Then Jika = Fix(Jika / 1.4)
        Font1.Dispose()
        ' Only an exact match on this name picks the proportional gothic face; any other
        ' InsatuFont value falls through to the proportional Mincho face.
        If InsatuFont = "ＭＳ ゴシック" Then
            Font1 = New System.Drawing.Font("ＭＳ Ｐゴシック", Jika, FontStyle.Regular)
        Else
            Font1 = New System.Drawing.Font("ＭＳ Ｐ明朝", Jika, FontStyle.Regular)
        End If

        pn1.Dispose() : Brush1.Dispose()
        If Checkカラー印刷.Checked = True Then
            pn1 = New Pen(Brushes.Red)
            Brush1 = New SolidBrush(Color.Red)
        Else
            pn1 = New Pen(Brushes.Black)
            Brush1 = New SolidBrush(Color.Black)
        End If
        ' In the 1.4 mode the circle radius is 70 and the cross half-length is 140 with a 20-wide
        ' pen; otherwise they are 100, 200 and 30.
        If HeimenBairitu = 1.4 Then
            pn1.Width = 20  '線幅
            ' Int rounds toward negative infinity, so a centre at -12.5 is drawn at -13.
            XY(1) = Int(JusinX(MMkai))
            XY(2) = Int(JusinY(MMkai))
            g.DrawEllipse(pn1, XY(1) - 70, XY(2) - 70, 140, 140) ' 重心小丸
            g.DrawLine(pn1, XY(1), XY(2) - 140, XY(1), XY(2) + 140) '重心線
            g.DrawLine(pn1, XY(1) - 140, XY(2), XY(1) + 140, XY(2)) '重心線
        Else
            pn1.Width = 30  '線幅
            XY(1) = Int(JusinX(MMkai))
            XY(2) = Int(JusinY(MMkai))
            g.DrawEllipse(pn1, XY(1) - 100, XY(2) - 100, 200, 200) ' 重心小丸
            g.DrawLine(pn1, XY(1), XY(2) - 200, XY(1), XY(2) + 200) '重心線
            g.DrawLine(pn1, XY(1) - 200, XY(2), XY(1) + 200, XY(2)) '重心線
        End If
        ' With Y mirrored, the label is placed at the negated Y so it lands beside the marker yet
        ' reads upright. Its right edge sits 200 units left of the centre and it is centred
        ' vertically: JusinX 5000 with a text width 600 gives r2 = 5000 - 600 - 200 = 4200.
        g.ScaleTransform(1, -1)
        W = "重"
        W座標 = g.MeasureString(W, Font1, 1000, SF)
        r2 = Int(JusinX(MMkai)) - W座標.Width - 200
        mi = -Int(JusinY(MMkai)) - W座標.Height / 2
        g.DrawString(W, Font1, Brush1, r2, mi)
        g.ScaleTransform(1, -1)  '座標軸の戻し

        pn1.Dispose() : Brush1.Dispose()
        If Checkカラー印刷.Checked = True Then
            pn1 = New Pen(Brushes.Blue)
            Brush1 = New SolidBrush(Color.Blue)
        Else
            pn1 = New Pen(Brushes.Black)
            Brush1 = New SolidBrush(Color.Black)
        End If
        ' GosinX/GosinY are used when TaiShindan is 2; otherwise GosinXK/GosinYK are used only
        ' when TairyokuKeisan is below 3. With neither condition, no rigidity marker is drawn.
        If HeimenBairitu = 1.4 Then
            If TaiShindan = 2 Then
                pn1.Width = 20  '線幅
                XY(1) = Int(GosinX(MMkai))
                XY(2) = Int(GosinY(MMkai))
                g.DrawEllipse(pn1, XY(1) - 70, XY(2) - 70, 140, 140) ' 小丸
                g.DrawLine(pn1, XY(1), XY(2) - 140, XY(1), XY(2) + 140)
                g.DrawLine(pn1, XY(1) - 140, XY(2), XY(1) + 140, XY(2))
            ElseIf TairyokuKeisan < 3 Then
                pn1.Width = 20  '線幅
                XY(1) = Int(GosinXK(MMkai))
                XY(2) = Int(GosinYK(MMkai))
                g.DrawEllipse(pn1, XY(1) - 70, XY(2) - 70, 140, 140) ' 小丸
                g.DrawLine(pn1, XY(1), XY(2) - 140, XY(1), XY(2) + 140)
                g.DrawLine(pn1, XY(1) - 140, XY(2), XY(1) + 140, XY(2))
            End If
        Else
            If TaiShindan = 2 Then
                pn1.Width = 30  '線幅
                XY(1) = Int(GosinX(MMkai))
                XY(2) = Int(GosinY(MMkai))
                g.DrawEllipse(pn1, XY(1) - 100, XY(2) - 100, 200, 200) ' 小丸
                g.DrawLine(pn1, XY(1), XY(2) - 200, XY(1), XY(2) + 200)
                g.DrawLine(pn1, XY(1) - 200, XY(2), XY(1) + 200, XY(2))
            ElseIf TairyokuKeisan < 3 Then
                pn1.Width = 30  '線幅
                XY(1) = Int(GosinXK(MMkai))
                XY(2) = Int(GosinYK(MMkai))
                g.DrawEllipse(pn1, XY(1) - 100, XY(2) - 100, 200, 200)
                g.DrawLine(pn1, XY(1), XY(2) - 200, XY(1), XY(2) + 200)
                g.DrawLine(pn1, XY(1) - 200, XY(2), XY(1) + 200, XY(2))
            End If
        End If
        ' Same condition as the marker branches, so a label is drawn only where a marker was; the
        ' 200 offset is not reduced in the 1.4 mode.
        If TaiShindan = 2 Or TairyokuKeisan < 3 Then
            g.ScaleTransform(1, -1)
            W = "剛"
            If TaiShindan = 2 Then
                W座標 = g.MeasureString(W, Font1, 1000, SF)
                r2 = Int(GosinX(MMkai)) - W座標.Width - 200
                mi = -Int(GosinY(MMkai)) - W座標.Height / 2
                g.DrawString(W, Font1, Brush1, r2, mi)
            ElseIf TairyokuKeisan < 3 Then
                W座標 = g.MeasureString(W, Font1, 1000, SF)
                r2 = Int(GosinXK(MMkai)) - W座標.Width - 200
                mi = -Int(GosinYK(MMkai)) - W座標.Height / 2
                g.DrawString(W, Font1, Brush1, r2, mi)
            End If
            g.ScaleTransform(1, -1)  '座標軸の戻し
        End If
        ' Pen and brush disposed here are the blue or black ones from the rigidity section; the
        ' red ones were disposed before them.
        pn1.Dispose() : Brush1.Dispose() : Font1.Dispose() : SF.Dispose()
    End Sub
End Class
