' Draws the stored reference lines held in SinData onto the shared Graphics g, in world units that
' scaleFactor links to the pixels of main_bord. ToriSinHyoji1 draws each row as a dashed line with
' a label, then redraws one selected row in magenta; ToriSinHyoji2 draws only the labels, using
' the same naming and placement rules. Both first call ToriSinHyojiChk, work out the visible
' bounds from main_bord, GentenX and GentenY, and get converted names from JikumeiHenko through
' the shared fields JikumeiHoko, JikumeiSuji and JikuNameHen. Each method builds its own font,
' format, pen or brushes and disposes them both on the early exit and at the normal end.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks rows 1 to SinCount of SinData. Column 0 picks a vertical line (1) or a horizontal line
    ''' (2), and rows with any other value draw nothing. Column 7 can switch the colours.
    ''' </summary>
    Private Sub ToriSinHyoji1()
        ToriSinHyojiChk()      '基本軸をチェックする
        Dim JikuX(4) As Integer '座標軸の座標
        Dim MaxX As Integer
        Dim MinX As Integer
        Dim MaxY As Integer
        Dim MinY As Integer
        Dim i As Integer
        Dim Gen As System.Drawing.Font
        Dim ジクメイ As String
        Dim FontSize As Integer
        Dim sngX As Single
        Dim sngY As Single
        Dim sfmt As StringFormat
        Dim szD2 As SizeF
        Dim ScalePen As Pen
        Dim ScaleBrush As SolidBrush
        Dim NameJiku As String
        ジクメイ = ""

        ' Labels are 300 units tall up to scaleFactor 0.04 and shrink in inverse proportion above
        ' it, so scaleFactor 0.08 gives Fix(300*0.04/0.08) = 150.
        FontSize = 300
        'ツールチップスに表示される原点等の文字サイズを、倍率に応じて指定してやる。
        If scaleFactor > 0.04 Then
            FontSize = Fix(FontSize * 0.04 / scaleFactor)
        End If

        Gen = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Bold)
        sfmt = New StringFormat
        ' The default colours are a blue pen and a near-white brush. They stay in use until a
        ' row's column 7 replaces them.
        ScalePen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        ScaleBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))

        ' The font, pen and brush are already built at this point, so an empty list releases them
        ' before it returns.
        If SinCount = 0 Then
            Gen.Dispose()
            sfmt.Dispose()
            ScalePen.Dispose()
            ScaleBrush.Dispose()
            Exit Sub
        End If
        '枠内の指定座標のPxを得る
        NameJiku = Int(main_bord.Width / scaleFactor)
        h = Int(main_bord.Height / scaleFactor)
        MinX = Int(-NameJiku / 2 - NameJiku * GentenX)
        MaxX = Int(NameJiku / 2 - NameJiku * GentenX)
        MaxY = Int(h / 2 + h * GentenY)
        MinY = Int(-h / 2 + h * GentenY)
        ' The 45-pixel inset is skipped only when ScaleHyoji is 0 to 4 and scaleFactor is above
        ' that level's threshold, which rises by 0.005 per level. Any other ScaleHyoji value
        ' always gets the inset.
        If (ScaleHyoji = 0) And (scaleFactor > 0.04) Then
            GoTo Scaleskip
        End If
        If (ScaleHyoji = 1) And (scaleFactor > 0.045) Then
            GoTo Scaleskip
        End If
        If (ScaleHyoji = 2) And (scaleFactor > 0.05) Then
            GoTo Scaleskip
        End If
        If (ScaleHyoji = 3) And (scaleFactor > 0.055) Then
            GoTo Scaleskip
        End If
        If (ScaleHyoji = 4) And (scaleFactor > 0.06) Then
            GoTo Scaleskip
        End If

        ' Moves the left and bottom bounds inward by 45 pixels expressed in world units. For
        ' example, scaleFactor 0.03 moves them by 1500. The lines and labels below all start from
        ' these bounds.
        MinX = Int(MinX + 45 / scaleFactor)
        MinY = Int(MinY + 45 / scaleFactor)

