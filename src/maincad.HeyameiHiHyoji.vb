' Draws room-name labels onto the shared Graphics `g`, placing each label at the centre of a
' closed shape assembled from rows of `CadData`. The first pass groups rows whose column 0 is 2 by
' their column-9 index. It builds an axis-aligned bounding box from their endpoints and labels the
' box centre once the fourth row is seen. The second pass groups rows whose column 0 is 5,
' collects the start points of three rows, and labels their centroid. Only rows on the current
' `Kaisu` (column 8) are used, and the whole routine draws nothing unless the room-name menu item
' is checked.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    Private Sub HeyameiHiHyoji()
        Dim hhyy_kari As String = ""
        Dim PX(4) As Integer

        Dim fnt As Font
        Dim m, v, i, j As Integer
        Dim hall As Double
        Dim wtx, wty As Single
        ' Labels are painted in a fixed mid-grey, converted from an OLE colour value.
        Dim brush As New SolidBrush(ColorTranslator.FromOle(RGB(100, 100, 100)))
        ' The font starts at 250 and shrinks in inverse proportion once `scaleFactor` exceeds
        ' 0.04, so on-screen text stays roughly constant; for example, a `scaleFactor` of 0.08
        ' gives Fix(250*0.04/0.08) = 125.
        Dim fontsice As Integer = 250
        If scaleFactor > 0.04 Then
            fontsice = CInt(Fix(fontsice * 0.04 / scaleFactor))
        End If

        fnt = New Font("ＭＳ Ｐゴシック", fontsice, FontStyle.Regular)
        Dim sf As New StringFormat
        Try

        ' This early exit sits inside the Try, so the Finally still disposes the font, format and
        ' brush created above.
        If Me.部屋名表示ToolStripMenuItem.Checked = False Then Exit Sub


        If LineCount > 0 And Kaku4Count > 0 Then
            For i = 1 To Kaku4Count

                j = 0
                For m = 1 To LineCount
                    ' A row belongs to shape `i` when column 9 matches `i` and column 8 matches
                    ' the current `Kaisu`; the row counter `j` restarts for every shape.
                    If Val(CadData(m, 9)) = i And Val(CadData(m, 8)) = Kaisu And Val(CadData(m, 0)) = 2 Then

                        j = j + 1
                        ' The first matching row seeds the bounding box with its two endpoints,
                        ' ordered so that `wxx1`/`wyy1` hold the smaller coordinates.
                        If j = 1 Then
                            If Val(CadData(m, 1)) <= Val(CadData(m, 3)) Then
                                wxx1 = Val(CadData(m, 1))
                                wxx2 = Val(CadData(m, 3))
                            Else
                                wxx2 = Val(CadData(m, 1))
                                wxx1 = Val(CadData(m, 3))
                            End If
                            If Val(CadData(m, 2)) <= Val(CadData(m, 4)) Then
                                wyy1 = Val(CadData(m, 2))
                                wyy2 = Val(CadData(m, 4))
                            Else
                                wyy2 = Val(CadData(m, 2))
                                wyy1 = Val(CadData(m, 4))
                            End If
                        ElseIf j = 2 Or j = 3 Or j = 4 Then

                            If Val(CadData(m, 1)) <= Val(CadData(m, 3)) Then
                                If wxx1 > Val(CadData(m, 1)) Then
                                    wxx1 = Val(CadData(m, 1))
                                End If
                                If wxx2 < Val(CadData(m, 3)) Then
                                    wxx2 = Val(CadData(m, 3))
                                End If
                            Else
                                If wxx1 > Val(CadData(m, 3)) Then
                                    wxx1 = Val(CadData(m, 3))
                                End If
                                If wxx2 < Val(CadData(m, 1)) Then
                                    wxx2 = Val(CadData(m, 1))
                                End If
                            End If
                            If Val(CadData(m, 2)) <= Val(CadData(m, 4)) Then
                                If wyy1 > Val(CadData(m, 2)) Then
                                    wyy1 = Val(CadData(m, 2))
                                End If
                                If wyy2 < Val(CadData(m, 4)) Then
                                    wyy2 = Val(CadData(m, 4))
                                End If
                            Else
                                If wyy1 > Val(CadData(m, 4)) Then
                                    wyy1 = Val(CadData(m, 4))
                                End If
                                If wyy2 < Val(CadData(m, 2)) Then
                                    wyy2 = Val(CadData(m, 2))
                                End If

                            End If

                            '回数を優先して数字を表示
                            If j = 4 Then
                                ' The label is drawn only when the fourth row arrives, so a shape
                                ' with fewer than four matching rows gets no label. Both the
                                ' `WorkSentakuSyile` = 5 branch and the other branch draw in the
                                ' same way.
                                If WorkSentakuSyile = 5 Then
                                    If Val(CadData(m, 0)) = 2 Or Val(CadData(m, 0)) = 5 Then
                                        ' A value of 1 in column 14 suppresses the label for that
                                        ' shape; column 5 supplies the text.
                                        If Val(CadData(m, 14)) <> 1 Then
                                            hhyy_kari = CadData(m, 5)
                                            ' The y axis is flipped before drawing so the text
                                            ' does not appear mirrored, and the y coordinate is
                                            ' negated to match; the second `ScaleTransform(1, -1)`
                                            ' after `DrawString` undoes the flip.
                                            g.ScaleTransform(1, -1)
                                            ' The box centre is truncated by `Int`; for example, x
                                            ' from 100 to 301 gives `Int(200.5)` = 200.
                                            PX(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                                            PX(2) = Int((Val(wyy1) + Val(wyy2)) / 2)
                                            Dim mes As SizeF
                                            mes = g.MeasureString(hhyy_kari, fnt, 3000, sf)
                                            ' The text is centred on that point by subtracting
                                            ' half its measured size; a label 80 wide at x = 200
                                            ' starts at 160. The 3000 passed to `MeasureString`
                                            ' caps the layout width used for measurement.
                                            wtx = PX(1) - System.Math.Round(mes.Width / 2, 0)
                                            wty = -PX(2) - System.Math.Round(mes.Height / 2, 0)
                                            g.DrawString(hhyy_kari, fnt, brush, wtx, wty)

                                            g.ScaleTransform(1, -1)
                                        End If
                                    End If
                                ElseIf Val(CadData(m, 0)) = 2 Or Val(CadData(m, 0)) = 5 Then
                                    If Val(CadData(m, 14)) <> 1 Then
                                        hhyy_kari = CadData(m, 5)
                                        g.ScaleTransform(1, -1)
                                        PX(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                                        PX(2) = Int((Val(wyy1) + Val(wyy2)) / 2)
                                        Dim mes As SizeF
                                        mes = g.MeasureString(hhyy_kari, fnt, 3000, sf)
                                        wtx = PX(1) - System.Math.Round(mes.Width / 2, 0)
                                        wty = -PX(2) - System.Math.Round(mes.Height / 2, 0)
                                        g.DrawString(hhyy_kari, fnt, brush, wtx, wty)

                                        g.ScaleTransform(1, -1)
                                    End If
                                End If
                            End If

                        End If


                    End If
                Next
            Next
        End If

        ' In the second pass, shapes are formed by rows whose column 0 is 5, and only the start
        ' point (columns 1 and 2) of each of the first three rows is kept.
        If LineCount > 0 And Kaku3Count > 0 Then
            For i = 1 To Kaku3Count

                j = 0
                For m = 1 To LineCount
                    If Val(CadData(m, 9)) = i And Val(CadData(m, 8)) = Kaisu And Val(CadData(m, 0)) = 5 Then

                        j = j + 1
                        If j = 1 Then
                            aaaX(0) = Val(CadData(m, 1))
                            aaaY(0) = Val(CadData(m, 2))
                            ' Slot 3 repeats the first point, so `aaaX`/`aaaY` hold a closed
                            ' triangle outline after the third row.
                            aaaX(3) = Val(CadData(m, 1))
                            aaaY(3) = Val(CadData(m, 2))
                        ElseIf j = 2 Then
                            aaaX(1) = Val(CadData(m, 1))
                            aaaY(1) = Val(CadData(m, 2))
                        ElseIf j = 3 Then
                            aaaX(2) = Val(CadData(m, 1))
                            aaaY(2) = Val(CadData(m, 2))
                            '回数を優先して数字を表示
                            If WorkSentakuSyile = 5 Then
                                ' On the third row, the label is placed at the triangle's centroid
                                ' using the same suppression, flip and centring steps as the first
                                ' pass.
                                If Val(CadData(m, 0)) = 2 Or Val(CadData(m, 0)) = 5 Then
                                    If Val(CadData(m, 14)) <> 1 Then
                                        hhyy_kari = CadData(m, 5)
                                        g.ScaleTransform(1, -1)
                                        ' The centroid is the truncated mean of the three
                                        ' vertices; for example, (0,0), (300,0) and (0,300) give
                                        ' (100,100).
                                        PX(1) = Int((Val(aaaX(0)) + Val(aaaX(1)) + Val(aaaX(2))) / 3)
                                        PX(2) = Int((Val(aaaY(0)) + Val(aaaY(1)) + Val(aaaY(2))) / 3)
                                        Dim mes As SizeF
                                        mes = g.MeasureString(hhyy_kari, fnt, 3000, sf)
                                        wtx = PX(1) - System.Math.Round(mes.Width / 2, 0)
                                        wty = -PX(2) - System.Math.Round(mes.Height / 2, 0)
                                        g.DrawString(hhyy_kari, fnt, brush, wtx, wty)
                                        g.ScaleTransform(1, -1)
                                    End If
                                End If
                            ElseIf Val(CadData(m, 0)) = 2 Or Val(CadData(m, 0)) = 5 Then
                                If Val(CadData(m, 14)) <> 1 Then
                                    hhyy_kari = CadData(m, 5)
                                    g.ScaleTransform(1, -1)
                                    PX(1) = Int((Val(aaaX(0)) + Val(aaaX(1)) + Val(aaaX(2))) / 3)
                                    PX(2) = Int((Val(aaaY(0)) + Val(aaaY(1)) + Val(aaaY(2))) / 3)
                                    Dim mes As SizeF
                                    mes = g.MeasureString(hhyy_kari, fnt, 3000, sf)
                                    wtx = PX(1) - System.Math.Round(mes.Width / 2, 0)
                                    wty = -PX(2) - System.Math.Round(mes.Height / 2, 0)
                                    g.DrawString(hhyy_kari, fnt, brush, wtx, wty)
                                    g.ScaleTransform(1, -1)
                                End If
                            End If
                        End If


                    End If
                Next
            Next
        End If


        Finally
            ' All three GDI objects are released here whether the method returns early or
            ' completes, while `g` itself is left open.
            sf.Dispose()
            fnt.Dispose()
            brush.Dispose()
        End Try
    End Sub

End Class
