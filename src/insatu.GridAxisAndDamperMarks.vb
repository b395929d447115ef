' Draws two overlays onto a supplied Graphics: axis-line labels taken from SinData, and triangular
' damper marks for CadData rows on the current floor. Both subs only read form-level state set
' elsewhere (SinCount, SinData, LineCount, CadData, the ww_ sizes, GridBairitu, Yhaba, Ykiten,
' Ytaka). The one exception is the label sub, which sets JikumeiHoko and JikumeiSuji before
' calling JikumeiHenko and then reads JikuNameHen. Label drawing flips the y axis around each
' string and flips it back, so the caller's transform is unchanged afterwards.
Option Strict Off
Option Explicit On

Partial Public Class insatu
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Late-bound drawing extent: the Y-axis labels are right-aligned against this width.
    ''' </summary>
    Dim ww_width As Object
    ''' <summary>
    ''' Late-bound drawing extent: the X-axis labels are placed from this height.
    ''' </summary>
    Dim ww_height As Object
    ''' <summary>
    ''' Divides the label font size, so a larger value gives smaller axis labels.
    ''' </summary>
    Dim GridBairitu As Object

#Region "制震"
    '-------------------------------------------------------------------------------
    '   印刷のサブ()  ＩＮＳＡＴＳＵ　７　　画面用のモジュール
    '-------------------------------------------------------------------------------

    Private Sub 通り芯表示(ByVal g As Graphics)

        Dim BrushA As SolidBrush
        Dim SizeA As SizeF
        Dim fnt As Font
        Dim fsize As Single
        Dim sf As New StringFormat()
        Dim myFontStyle As FontStyle
        Dim WX, WY As Single
        Dim i As Integer

        BrushA = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        fsize = 9
        myFontStyle = FontStyle.Regular
        fnt = New Font(InsatuFont, fsize, myFontStyle)

        ' With no axis lines nothing is drawn; the brush is released before leaving.
        If SinCount = 0 Then BrushA.Dispose() : Exit Sub

        ' Example: GridBairitu 2 gives 900/3 = 300; with HeimenBairitu 1.4 that becomes
        ' Fix(300/1.4) = 214.
        fsize = 900 / (1 + GridBairitu)
        If HeimenBairitu = 1.4 Then fsize = Fix(fsize / 1.4)
        ' Uses the proportional Gothic face when the print font is the Gothic one, and
        ' proportional Mincho for any other print font.
        If InsatuFont = "ＭＳ ゴシック" Then
            fnt = New Font("ＭＳ Ｐゴシック", fsize, myFontStyle)
        Else
            fnt = New Font("ＭＳ Ｐ明朝", fsize, myFontStyle)
        End If

        ' SinData is 1-based. Column 0 selects the kind: 1 is an X-direction line, 2 a Y-direction
        ' line, and rows with any other value are skipped.
        For i = 1 To SinCount
            ' Releases the previous iteration's brush before each row picks its own colour.
            BrushA.Dispose()
            If SinData(i, 0) = 1 Then
                ' In colour printing, rows whose column 7 is 9 are drawn dark green and all others
                ' red; monochrome uses black for every row.
                If Checkカラー印刷.Checked Then
                    If SinData(i, 7) = 9 Then
                        BrushA = New SolidBrush(ColorTranslator.FromOle(RGB(0, 125, 0)))
                    Else
                        BrushA = New SolidBrush(Color.Red)
                    End If
                Else
                    BrushA = New SolidBrush(Color.Black)
                End If

                ' Name precedence: the custom-name menu wins, and a stored "0" there means an
                ' empty label. Next the default menu gives "X" plus the number in column 9.
                ' Otherwise XJikumei 0 adds the prefix, 3 uses the bare number, and any other
                ' value goes through JikumeiHenko.
                If maincad.任意軸名ToolStripMenuItem.Checked Then
                    If SinData(i, 18) = "0" Then
                        W = ""
                    Else
                        W = SinData(i, 18)
                    End If

                Else
                    If maincad.デフォルトToolStripMenuItem.Checked Then
                        W = "X" & SinData(i, 9)
                    Else
                        If XJikumei = 0 Then
                            W = "X" & SinData(i, 9)
                        ElseIf XJikumei = 3 Then
                            W = SinData(i, 9)
                        Else
                            ' Direction 1 marks an X-direction line for the name conversion; the Y
                            ' branch uses 2.
                            JikumeiHoko = 1
                            JikumeiSuji = SinData(i, 9)
                            JikumeiHenko()
                            W = JikuNameHen
                        End If
                    End If
                End If

                ' Flips y so the text is not drawn mirrored; the second ScaleTransform after
                ' DrawString undoes the flip.
                g.ScaleTransform(1, -1)
                SizeA = g.MeasureString(W, fnt, 4000, sf)
                ' Centres the label on the line's x coordinate (column 1). Example: x 3000 and
                ' text width 400 give WX 2800. The row is fixed by ww_height less the text height
                ' and 50 units.
                WX = Int(Val(SinData(i, 1))) - Math.Round(SizeA.Width / 2, 0)
                WY = Int(ww_height) - Math.Round(SizeA.Height, 0) - 50

                g.DrawString(W, fnt, BrushA, WX, WY)
                g.ScaleTransform(1, -1)

            ElseIf SinData(i, 0) = 2 Then
                If Checkカラー印刷.Checked Then
                    If SinData(i, 7) = 9 Then
                        BrushA = New SolidBrush(ColorTranslator.FromOle(RGB(0, 125, 0)))
                    Else
                        BrushA = New SolidBrush(Color.Red)
                    End If
                Else
                    BrushA = New SolidBrush(Color.Black)
                End If

                If maincad.任意軸名ToolStripMenuItem.Checked Then
                    If SinData(i, 18) = "0" Then
                        W = ""
                    Else
                        W = SinData(i, 18)
                    End If

                Else
                    If maincad.デフォルトToolStripMenuItem.Checked Then
                        W = "Y" & SinData(i, 9)
                    Else
                        If YJikumei = 0 Then
                            W = "Y" & SinData(i, 9)
                        ElseIf YJikumei = 3 Then
                            W = SinData(i, 9)
                        Else
                            JikumeiHoko = 2
                            JikumeiSuji = SinData(i, 9)
                            JikumeiHenko()
                            W = JikuNameHen
                        End If
                    End If
                End If

                g.ScaleTransform(1, -1)
                SizeA = g.MeasureString(W, fnt, 4000, sf)
                ' Right-aligns the label so it ends 150 units inside ww_width.
                WX = Int(ww_width) - 150 - Math.Round(SizeA.Width, 0)

                ' Under the flip, a y coordinate (column 2) is negated, and half the text height
                ' is subtracted to centre the label on the line. Example: y 2000 and height 300
                ' give WY -2150.
                WY = -Int(Val(SinData(i, 2))) - Math.Round(SizeA.Height / 2, 0)

                g.DrawString(W, fnt, BrushA, WX, WY)
                g.ScaleTransform(1, -1)

            End If
        Next i
        BrushA.Dispose()

    End Sub

    Private Sub 制震金具表示(ByVal g As Graphics)
        Dim PenA As Pen
        Dim BrushA As SolidBrush
        ' These starting points are only placeholders; every drawn mark overwrites all three
        ' entries.
        Dim p1 As Point = New Point(-3000, -3000)
        Dim p2 As Point = New Point(-1000, -3000)
        Dim p3 As Point = New Point(-2500, -500)
        Dim Aryp() As Point = {p1, p2, p3}
        Dim i As Integer

        PenA = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        BrushA = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))

        Dim XX(3) As Single
        Dim YY(3) As Single

        ' Nothing is drawn when damper display is off or there are no CAD rows; both GDI objects
        ' are released on either exit.
        If DanperUMUchk = False Then PenA.Dispose() : BrushA.Dispose() : Exit Sub
        If LineCount = 0 Then PenA.Dispose() : BrushA.Dispose() : Exit Sub

        For i = 1 To LineCount
            ' Only rows on the current floor (column 8 equals MMkai) with type code 200 are damper
            ' marks.
            If CadData(i, 8) = MMkai And CadData(i, 0) = 200 Then
                BrushA.Dispose()
                ' Column 10 picks the mark. Values 0–3 give a white (open) triangle and 4–7 a
                ' black (filled) one. Within each group of four, 0/4 points the triangle up, 1/5
                ' to +x, 2/6 down and 3/7 to -x. Any other value draws nothing.
                If CadData(i, 10) = 0 Or CadData(i, 10) = 4 Then
                    If CadData(i, 10) = 0 Then
                        BrushA = New SolidBrush(Color.White)
                    Else
                        BrushA = New SolidBrush(Color.Black)
                    End If
                    ' Apex sits Ykiten above the point and the base Ytaka beyond it, 2*Yhaba wide.
                    ' Example: point (1000,2000) with Yhaba 100, Ykiten 50, Ytaka 200 gives a base
                    ' from (900,2250) to (1100,2250) and the apex at (1000,2050).
                    XX(0) = Int(Val(CadData(i, 1)) - Yhaba)
                    YY(0) = Int(Val(CadData(i, 2)) + Ykiten + Ytaka)

                    XX(1) = Int(Val(CadData(i, 1)) + Yhaba)
                    YY(1) = Int(Val(CadData(i, 2)) + Ykiten + Ytaka)

                    XX(2) = Int(Val(CadData(i, 1)))
                    YY(2) = Int(Val(CadData(i, 2)) + Ykiten)

                    ' The outline is drawn after the fill so the 30-unit black edge stays visible
                    ' on both white and black triangles.
                    PenA.Width = 30
                    PenA.DashStyle = Drawing2D.DashStyle.Solid
                    Aryp(0) = New Point(XX(0), YY(0))
                    Aryp(1) = New Point(XX(1), YY(1))
                    Aryp(2) = New Point(XX(2), YY(2))

                    g.FillPolygon(BrushA, Aryp)
                    g.DrawPolygon(PenA, Aryp)

                ElseIf CadData(i, 10) = 1 Or CadData(i, 10) = 5 Then

                    If CadData(i, 10) = 1 Then
                        BrushA = New SolidBrush(Color.White)
                    Else
                        BrushA = New SolidBrush(Color.Black)
                    End If
                    ' Same shape rotated: offsets go along +x and the base spans y ± Yhaba.
                    XX(0) = Int(Val(CadData(i, 1)) + Ykiten + Ytaka)
                    YY(0) = Int(Val(CadData(i, 2)) - Yhaba)

                    XX(1) = Int(Val(CadData(i, 1)) + Ykiten + Ytaka)
                    YY(1) = Int(Val(CadData(i, 2)) + Yhaba)

                    XX(2) = Int(Val(CadData(i, 1)) + Ykiten)
                    YY(2) = Int(Val(CadData(i, 2)))

                    PenA.Width = 30
                    PenA.DashStyle = Drawing2D.DashStyle.Solid
                    Aryp(0) = New Point(XX(0), YY(0))
                    Aryp(1) = New Point(XX(1), YY(1))
                    Aryp(2) = New Point(XX(2), YY(2))

                    g.FillPolygon(BrushA, Aryp)
                    g.DrawPolygon(PenA, Aryp)
                ElseIf CadData(i, 10) = 2 Or CadData(i, 10) = 6 Then

                    If CadData(i, 10) = 2 Then
                        BrushA = New SolidBrush(Color.White)
                    Else
                        BrushA = New SolidBrush(Color.Black)
                    End If
                    ' Mirror of the upward case, with the offsets subtracted from y.
                    XX(0) = Int(Val(CadData(i, 1)) - Yhaba)
                    YY(0) = Int(Val(CadData(i, 2)) - Ykiten - Ytaka)

                    XX(1) = Int(Val(CadData(i, 1)) + Yhaba)
                    YY(1) = Int(Val(CadData(i, 2)) - Ykiten - Ytaka)

                    XX(2) = Int(Val(CadData(i, 1)))
                    YY(2) = Int(Val(CadData(i, 2)) - Ykiten)

                    PenA.Width = 30
                    PenA.DashStyle = Drawing2D.DashStyle.Solid
                    Aryp(0) = New Point(XX(0), YY(0))
                    Aryp(1) = New Point(XX(1), YY(1))
                    Aryp(2) = New Point(XX(2), YY(2))

                    g.FillPolygon(BrushA, Aryp)
                    g.DrawPolygon(PenA, Aryp)

                ElseIf CadData(i, 10) = 3 Or CadData(i, 10) = 7 Then

                    If CadData(i, 10) = 3 Then
                        BrushA = New SolidBrush(Color.White)
                    Else
                        BrushA = New SolidBrush(Color.Black)
                    End If
                    ' Mirror of the +x case, with the offsets subtracted from x.
                    XX(0) = Int(Val(CadData(i, 1)) - Ykiten - Ytaka)
                    YY(0) = Int(Val(CadData(i, 2)) - Yhaba)

                    XX(1) = Int(Val(CadData(i, 1)) - Ykiten - Ytaka)
                    YY(1) = Int(Val(CadData(i, 2)) + Yhaba)

                    XX(2) = Int(Val(CadData(i, 1)) - Ykiten)
                    YY(2) = Int(Val(CadData(i, 2)))

                    PenA.Width = 30
                    PenA.DashStyle = Drawing2D.DashStyle.Solid
                    Aryp(0) = New Point(XX(0), YY(0))
                    Aryp(1) = New Point(XX(1), YY(1))
                    Aryp(2) = New Point(XX(2), YY(2))

                    g.FillPolygon(BrushA, Aryp)
                    g.DrawPolygon(PenA, Aryp)
                End If
            End If
        Next i
        ' Releases the last brush and the shared pen once all rows are drawn.
        BrushA.Dispose()
        PenA.Dispose()
    End Sub
#End Region

End Class