Scaleskip:

        '保持している全ての真臨を表示する
        For i = 1 To SinCount
            ' Value 9 selects green and value 2 selects red. Any other value keeps whatever
            ' colours the previous row left, because nothing restores the default inside the loop.
            ' The old pen and brush are disposed before being replaced.
            If Val(SinData(i, 7)) = 9 Then
                ScalePen.Dispose()
                ScaleBrush.Dispose()
                ScalePen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 125, 0)))
                ScaleBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 125, 0)))
            End If
            If Val(SinData(i, 7)) = 2 Then
                ScalePen.Dispose()
                ScaleBrush.Dispose()
                ScalePen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                ScaleBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
            End If

            ' Dash style and width are set on every pass, because a freshly created replacement
            ' pen starts solid.
            ScalePen.DashStyle = Drawing.Drawing2D.DashStyle.Dash

            ScalePen.Width = 1

            ' The vertical line runs at the x in column 1, from 910 units above the bottom bound
            ' up to MaxY.
            If Val(SinData(i, 0)) = 1 Then 'X軸


                JikuX(1) = Val(SinData(i, 1))
                g.DrawLine(ScalePen, JikuX(1), MinY + 910, JikuX(1), MaxY)

                ' The name is chosen in this order. With the custom-name menu checked, column 18
                ' is used, and "0" means a blank label. Otherwise the default menu, or XJikumei 0,
                ' gives "X" plus column 9. XJikumei 3 gives column 9 alone. Any other value is
                ' converted by JikumeiHenko.
                If 任意軸名ToolStripMenuItem.Checked = True Then

                    ジクメイ = ""
                    ジクメイ = SinData(i, 18)

                    If ジクメイ = "0" Then
                        NameJiku = ""
                    Else
                        NameJiku = SinData(i, 18)
                    End If
                Else
                    If デフォルトToolStripMenuItem.Checked = True Then
                        NameJiku = "X" & SinData(i, 9)
                    Else
                        If XJikumei = 0 Then '出力しない
                            NameJiku = "X" & SinData(i, 9)
                        Else
                            If XJikumei = 3 Then '番号
                                NameJiku = SinData(i, 9)

                            Else
                                ' JikumeiHenko takes its input and returns its result through
                                ' shared fields. Both inputs must therefore be set before the
                                ' call, and JikuNameHen must be read straight after it.
                                JikumeiHoko = 1
                                JikumeiSuji = SinData(i, 9)
                                Call JikumeiHenko()
                                NameJiku = JikuNameHen
                            End If
                        End If
                    End If
                End If
                ' Negates the y scale so the text is drawn with the opposite y direction. The
                ' matching ScaleTransform after DrawString multiplies by -1 again and restores the
                ' original transform. Without it, every later drawing would be mirrored.
                g.ScaleTransform(1, -1)
                szD2 = g.MeasureString(NameJiku, Gen, 4000, sfmt)
                ' The label is centred on the line. Its flipped top is -MinY - height - 200, so
                ' its bottom lands at world y MinY + 200, which is 200 units above the bottom
                ' bound.
                sngX = Int(Val(SinData(i, 1))) - Math.Round(szD2.Width / 2, 0)
                sngY = -MinY - Math.Round(szD2.Height, 0) - 200
                g.DrawString(NameJiku, Gen, ScaleBrush, sngX, sngY)
                g.ScaleTransform(1, -1)

            ElseIf Val(SinData(i, 0)) = 2 Then 'Y軸
                JikuX(2) = Val(SinData(i, 2))
                ' The horizontal line runs at the y in column 2, from 910 units right of the left
                ' bound to MaxX.
                g.DrawLine(ScalePen, MinX + 910, JikuX(2), MaxX, JikuX(2))

                If 任意軸名ToolStripMenuItem.Checked = True Then

                    ジクメイ = ""
                    ジクメイ = SinData(i, 18)

                    If ジクメイ = "0" Then
                        NameJiku = ""
                    Else
                        NameJiku = SinData(i, 18)
                    End If

                Else
                    If デフォルトToolStripMenuItem.Checked = True Then
                        NameJiku = "Y" & SinData(i, 9)
                    Else
                        If YJikumei = 0 Then '出力しない
                            NameJiku = "Y" & SinData(i, 9)
                        Else
                            If YJikumei = 3 Then '番号
                                NameJiku = SinData(i, 9)
                            Else
                                JikumeiHoko = 2
                                JikumeiSuji = SinData(i, 9)
                                Call JikumeiHenko()
                                NameJiku = JikuNameHen
                            End If
                        End If
                    End If
                End If
                g.ScaleTransform(1, -1)
                szD2 = g.MeasureString(NameJiku, Gen, 4000, sfmt)
                ' The label starts 100 units right of the left bound. Subtracting half its height
                ' centres it vertically on the line at world y = column 2.
                sngX = MinX + 100
                sngY = -Int(Val(SinData(i, 2))) - Math.Round(szD2.Height / 2, 0)
                g.DrawString(NameJiku, Gen, ScaleBrush, sngX, sngY)
                g.ScaleTransform(1, -1)

            End If

        Next i

        ' When all three conditions hold, row SinWorkLine is drawn again in magenta over the
        ' loop's output, using the same naming and placement rules. And evaluates all three
        ' conditions even when the first is false.
        If WorkSentakuSyile = 2 And WorkStyle = 6 And SinWorkLine > 0 Then

            ScalePen.Dispose()
            ScaleBrush.Dispose()
            ScalePen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
            ScaleBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
            ScalePen.DashStyle = Drawing.Drawing2D.DashStyle.Dash

            ScalePen.Width = 1

            ' If column 0 of the selected row is neither 1 nor 2, nothing is redrawn. The magenta
            ' pen and brush are still disposed at the end.
            If Val(SinData(SinWorkLine, 0)) = 1 Then 'X軸

                JikuX(1) = Val(SinData(SinWorkLine, 1))
                g.DrawLine(ScalePen, JikuX(1), MinY + 910, JikuX(1), MaxY)

                If 任意軸名ToolStripMenuItem.Checked = True Then


                    ジクメイ = ""
                    ジクメイ = SinData(SinWorkLine, 18)

                    If ジクメイ = "0" Then
                        NameJiku = ""
                    Else
                        NameJiku = SinData(SinWorkLine, 18)
                    End If

                Else
                    If デフォルトToolStripMenuItem.Checked = True Then
                        NameJiku = "X" & SinData(SinWorkLine, 9)
                    Else
                        If XJikumei = 0 Then '出力しない
                            NameJiku = "X" & SinData(SinWorkLine, 9)
                        Else
                            If XJikumei = 3 Then '番号
                                NameJiku = SinData(SinWorkLine, 9)
                            Else
                                JikumeiHoko = 1
                                JikumeiSuji = SinData(SinWorkLine, 9)
                                Call JikumeiHenko()
                                NameJiku = JikuNameHen
                            End If
                        End If
                    End If
                End If

                g.ScaleTransform(1, -1)

                szD2 = g.MeasureString(NameJiku, Gen, 4000, sfmt)
                sngX = Int(Val(SinData(SinWorkLine, 1))) - Math.Round(szD2.Width / 2, 0)
                sngY = -MinY - Math.Round(szD2.Height, 0) - 200

                g.DrawString(NameJiku, Gen, ScaleBrush, sngX, sngY)
                g.ScaleTransform(1, -1)

            ElseIf Val(SinData(SinWorkLine, 0)) = 2 Then 'Y軸
                JikuX(2) = Val(SinData(SinWorkLine, 2))
                g.DrawLine(ScalePen, MinX + 910, JikuX(2), MaxX, JikuX(2))

                If 任意軸名ToolStripMenuItem.Checked = True Then
                    ジクメイ = ""
                    ジクメイ = SinData(SinWorkLine, 18)

                    If ジクメイ = "0" Then
                        NameJiku = ""
                    Else
                        NameJiku = SinData(SinWorkLine, 18)
                    End If
                Else
                    If デフォルトToolStripMenuItem.Checked = True Then
                        NameJiku = "Y" & SinData(SinWorkLine, 9)
                    Else
                        If YJikumei = 0 Then '出力しない
                            NameJiku = "Y" & SinData(SinWorkLine, 9)
                        Else
                            If YJikumei = 3 Then '番号
                                NameJiku = SinData(SinWorkLine, 9)
                            Else
                                JikumeiHoko = 2
                                JikumeiSuji = SinData(SinWorkLine, 9)
                                Call JikumeiHenko()
                                NameJiku = JikuNameHen
                            End If
                        End If
                    End If
                End If

                g.ScaleTransform(1, -1)

                szD2 = g.MeasureString(NameJiku, Gen, 4000, sfmt)
                sngX = MinX + 100
                sngY = -Int(Val(SinData(SinWorkLine, 2))) - Math.Round(szD2.Height / 2, 0)

                g.DrawString(NameJiku, Gen, ScaleBrush, sngX, sngY)

                g.ScaleTransform(1, -1)

            End If

        End If
        ' These four objects are whichever pen and brush are current at this point, because every
        ' earlier replacement disposed its predecessor.
        Gen.Dispose()
        sfmt.Dispose()
        ScalePen.Dispose()
        ScaleBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Draws only the labels of the rows, with no lines, so just one brush is needed. The bounds,
    ''' inset, colour switching and placement match ToriSinHyoji1, so the labels land where that
    ''' method puts them. There is no selected-row redraw here.
    ''' </summary>
    Private Sub ToriSinHyoji2()
        ToriSinHyojiChk()
        Dim MaxX As Integer
        Dim MinX As Integer
        Dim MaxY As Integer
        Dim MinY As Integer
        Dim i As Integer
        Dim Gen As System.Drawing.Font
        Dim FontSize As Integer
        Dim sngX As Single
        Dim sngY As Single
        Dim sfmt As StringFormat
        Dim szD2 As SizeF
        Dim ScaleBrush As SolidBrush
        Dim NameJiku As String
        FontSize = 300
        'ツールチップスに表示される原点等の文字サイズを、倍率に応じて指定してやる。
        If scaleFactor > 0.04 Then
            FontSize = Fix(FontSize * 0.04 / scaleFactor)
        End If


        Gen = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Bold)
        sfmt = New StringFormat
        ScaleBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        If SinCount = 0 Then
            Gen.Dispose()
            sfmt.Dispose()
            ScaleBrush.Dispose()
            Exit Sub
        End If

        '枠内の指定座標のPxを得る
        NameJiku = Int(main_bord.Width / scaleFactor)
        h = Int(main_bord.Height / scaleFactor)
        MinX = Int(-NameJiku / 2 - NameJiku * GentenX)
        MaxX = Int(NameJiku / 2 - NameJiku * GentenX)
        MaxY = Int(h / 2 + h * GentenY)
        MinY = Int(-h / 2 + h * GentenY)

        If (ScaleHyoji = 0) And (scaleFactor > 0.04) Then
            GoTo scaleskip2
        End If
        If (ScaleHyoji = 1) And (scaleFactor > 0.045) Then
            GoTo scaleskip2
        End If
        If (ScaleHyoji = 2) And (scaleFactor > 0.05) Then
            GoTo scaleskip2
        End If
        If (ScaleHyoji = 3) And (scaleFactor > 0.055) Then
            GoTo scaleskip2
        End If
        If (ScaleHyoji = 4) And (scaleFactor > 0.06) Then
            GoTo scaleskip2
        End If


        ' This is the same 45-pixel inset of the left and bottom bounds, so the label positions
        ' match those drawn with lines.
        MinX = Int(MinX + 45 / scaleFactor)
        MinY = Int(MinY + 45 / scaleFactor)
scaleskip2:
        '保持している全ての真臨を表示する
        For i = 1 To SinCount
            ' Only the brush changes colour here. As in ToriSinHyoji1, a colour switch carries
            ' over to later rows.
            If Val(SinData(i, 7)) = 9 Then
                ScaleBrush.Dispose()
                ScaleBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 125, 0)))
            End If
            If Val(SinData(i, 7)) = 2 Then
                ScaleBrush.Dispose()
                ScaleBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
            End If

            ' The vertical-line label is centred on column 1 and sits 200 units above the bottom
            ' bound, with the same naming order as ToriSinHyoji1.
            If Val(SinData(i, 0)) = 1 Then 'X軸
                If 任意軸名ToolStripMenuItem.Checked = True Then
                    If SinData(i, 18) = "0" Then
                        NameJiku = ""
                    Else
                        NameJiku = SinData(i, 18)
                    End If
                Else
                    If デフォルトToolStripMenuItem.Checked = True Then
                        NameJiku = "X" & SinData(i, 9)
                    Else
                        If XJikumei = 0 Then '出力しない
                            NameJiku = "X" & SinData(i, 9)
                        Else
                            If XJikumei = 3 Then '番号
                                NameJiku = SinData(i, 9)
                            Else
                                JikumeiHoko = 1
                                JikumeiSuji = SinData(i, 9)
                                Call JikumeiHenko()
                                NameJiku = JikuNameHen
                            End If
                        End If
                    End If
                End If

                ' The y scale is negated around the drawing and restored straight after it, which
                ' keeps the shared transform unchanged when the method returns.
                g.ScaleTransform(1, -1)

                szD2 = g.MeasureString(NameJiku, Gen, 4000, sfmt)
                sngX = Int(Val(SinData(i, 1))) - Math.Round(szD2.Width / 2, 0)
                sngY = -MinY - Math.Round(szD2.Height, 0) - 200

                g.DrawString(NameJiku, Gen, ScaleBrush, sngX, sngY)

                g.ScaleTransform(1, -1)

            ElseIf Val(SinData(i, 0)) = 2 Then 'Y軸
                ' The horizontal-line label follows the YJikumei rules, with JikumeiHoko 2
                ' selecting the Y direction for JikumeiHenko.
                If 任意軸名ToolStripMenuItem.Checked = True Then
                    If SinData(i, 18) = "0" Then
                        NameJiku = ""
                    Else
                        NameJiku = SinData(i, 18)
                    End If
                Else
                    If デフォルトToolStripMenuItem.Checked = True Then
                        NameJiku = "Y" & SinData(i, 9)
                    Else
                        If YJikumei = 0 Then '出力しない
                            NameJiku = "Y" & SinData(i, 9)
                        Else
                            If YJikumei = 3 Then '番号
                                NameJiku = SinData(i, 9)
                            Else
                                JikumeiHoko = 2
                                JikumeiSuji = SinData(i, 9)
                                Call JikumeiHenko()
                                NameJiku = JikuNameHen
                            End If
                        End If
                    End If
                End If
                g.ScaleTransform(1, -1)

                szD2 = g.MeasureString(NameJiku, Gen, 4000, sfmt)
                ' The label sits 100 units right of the left bound and is centred vertically on
                ' the y in column 2.
                sngX = MinX + 100
                sngY = -Int(Val(SinData(i, 2))) - Math.Round(szD2.Height / 2, 0)

                g.DrawString(NameJiku, Gen, ScaleBrush, sngX, sngY)

                g.ScaleTransform(1, -1)

            End If

        Next i
        ' The brush disposed here is the last one created in the loop, or the default if no row
        ' changed it.
        Gen.Dispose()
        sfmt.Dispose()
        ScaleBrush.Dispose()
    End Sub


End Class
