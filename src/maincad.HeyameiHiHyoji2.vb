' Draws labelled shapes and plain segments onto the shared Graphics object g from the row table
' CadData. In that table, column 0 holds a row kind, columns 1 to 4 hold a segment's endpoints,
' column 5 holds a label, column 8 holds a floor and column 9 holds a group number.
' HeyameiHiHyoji2 collects kind-2 rows into four-row groups and kind-5 rows into three-row groups
' on one floor, then centres each group's label inside it. HeyaHiHyoji1 strokes every kind-2 or
' kind-5 segment whatever its floor. Both read LineCount and CadData. The label pass also
' overwrites the class fields wxx1, wxx2, wyy1, wyy2, aaaX and aaaY as scratch space.
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the column-5 text of each qualifying group in grey, with a font that shrinks as
    ''' scaleFactor grows. Groups are limited to floor kaisu2, and a label is skipped when column 14
    ''' is 1.
    ''' </summary>
    Private Sub HeyameiHiHyoji2()
        Dim bufb$, b%, x%, iy1%, aaa%()
        Dim kaisu2 As Integer
        Dim m As System.Drawing.StringFormat
        Dim bunkatsu%
        Dim fSize As System.Drawing.SizeF
        Dim ft As Drawing.Font
        Dim HeyameiBrush As Drawing.SolidBrush
        Dim xx As Single
        Dim yy As Single

        bufb = ""
        ReDim aaa(4)

        HeyameiBrush = New Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(100, 100, 100)))

        ' The base size is 250 and is scaled only when scaleFactor exceeds 0.04, so the font never
        ' grows past 250; for example, scaleFactor 0.08 gives Fix(250 * 0.04 / 0.08) = 125.
        iy1 = 250
        If scaleFactor > 0.04 Then
            iy1 = Fix(iy1 * 0.04 / scaleFactor)
        End If

        ft = New Drawing.Font("ＭＳ Ｐゴシック", iy1, Drawing.FontStyle.Regular)
        m = New System.Drawing.StringFormat

        ' When GenHasiraKabeNo is 2 and GenHasiraKabeHyoji is off, labels come from the floor
        ' below or above Kaisu, as chosen by the radio buttons; if neither is checked, kaisu2
        ' keeps its default of 0.
        If GenHasiraKabeNo = 2 And GenHasiraKabeHyoji = False Then
            If RadioButton下階.Checked = True Then
                kaisu2 = Kaisu - 1
            ElseIf RadioButton上階.Checked = True Then
                kaisu2 = Kaisu + 1
            End If
        Else
            kaisu2 = Kaisu
        End If

        ' The font and brush already exist at this point, so they are disposed on this early exit
        ' as well as at the end.
        If 部屋名表示ToolStripMenuItem.Checked <> True Then
            ft.Dispose()
            HeyameiBrush.Dispose()
            Exit Sub
        End If

        ''部屋名号   ''''
        If LineCount > 0 And Kaku4Count > 0 Then

            ' Every row is scanned for each group number b, and bunkatsu counts the matches: the
            ' first match sets a bounding box and the second to fourth widen it. Rows after the
            ' fourth in a group are counted but not used.
            For b = 1 To Kaku4Count
                bunkatsu = 0
                For x = 1 To LineCount

                    If Val(CadData(x, 9)) = b And Val(CadData(x, 8)) = kaisu2 And Val(CadData(x, 0)) = 2 Then
                        bunkatsu = bunkatsu + 1

                        If bunkatsu = 1 Then
                            ' The endpoints are ordered so that wxx1 and wyy1 hold the minimum and
                            ' wxx2 and wyy2 the maximum; these class fields are reused for each
                            ' group.
                            If Val(CadData(x, 1)) <= Val(CadData(x, 3)) Then
                                wxx1 = Val(CadData(x, 1))
                                wxx2 = Val(CadData(x, 3))
                            Else
                                wxx2 = Val(CadData(x, 1))
                                wxx1 = Val(CadData(x, 3))
                            End If

                            If Val(CadData(x, 2)) <= Val(CadData(x, 4)) Then
                                wyy1 = Val(CadData(x, 2))
                                wyy2 = Val(CadData(x, 4))
                            Else
                                wyy2 = Val(CadData(x, 2))
                                wyy1 = Val(CadData(x, 4))
                            End If
                        ElseIf bunkatsu = 2 Or bunkatsu = 3 Or bunkatsu = 4 Then
                            If Val(CadData(x, 1)) <= Val(CadData(x, 3)) Then
                                If wxx1 > Val(CadData(x, 1)) Then wxx1 = Val(CadData(x, 1))
                                If wxx2 < Val(CadData(x, 3)) Then wxx2 = Val(CadData(x, 3))
                            Else
                                If wxx1 > Val(CadData(x, 3)) Then wxx1 = Val(CadData(x, 3))
                                If wxx2 < Val(CadData(x, 1)) Then wxx2 = Val(CadData(x, 1))
                            End If
                            If Val(CadData(x, 2)) <= Val(CadData(x, 4)) Then
                                If wyy1 > Val(CadData(x, 2)) Then wyy1 = Val(CadData(x, 2))
                                If wyy2 < Val(CadData(x, 4)) Then wyy2 = Val(CadData(x, 4))
                            Else
                                If wyy1 > Val(CadData(x, 4)) Then wyy1 = Val(CadData(x, 4))
                                If wyy2 < Val(CadData(x, 2)) Then wyy2 = Val(CadData(x, 2))
                            End If

                            ' The label is drawn once per group, after the fourth row has widened
                            ' the box, so a group with fewer than four rows gets no label. The
                            ' drawing steps are the same whether or not WorkSentakuSyile is 5.
                            If bunkatsu = 4 Then

                                If WorkSentakuSyile = 5 Then
                                    If Val(CadData(x, 0)) = 2 Or Val(CadData(x, 0)) = 5 Then
                                        If Val(CadData(x, 14)) <> 1 Then

                                            bufb = CadData(x, 5)

                                            ' The y axis is flipped so the text renders upright,
                                            ' which is why the point is placed at -aaa(2). The
                                            ' second ScaleTransform restores the transform, so the
                                            ' two calls must stay paired.
                                            g.ScaleTransform(1, -1)

                                            ' The box centre is floored by Int; a box from x 100
                                            ' to 300 gives 200.
                                            aaa(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                                            aaa(2) = Int((Val(wyy1) + Val(wyy2)) / 2)

                                            ' The measurement uses a layout width of 3000, so
                                            ' longer text is measured as wrapped.
                                            fSize = g.MeasureString(bufb, ft, 3000, m)
                                            ' The measured size centres the text on the point: a
                                            ' centre of (200, 150) with text 80 by 30 gives xx =
                                            ' 160 and yy = -150 - 15 = -165.
                                            xx = aaa(1) - Math.Round(fSize.Width / 2, 0)
                                            yy = -aaa(2) - Math.Round(fSize.Height / 2, 0)
                                            g.DrawString(bufb, ft, HeyameiBrush, xx, yy)

                                            g.ScaleTransform(1, -1)
                                        End If
                                    End If
                                ElseIf Val(CadData(x, 0)) = 2 Or Val(CadData(x, 0)) = 5 Then
                                    If Val(CadData(x, 14)) <> 1 Then
                                        bufb = CadData(x, 5)

                                        g.ScaleTransform(1, -1)

                                        aaa(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                                        aaa(2) = Int((Val(wyy1) + Val(wyy2)) / 2)

                                        fSize = g.MeasureString(bufb, ft, 3000, m)
                                        xx = aaa(1) - Math.Round(fSize.Width / 2, 0)
                                        yy = -aaa(2) - Math.Round(fSize.Height / 2, 0)
                                        g.DrawString(bufb, ft, HeyameiBrush, xx, yy)

                                        g.ScaleTransform(1, -1)
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            Next
        End If

        ''部屋名号   ''''
        If LineCount > 0 And Kaku3Count > 0 Then

            ' Three-row groups use only each row's start point (columns 1 and 2). The first point
            ' is also copied into slot 3, and the label is drawn when the third row arrives; later
            ' rows are counted but ignored.
            For b = 1 To Kaku3Count
                bunkatsu = 0
                For x = 1 To LineCount
                    If Val(CadData(x, 9)) = b And Val(CadData(x, 8)) = kaisu2 And Val(CadData(x, 0)) = 5 Then
                        bunkatsu = bunkatsu + 1
                        If bunkatsu = 1 Then
                            aaaX(0) = Val(CadData(x, 1))
                            aaaY(0) = Val(CadData(x, 2))
                            aaaX(3) = Val(CadData(x, 1))
                            aaaY(3) = Val(CadData(x, 2))
                        ElseIf bunkatsu = 2 Then
                            aaaX(1) = Val(CadData(x, 1))
                            aaaY(1) = Val(CadData(x, 2))
                        ElseIf bunkatsu = 3 Then
                            aaaX(2) = Val(CadData(x, 1))
                            aaaY(2) = Val(CadData(x, 2))

                            If WorkSentakuSyile = 5 Then
                                If Val(CadData(x, 0)) = 2 Or Val(CadData(x, 0)) = 5 Then
                                    If Val(CadData(x, 14)) <> 1 Then

                                        bufb = CadData(x, 5)

                                        g.ScaleTransform(1, -1)

                                        ' The label sits at the floored average of the three start
                                        ' points, so (0, 0), (300, 0) and (0, 300) give (100,
                                        ' 100).
                                        aaa(1) = Int((Val(aaaX(0)) + Val(aaaX(1)) + Val(aaaX(2))) / 3)
                                        aaa(2) = Int((Val(aaaY(0)) + Val(aaaY(1)) + Val(aaaY(2))) / 3)

                                        fSize = g.MeasureString(bufb, ft, 3000, m)
                                        xx = aaa(1) - Math.Round(fSize.Width / 2, 0)
                                        yy = -aaa(2) - Math.Round(fSize.Height / 2, 0)
                                        g.DrawString(bufb, ft, HeyameiBrush, xx, yy)

                                        g.ScaleTransform(1, -1)
                                    End If
                                End If
                            ElseIf Val(CadData(x, 0)) = 2 Or Val(CadData(x, 0)) = 5 Then
                                If Val(CadData(x, 14)) <> 1 Then

                                    bufb = CadData(x, 5)

                                    g.ScaleTransform(1, -1)

                                    aaa(1) = Int((Val(aaaX(0)) + Val(aaaX(1)) + Val(aaaX(2))) / 3)
                                    aaa(2) = Int((Val(aaaY(0)) + Val(aaaY(1)) + Val(aaaY(2))) / 3)

                                    fSize = g.MeasureString(bufb, ft, 3000, m)
                                    xx = aaa(1) - Math.Round(fSize.Width / 2, 0)
                                    yy = -aaa(2) - Math.Round(fSize.Height / 2, 0)
                                    g.DrawString(bufb, ft, HeyameiBrush, xx, yy)

                                    g.ScaleTransform(1, -1)
                                End If
                            End If
                        End If
                    End If
                Next
            Next
        End If

        ft.Dispose()
        HeyameiBrush.Dispose()

    End Sub

    ''' <summary>
    ''' Strokes every kind-2 or kind-5 row in grey as a segment from (column 1, column 2) to (column
    ''' 3, column 4), on every floor and without regard to the menu check.
    ''' </summary>
    Private Sub HeyaHiHyoji1()
        Dim aaa%(), x%, y% : Dim pen1 As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(100, 100, 100)))

        ReDim aaa(4)

        ' With no rows, the pen is disposed before leaving.
        If LineCount = 0 Then
            pen1.Dispose()
            Exit Sub
        End If

        For y = 1 To LineCount
            If Val(CadData(y, 0)) = 2 Or Val(CadData(y, 0)) = 5 Then

                For x = 1 To 4
                    ' Int floors toward negative infinity, so 12.7 becomes 12 and -12.3 becomes
                    ' -13.
                    aaa(x) = Int(Val(CadData(y, x)))
                Next
                g.DrawLine(pen1, aaa(1), aaa(2), aaa(3), aaa(4))
            End If

        Next

        pen1.Dispose()

    End Sub

End Class
