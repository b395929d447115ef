' Draws, on the shared Graphics g, every CadData row of kind 13 that belongs to the current Kaisu
' as an 80-wide line, grouped by the index in column 9, and writes one label at the centre of each
' group's bounding box. Each group's extent is gathered in the form fields wxx1, wxx2, wyy1 and
' wyy2. Its label comes from column 10 of the group's last matching row. A first pass draws every
' group, blue or magenta by column 7. A second pass redraws only the column-7 = 5 rows and their
' labels, so they are painted over what the first pass left.
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.FileIO
Imports System.Math


Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads LineCount, YukaGoseiCount, Kaisu, scaleFactor and CadData, and overwrites wxx1, wxx2,
    ''' wyy1 and wyy2 as scratch space; nothing is drawn when either count is zero.
    ''' </summary>
    Private Sub YukaGoseiHyoji()
        Dim pPoint(4) As Integer
        Dim sf As System.Drawing.Font
        Dim i, j, ij, i1 As Integer
        Dim ForeBrush As System.Drawing.SolidBrush
        Dim myPen As System.Drawing.Pen
        Dim fSngX As Single
        Dim fSngY As Single
        Dim myStringFormat As System.Drawing.StringFormat
        Dim strText As String = ""
        Dim mySizeF As System.Drawing.SizeF
        Dim FontSize As Integer

        FontSize = 500
        ' Once scaleFactor passes 0.04 the label size becomes Fix(20 / scaleFactor), so it shrinks
        ' as the scale grows: 0.08 gives Fix(500 * 0.04 / 0.08) = 250, while 0.02 keeps 500.
        If scaleFactor > 0.04 Then FontSize = Fix(FontSize * 0.04 / scaleFactor)
        sf = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
        myStringFormat = New StringFormat
        ' This pen and brush give the first Dispose in the loop and the closing Dispose an object
        ' to release; each matching row replaces them before anything is drawn.
        myPen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        ForeBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))

        If LineCount > 0 And YukaGoseiCount > 0 Then
            ' First pass, one group per index i. j records whether the group has matched a row
            ' yet, which decides both how the bounding box starts and whether a label is drawn.
            For i = 1 To YukaGoseiCount
                j = 0

                For ij = 1 To LineCount
                    ' A row joins group i when column 9 equals i, column 8 equals Kaisu and column
                    ' 0 equals 13; Val turns the stored strings into numbers, and a non-numeric
                    ' cell reads as 0.
                    If Val(CadData(ij, 9)) = i And Val(CadData(ij, 8)) = Kaisu And Val(CadData(ij, 0)) = 13 Then

                        ' Pen and brush are replaced for every matching row, so the brush left by
                        ' the group's last row sets its label colour; column 7 = 5 gives magenta,
                        ' any other value blue.
                        myPen.Dispose() : ForeBrush.Dispose()
                        If Val(CadData(ij, 7)) = 5 Then
                            myPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                            ForeBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        Else
                            myPen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                            ForeBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 255)))
                        End If

                        myPen.Width = 80
                        For i1 = 1 To 4
                            ' Columns 1 to 4 are passed to DrawLine as x1, y1, x2, y2. Int rounds
                            ' toward negative infinity, so 12.7 becomes 12 and -0.5 becomes -1.
                            pPoint(i1) = Int(Val(CadData(ij, i1)))
                        Next

                        g.DrawLine(myPen, pPoint(1), pPoint(2), pPoint(3), pPoint(4))

                        ' The first matching row seeds the box from its own endpoints, ordered so
                        ' wxx1 <= wxx2 and wyy1 <= wyy2; later rows only widen it. Example:
                        ' (100,200)-(300,50) seeds x 100..300, y 50..200, then (50,0)-(120,400)
                        ' widens it to x 50..300, y 0..400.
                        If j = 0 Then
                            If Val(CadData(ij, 1)) <= Val(CadData(ij, 3)) Then wxx1 = Val(CadData(ij, 1)) : wxx2 = Val(CadData(ij, 3)) _
                            Else wxx2 = Val(CadData(ij, 1)) : wxx1 = Val(CadData(ij, 3))

                            If Val(CadData(ij, 2)) <= Val(CadData(ij, 4)) Then wyy1 = Val(CadData(ij, 2)) : wyy2 = Val(CadData(ij, 4)) _
                            Else wyy2 = Val(CadData(ij, 2)) : wyy1 = Val(CadData(ij, 4))

                            j = 1
                        Else
                            ' Each row's endpoints are ordered first, so only its smaller
                            ' coordinate is tested against the low bound and only its larger one
                            ' against the high bound.
                            If Val(CadData(ij, 1)) <= Val(CadData(ij, 3)) Then
                                If wxx1 > Val(CadData(ij, 1)) Then wxx1 = Val(CadData(ij, 1))
                                If wxx2 < Val(CadData(ij, 3)) Then wxx2 = Val(CadData(ij, 3))
                            Else
                                If wxx1 > Val(CadData(ij, 3)) Then wxx1 = Val(CadData(ij, 3))
                                If wxx2 < Val(CadData(ij, 1)) Then wxx2 = Val(CadData(ij, 1))
                            End If

                            If Val(CadData(ij, 2)) <= Val(CadData(ij, 4)) Then
                                If wyy1 > Val(CadData(ij, 2)) Then wyy1 = Val(CadData(ij, 2))
                                If wyy2 < Val(CadData(ij, 4)) Then wyy2 = Val(CadData(ij, 4))
                            Else
                                If wyy1 > Val(CadData(ij, 4)) Then wyy1 = Val(CadData(ij, 4))
                                If wyy2 < Val(CadData(ij, 2)) Then wyy2 = Val(CadData(ij, 2))
                            End If
                        End If


                        ' Column 10 picks the label: 1 to 16 give circled digits, 17 an empty
                        ' label, and 18 to 22 the texts 31 to 35. Any other value leaves strText
                        ' as it was, possibly from an earlier row or group, because strText is
                        ' never reset.
                        If Val(CadData(ij, 10)) = 1 Then strText = "①"
                        If Val(CadData(ij, 10)) = 2 Then strText = "②"
                        If Val(CadData(ij, 10)) = 3 Then strText = "③"
                        If Val(CadData(ij, 10)) = 4 Then strText = "④"
                        If Val(CadData(ij, 10)) = 5 Then strText = "⑤"
                        If Val(CadData(ij, 10)) = 6 Then strText = "⑥"
                        If Val(CadData(ij, 10)) = 7 Then strText = "⑦"
                        If Val(CadData(ij, 10)) = 8 Then strText = "⑧"
                        If Val(CadData(ij, 10)) = 9 Then strText = "⑨"
                        If Val(CadData(ij, 10)) = 10 Then strText = "⑩"
                        If Val(CadData(ij, 10)) = 11 Then strText = "⑪"
                        If Val(CadData(ij, 10)) = 12 Then strText = "⑫"
                        If Val(CadData(ij, 10)) = 13 Then strText = "⑬"
                        If Val(CadData(ij, 10)) = 14 Then strText = "⑭"
                        If Val(CadData(ij, 10)) = 15 Then strText = "⑮"
                        If Val(CadData(ij, 10)) = 16 Then strText = "⑯"
                        If Val(CadData(ij, 10)) = 17 Then strText = ""
                        If Val(CadData(ij, 10)) = 18 Then strText = "31"
                        If Val(CadData(ij, 10)) = 19 Then strText = "32"
                        If Val(CadData(ij, 10)) = 20 Then strText = "33"
                        If Val(CadData(ij, 10)) = 21 Then strText = "34"
                        If Val(CadData(ij, 10)) = 22 Then strText = "35"
                    End If
                Next

                ' j is nonzero only when the group matched at least one row, so empty groups get
                ' no label.
                If j Then
                    ' ScaleTransform multiplies the current matrix, so this flip and the one after
                    ' DrawString cancel out. Between them, the y anchor must be negated to land on
                    ' the same point.
                    g.ScaleTransform(1, -1)
                    sf.Dispose()
                    FontSize = 500
                    If scaleFactor > 0.04 Then FontSize = Fix(FontSize * 0.04 / scaleFactor)
                    sf = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
                    ' The label anchor is the box centre: x 50..300 and y 0..400 give (175, 200).
                    pPoint(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                    pPoint(2) = Int((Val(wyy1) + Val(wyy2)) / 2)

                    ' 3000 is the layout width limit used for measuring; the measured size is then
                    ' used to centre the text on the anchor.
                    mySizeF = g.MeasureString(strText, sf, 3000, myStringFormat)

                    ' With anchor (175, 200) and a 60 by 40 measured size, the top-left is (145,
                    ' -220) in the flipped space. The text spans -220 to -180 there, which maps
                    ' back to 180..220 around y 200.
                    fSngX = pPoint(1) - Math.Round((mySizeF.Width / 2), 0)
                    fSngY = -pPoint(2) - Math.Round((mySizeF.Height / 2), 0)

                    g.DrawString(strText, sf, ForeBrush, fSngX, fSngY)
                    g.ScaleTransform(1, -1)
                End If
            Next

            ' Second pass, the same steps for column-7 = 5 rows only, always in magenta. Drawn
            ' after the first pass, these lines and labels land on top of it. A group with no such
            ' row gets no label here.
            For i = 1 To YukaGoseiCount
                j = 0

                For ij = 1 To LineCount
                    If Val(CadData(ij, 9)) = i And Val(CadData(ij, 8)) = Kaisu And Val(CadData(ij, 0)) = 13 And Val(CadData(ij, 7)) = 5 Then

                        myPen.Dispose() : ForeBrush.Dispose()
                        myPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        ForeBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))

                        myPen.Width = 80
                        For i1 = 1 To 4
                            pPoint(i1) = Int(Val(CadData(ij, i1)))
                        Next

                        g.DrawLine(myPen, pPoint(1), pPoint(2), pPoint(3), pPoint(4))

                        If j = 0 Then
                            If Val(CadData(ij, 1)) <= Val(CadData(ij, 3)) Then wxx1 = Val(CadData(ij, 1)) : wxx2 = Val(CadData(ij, 3)) _
                            Else wxx2 = Val(CadData(ij, 1)) : wxx1 = Val(CadData(ij, 3))

                            If Val(CadData(ij, 2)) <= Val(CadData(ij, 4)) Then wyy1 = Val(CadData(ij, 2)) : wyy2 = Val(CadData(ij, 4)) _
                            Else wyy2 = Val(CadData(ij, 2)) : wyy1 = Val(CadData(ij, 4))

                            j = 1
                        Else
                            If Val(CadData(ij, 1)) <= Val(CadData(ij, 3)) Then
                                If wxx1 > Val(CadData(ij, 1)) Then wxx1 = Val(CadData(ij, 1))
                                If wxx2 < Val(CadData(ij, 3)) Then wxx2 = Val(CadData(ij, 3))
                            Else
                                If wxx1 > Val(CadData(ij, 3)) Then wxx1 = Val(CadData(ij, 3))
                                If wxx2 < Val(CadData(ij, 1)) Then wxx2 = Val(CadData(ij, 1))
                            End If

                            If Val(CadData(ij, 2)) <= Val(CadData(ij, 4)) Then
                                If wyy1 > Val(CadData(ij, 2)) Then wyy1 = Val(CadData(ij, 2))
                                If wyy2 < Val(CadData(ij, 4)) Then wyy2 = Val(CadData(ij, 4))
                            Else
                                If wyy1 > Val(CadData(ij, 4)) Then wyy1 = Val(CadData(ij, 4))
                                If wyy2 < Val(CadData(ij, 2)) Then wyy2 = Val(CadData(ij, 2))
                            End If
                        End If


                        ' Same label mapping as the first pass. strText still holds whatever the
                        ' first pass or an earlier group left.
                        If Val(CadData(ij, 10)) = 1 Then strText = "①"
                        If Val(CadData(ij, 10)) = 2 Then strText = "②"
                        If Val(CadData(ij, 10)) = 3 Then strText = "③"
                        If Val(CadData(ij, 10)) = 4 Then strText = "④"
                        If Val(CadData(ij, 10)) = 5 Then strText = "⑤"
                        If Val(CadData(ij, 10)) = 6 Then strText = "⑥"
                        If Val(CadData(ij, 10)) = 7 Then strText = "⑦"
                        If Val(CadData(ij, 10)) = 8 Then strText = "⑧"
                        If Val(CadData(ij, 10)) = 9 Then strText = "⑨"
                        If Val(CadData(ij, 10)) = 10 Then strText = "⑩"
                        If Val(CadData(ij, 10)) = 11 Then strText = "⑪"
                        If Val(CadData(ij, 10)) = 12 Then strText = "⑫"
                        If Val(CadData(ij, 10)) = 13 Then strText = "⑬"
                        If Val(CadData(ij, 10)) = 14 Then strText = "⑭"
                        If Val(CadData(ij, 10)) = 15 Then strText = "⑮"
                        If Val(CadData(ij, 10)) = 16 Then strText = "⑯"
                        If Val(CadData(ij, 10)) = 17 Then strText = ""
                        If Val(CadData(ij, 10)) = 18 Then strText = "31"
                        If Val(CadData(ij, 10)) = 19 Then strText = "32"
                        If Val(CadData(ij, 10)) = 20 Then strText = "33"
                        If Val(CadData(ij, 10)) = 21 Then strText = "34"
                        If Val(CadData(ij, 10)) = 22 Then strText = "35"
                    End If
                Next

                ' As in the first pass, a label is drawn only for a group that matched a column-7
                ' = 5 row.
                If j Then
                    g.ScaleTransform(1, -1)
                    sf.Dispose()
                    FontSize = 500
                    If scaleFactor > 0.04 Then FontSize = Fix(FontSize * 0.04 / scaleFactor)
                    sf = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
                    pPoint(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                    pPoint(2) = Int((Val(wyy1) + Val(wyy2)) / 2)

                    mySizeF = g.MeasureString(strText, sf, 3000, myStringFormat)

                    fSngX = pPoint(1) - Math.Round((mySizeF.Width / 2), 0)
                    fSngY = -pPoint(2) - Math.Round((mySizeF.Height / 2), 0)

                    g.DrawString(strText, sf, ForeBrush, fSngX, fSngY)
                    g.ScaleTransform(1, -1)

                End If
            Next
        End If

        ' Releases the font and whichever pen and brush were created last, in either pass or at
        ' the start.
        sf.Dispose() : myPen.Dispose() : ForeBrush.Dispose()
    End Sub

End Class
