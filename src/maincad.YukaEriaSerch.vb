' Hit-tests the point (WX, WY) against rectangles stored as numbered groups of rows in CadData.
' For the first rectangle that contains the point, it draws a highlight and either records the
' selection or moves the rectangle's rows into ItijiData. Each group from 1 to Kaku4Count is
' rebuilt from its first two matching rows on the current Kaisu. WorkSentakuSyile chooses between
' row kind 2 with a text label and row kind 10 with a numeric label. WorkStyle picks the drawing
' surface (g or gM) and whether a hit only selects or also lifts rows out. SentakuKaku4Count and
' ItijiDataCount describe the outcome and are both zero when nothing is hit.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Label text taken from the second row of the hit rectangle; because it is a field, it keeps
    ''' its last value between calls.
    ''' </summary>
    Dim Heyamei As String

    ''' <summary>
    ''' Groups are tried in ascending order and the method stops at the first hit, so the lowest
    ''' group number wins where rectangles overlap; the font, brush and pen are disposed on both
    ''' exit paths.
    ''' </summary>
    Private Sub YukaEriaSerch()
        Dim scaleYUKA As Integer = 250

        If scaleFactor > 0.04 Then
            ' Shrinks the font as the scale grows past 0.04. For example, a scale of 0.08 gives
            ' Fix(250 * 0.04 / 0.08) = 125. Above scale 10 it is held at 1, since the Font
            ' constructor rejects a size of 0.
            scaleYUKA = Math.Max(1, Fix(scaleYUKA * 0.04 / scaleFactor))
        End If
        Dim aFont As New Font("ＭＳ ゴシック", scaleYUKA, FontStyle.Regular)


        Dim k3 As Integer
        Dim k4 As Integer
        Dim k6 As Integer
        Dim k7 As Integer
        Dim k7Flz As Integer
        Dim wSentakuKaku4 As Object
        Dim wLine1 As System.Drawing.Rectangle
        Dim drawBrush As System.Drawing.SolidBrush
        Dim drawPen As System.Drawing.Pen
        Dim sf As New System.Drawing.StringFormat
        drawPen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        drawBrush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim SzS As System.Drawing.SizeF
        Dim StringX As Single
        Dim StringY As Single




        Dim Kaku1X1 As Object = 0
        Dim Kaku1X2 As Object = 0
        Dim Kaku1Y1 As Object = 0
        Dim Kaku1Y2 As Object = 0


        ' k6 counts the rows matched for this group: 0 means none yet, 1 means the first corner
        ' row is read, and 2 means the rectangle is complete.
        For k4 = 1 To Kaku4Count
            k6 = 0
            For k3 = 1 To LineCount

                ' A row belongs to group k4 when column 9 equals k4, column 8 equals Kaisu and
                ' column 11 is 0. Column 0 must be 2 in mode 0 and 10 in mode 6; any other mode
                ' matches no row, so every group is skipped.
                If WorkSentakuSyile = 0 And CadData(k3, 9) = k4 And CadData(k3, 8) = Kaisu And CadData(k3, 0) = 2 And CadData(k3, 11) = 0 Then

                    If k6 = 0 Then
                        ' The first matching row supplies one x value and both y extents, from
                        ' columns 2 and 4.
                        wxx1 = CadData(k3, 1)
                        wyy1 = CadData(k3, 2)
                        wyy2 = CadData(k3, 4)
                        k6 = 1
                    ElseIf k6 = 1 Then
                        k6 = 2
                        wxx2 = CadData(k3, 3)
                        ' Takes whichever x of the second row differs from the first corner; for
                        ' example, with wxx1=100, a second row with column 3 = 100 and column 1 =
                        ' 300 gives wxx2=300.
                        If wxx2 = wxx1 Then
                            wxx2 = CadData(k3, 1)
                        End If
                        Heyamei = CadData(k3, 5)

                        SitumeiHyoji = CadData(k3, 14)

                        Exit For
                    End If

                ElseIf WorkSentakuSyile = 6 And CadData(k3, 9) = k4 And CadData(k3, 8) = Kaisu And CadData(k3, 0) = 10 And CadData(k3, 11) = 0 Then


                    If k6 = 0 Then
                        wxx1 = CadData(k3, 1)
                        wyy1 = CadData(k3, 2)

                        wyy2 = CadData(k3, 4)
                        k6 = 1
                    ElseIf k6 = 1 Then
                        k6 = 2
                        wxx2 = CadData(k3, 3)

                        If wxx2 = wxx1 Then
                            wxx2 = CadData(k3, 1)
                        End If

                        ' In mode 6 the label is column 5 as a number with three decimals, so 2.5
                        ' becomes "2.500".
                        Heyamei = Format(CadData(k3, 5), "0.000")

                        Exit For
                    End If
                End If

            Next
            ' Groups with fewer than two matching rows have no rectangle and are not hit-tested.
            If k6 <> 2 Then Continue For

            ' Orders the corners so that Kaku1X1 and Kaku1Y1 are the minimums, whichever way the
            ' rows stored them.
            If wxx1 < wxx2 Then
                Kaku1X1 = wxx1
                Kaku1X2 = wxx2
            Else
                Kaku1X2 = wxx1
                Kaku1X1 = wxx2
            End If

            If wyy1 < wyy2 Then
                Kaku1Y1 = wyy1
                Kaku1Y2 = wyy2
            Else
                Kaku1Y2 = wyy1
                Kaku1Y1 = wyy2
            End If

            ' The comparisons are strict, so a point lying exactly on an edge does not count as a
            ' hit.
            If Kaku1X1 < WX And WX < Kaku1X2 And Kaku1Y1 < WY And WY < Kaku1Y2 Then

                ' WorkStyle 6 only records which group is selected and leaves CadData untouched.
                If WorkStyle = 6 Then
                    SentakuKaku4Count = k4

                    ' For group 1, a rescan sets the selection to 1 if any group-1 row matches,
                    ' and to Kaku4Count otherwise.
                    If SentakuKaku4Count = 1 Then
                        k7Flz = 0


                        For k3 = 1 To LineCount

                            If WorkSentakuSyile = 0 And CadData(k3, 9) = 1 And CadData(k3, 8) = Kaisu And CadData(k3, 0) = 2 And CadData(k3, 11) = 0 Then
                                k7Flz = 1

                            ElseIf WorkSentakuSyile = 6 And CadData(k3, 9) = 1 And CadData(k3, 8) = Kaisu And CadData(k3, 0) = 10 And CadData(k3, 11) = 0 Then
                                k7Flz = 1

                            End If
                        Next

                        If k7Flz = 1 Then
                            SentakuKaku4Count = 1
                        Else
                            SentakuKaku4Count = Kaku4Count
                        End If

                    End If
                Else
                    wSentakuKaku4 = k4
                    Select Case wSentakuKaku4
                        Case 1
                            k7Flz = 0

                            For k3 = 1 To LineCount

                                If WorkSentakuSyile = 0 And CadData(k3, 9) = 1 And CadData(k3, 8) = Kaisu And CadData(k3, 0) = 2 And CadData(k3, 11) = 0 Then
                                    k7Flz = 1

                                ElseIf WorkSentakuSyile = 6 And CadData(k3, 9) = 1 And CadData(k3, 8) = Kaisu And CadData(k3, 0) = 10 And CadData(k3, 11) = 0 Then
                                    k7Flz = 1

                                End If
                            Next

                            If k7Flz = 1 Then
                                wSentakuKaku4 = 1
                            Else
                                wSentakuKaku4 = Kaku4Count
                            End If
                    End Select

                    ' Every other WorkStyle copies all rows of the chosen group into ItijiData
                    ' rows 1..k7 and clears the originals.
                    k7 = 0
                    For k3 = 1 To LineCount
                        If WorkSentakuSyile = 0 And CadData(k3, 9) = wSentakuKaku4 And CadData(k3, 8) = Kaisu And CadData(k3, 0) = 2 And CadData(k3, 11) = 0 Then
                            k7 = k7 + 1
                            For k6 = 0 To 38
                                ItijiData(k7, k6) = CadData(k3, k6)
                                ' Zeroing column 0 means the row no longer matches kind 2 or 10,
                                ' so later scans treat it as gone.
                                CadData(k3, k6) = 0
                            Next k6
                        ElseIf WorkSentakuSyile = 6 And CadData(k3, 9) = wSentakuKaku4 And CadData(k3, 8) = Kaisu And CadData(k3, 0) = 10 And CadData(k3, 11) = 0 Then
                            k7 = k7 + 1
                            For k6 = 0 To 38
                                ItijiData(k7, k6) = CadData(k3, k6)
                                CadData(k3, k6) = 0
                            Next k6
                        End If


                    Next

                End If


                ' Writes the ordered bounds back so that the rectangle below starts at its minimum
                ' corner.
                wxx1 = Kaku1X1
                wxx2 = Kaku1X2
                wyy1 = Kaku1Y1
                wyy2 = Kaku1Y2

                wLine1.X = Int(Val(wxx1))
                wLine1.Y = Int(Val(wyy1))
                ' Int truncates, so corners at 10.7 and 50.2 give X=10 and Width=39.
                wLine1.Width = Int(Math.Abs(Val(wxx1) - Val(wxx2)))
                wLine1.Height = Int(Math.Abs(Val(wyy1) - Val(wyy2)))

                ' WorkStyle 1 paints the rectangle white on g, with no outline or label.
                If WorkStyle = 1 Then
                    drawBrush.Dispose()
                    drawBrush = New System.Drawing.SolidBrush(Color.White)
                    'ｇ画面へ描写
                    g.FillRectangle(drawBrush, wLine1)

                ElseIf WorkStyle = 6 Then
                    drawBrush.Dispose()
                    drawBrush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 204, 255)))
                    'ｇ画面へ描写
                    g.FillRectangle(drawBrush, wLine1)
                    drawPen.Dispose()
                    drawPen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                    g.DrawRectangle(drawPen, wLine1)

                    If WorkSentakuSyile = 0 Then
                        ' Flips the y axis so the text draws upright; the y coordinate is negated
                        ' to match.
                        g.ScaleTransform(1, -1)
                        drawBrush.Dispose()
                        drawBrush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        SzS = g.MeasureString(Heyamei, aFont, 3000, sf)
                        ' Centres the label: for x from 100 to 300, y from 50 to 150 and a 40×20
                        ' measured size, StringX=200-20=180 and StringY=-100-10=-110.
                        StringX = Int((Val(wxx1) + Val(wxx2)) / 2) - System.Math.Round(SzS.Width / 2, 0)
                        StringY = -Int((Val(wyy1) + Val(wyy2)) / 2) - System.Math.Round(SzS.Height / 2, 0)


                        g.DrawString(Heyamei, aFont, drawBrush, StringX, StringY)
                        ' A second flip by -1 undoes the first, restoring g for later drawing.
                        g.ScaleTransform(1, -1)
                    ElseIf WorkSentakuSyile = 6 Then
                        g.ScaleTransform(1, -1)
                        drawBrush.Dispose()
                        drawBrush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        ' Mode 6 shows the number as "h=" followed by the value, for example
                        ' "h=2.500".
                        Heyamei = "h=" & Heyamei
                        SzS = g.MeasureString(Heyamei, aFont, 3000, sf)
                        StringX = Int((Val(wxx1) + Val(wxx2)) / 2) - System.Math.Round(SzS.Width / 2, 0)
                        StringY = -Int((Val(wyy1) + Val(wyy2)) / 2) - System.Math.Round(SzS.Height / 2, 0)
                        g.DrawString(Heyamei, aFont, drawBrush, StringX, StringY)
                        g.ScaleTransform(1, -1)
                    End If

                ElseIf WorkStyle = 4 Or WorkStyle = 5 Then
                    ' WorkStyles 4 and 5 draw the same highlight and label as WorkStyle 6, but on
                    ' gM instead of g.
                    drawBrush.Dispose()
                    drawBrush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 204, 255)))
                    'ｇ画面へ描写
                    gM.FillRectangle(drawBrush, wLine1)
                    drawPen.Dispose()
                    drawPen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                    gM.DrawRectangle(drawPen, wLine1)

                    If WorkSentakuSyile = 0 Then
                        gM.ScaleTransform(1, -1)
                        drawBrush.Dispose()
                        drawBrush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        SzS = gM.MeasureString(Heyamei, aFont, 3000, sf)
                        StringX = Int((Val(wxx1) + Val(wxx2)) / 2) - System.Math.Round(SzS.Width / 2, 0)
                        StringY = -Int((Val(wyy1) + Val(wyy2)) / 2) - System.Math.Round(SzS.Height / 2, 0)
                        gM.DrawString(Heyamei, aFont, drawBrush, StringX, StringY)
                        gM.ScaleTransform(1, -1)
                    ElseIf WorkSentakuSyile = 6 Then
                        gM.ScaleTransform(1, -1)
                        drawBrush.Dispose()
                        drawBrush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        Heyamei = "h=" & Heyamei
                        SzS = gM.MeasureString(Heyamei, aFont, 3000, sf)
                        StringX = Int((Val(wxx1) + Val(wxx2)) / 2) - System.Math.Round(SzS.Width / 2, 0)
                        StringY = -Int((Val(wyy1) + Val(wyy2)) / 2) - System.Math.Round(SzS.Height / 2, 0)
                        gM.DrawString(Heyamei, aFont, drawBrush, StringX, StringY)
                        gM.ScaleTransform(1, -1)
                    End If

                End If
                ' A hit sets ItijiDataCount to 4 and ends the search, releasing the drawing
                ' objects first.
                ItijiDataCount = 4
                aFont.Dispose()
                drawBrush.Dispose()
                drawPen.Dispose()
                Exit Sub
            End If
        Next

        ' Reached only when no rectangle contains the point, which clears both the selection and
        ' the buffer count.
        SentakuKaku4Count = 0
        ItijiDataCount = 0
        aFont.Dispose()
        drawBrush.Dispose()
        drawPen.Dispose()

    End Sub


End Class
