' Draws one plan sheet onto the supplied Graphics from the rows of CadData whose column 8 equals
' MMkai, in three passes over rows 1 to LineCount. Column 0 selects the figure: 4 gives a thick
' black line with filled squares at both ends, 6 a lone square, 12 a thinner coloured or grey line
' with a circle near each end, and 13 a thick line belonging to the group numbered in column 9.
' Each group of 13-rows also gets one large bold label at the centre of its bounding box. Pen4, sb
' and f are replaced in place as the colour changes, and all three are disposed at the end.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub 水平構面図(ByVal g As Graphics)

        Dim Pen4 As Pen
        ' Pen4 starts black and stays black through the first pass; the later passes dispose it
        ' and create a fresh pen for each matching row.
        Pen4 = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim sb As SolidBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))

        Dim m_FontSize As Single = 9
        ' This 9-point font is never drawn with; it is swapped for a 2500-point bold font before
        ' the first group label.
        Dim f As Font = New Font(Module1.InsatuFont, m_FontSize, System.Drawing.FontStyle.Regular)

        Dim m_PositionX As Single
        Dim m_PositionY As Single
        Dim SF As StringFormat = New StringFormat()
        '各図枚ループ
        Dim V() As Single
        ' Indices 1 to 4 hold x1, y1, x2, y2 from CadData columns 1 to 4; index 0 is not used.
        ReDim V(4)
        Dim i As Integer
        Dim j As Integer
        Dim G1 As Integer
        Dim P As Integer


        ' Returns before anything is drawn when there are no rows.
        If LineCount = 0 Then Exit Sub


        ' First pass: lines and squares in black, drawn before the later passes so those can cover
        ' them.
        For i = 1 To LineCount
            If CadData(i, 8) = MMkai And CadData(i, 0) = 4 Then
                Pen4.Width = 80
                For j = 1 To 4
                    V(j) = Val(CadData(i, j))
                Next j

                g.DrawLine(Pen4, V(1), V(2), V(3), V(4))

                ' Each 160-unit square is centred on an endpoint because it is offset by half its
                ' side, for example x = 1000 gives a square spanning 920 to 1080.
                g.FillRectangle(Brushes.Black, V(1) - 80, V(2) - 80, 160, 160)
                g.FillRectangle(Brushes.Black, V(3) - 80, V(4) - 80, 160, 160)
            ElseIf CadData(i, 8) = MMkai And CadData(i, 0) = 6 Then
                For j = 1 To 2
                    V(j) = Val(CadData(i, j))
                Next j


                ' Only columns 1 and 2 are read for type 6, so V(3) and V(4) keep whatever an
                ' earlier row left.
                g.FillRectangle(Brushes.Black, V(1) - 80, V(2) - 80, 160, 160)
            End If

        Next i

        For i = 1 To LineCount

            If CadData(i, 8) = MMkai And CadData(i, 0) = 12 Then
                ' The pen from the previous row or pass is released before it is replaced.
                Pen4.Dispose()

                If Checkカラー印刷.Checked = True Then
                    Pen4 = New Pen(ColorTranslator.FromOle(RGB(255, 153, 0)))
                Else
                    Pen4 = New Pen(ColorTranslator.FromOle(RGB(128, 128, 128)))
                End If
                Pen4.Width = 50
                For j = 1 To 4
                    V(j) = Val(CadData(i, j))
                Next j

                g.DrawLine(Pen4, V(1), V(2), V(3), V(4))


                ' Each circle's centre sits 53 units along x and 22 along y beyond its endpoint,
                ' away from the other end. For example, with x1 < x2 and y1 < y2, the box at
                ' (x1-128, y1-97) with size 150 is centred at (x1-53, y1-22). A line with equal x
                ' or equal y matches no branch and gets no circles.
                If CadData(i, 1) < CadData(i, 3) And CadData(i, 2) < CadData(i, 4) Then

                    g.DrawEllipse(Pen4, V(1) - 128, V(2) - 97, 150, 150)
                    g.DrawEllipse(Pen4, V(3) - 22, V(4) - 53, 150, 150)

                ElseIf CadData(i, 1) < CadData(i, 3) And CadData(i, 2) > CadData(i, 4) Then
                    g.DrawEllipse(Pen4, V(1) - 128, V(2) - 53, 150, 150)
                    g.DrawEllipse(Pen4, V(3) - 22, V(4) - 97, 150, 150)

                ElseIf CadData(i, 1) > CadData(i, 3) And CadData(i, 2) < CadData(i, 4) Then

                    g.DrawEllipse(Pen4, V(1) - 22, V(2) - 97, 150, 150)
                    g.DrawEllipse(Pen4, V(3) - 128, V(4) - 53, 150, 150)

                ElseIf CadData(i, 1) > CadData(i, 3) And CadData(i, 2) > CadData(i, 4) Then

                    g.DrawEllipse(Pen4, V(1) - 22, V(2) - 53, 150, 150)
                    g.DrawEllipse(Pen4, V(3) - 128, V(4) - 97, 150, 150)

                End If

            End If

        Next i

        ' Third pass, once per group number G1: it draws the group's lines, grows the group's
        ' bounding box, and then places one label.
        For G1 = 1 To YukaGoseiCount
            ' P stays 0 until the first row of the group is found, so an empty group draws no
            ' label.
            P = 0
            For i = 1 To LineCount
                If CadData(i, 8) = MMkai And CadData(i, 0) = 13 And CadData(i, 9) = G1 Then
                    ' The brush is replaced along with the pen because the label later uses sb.
                    Pen4.Dispose()
                    sb.Dispose()


                    If Checkカラー印刷.Checked = True Then
                        Pen4 = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                        sb = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 255)))
                    Else
                        Pen4 = New Pen(ColorTranslator.FromOle(RGB(128, 128, 128)))
                        sb = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
                    End If
                    Pen4.Width = 100
                    For j = 1 To 4
                        V(j) = Val(CadData(i, j))
                    Next j

                    g.DrawLine(Pen4, V(1), V(2), V(3), V(4))

                    ' The first row of a group sets the box wxx1..wxx2, wyy1..wyy2 from its own
                    ' sorted ends. Later rows below only widen that box.
                    If P = 0 Then
                        If CadData(i, 1) <= CadData(i, 3) Then
                            wxx1 = CadData(i, 1)
                            wxx2 = CadData(i, 3)
                        Else
                            wxx2 = CadData(i, 1)
                            wxx1 = CadData(i, 3)
                        End If
                        If CadData(i, 2) <= CadData(i, 4) Then
                            wyy1 = CadData(i, 2)
                            wyy2 = CadData(i, 4)
                        Else
                            wyy2 = CadData(i, 2)
                            wyy1 = CadData(i, 4)
                        End If
                        P = 1
                    Else
                        If CadData(i, 1) <= CadData(i, 3) Then
                            If wxx1 > CadData(i, 1) Then
                                wxx1 = CadData(i, 1)
                            End If
                            If wxx2 < CadData(i, 3) Then
                                wxx2 = CadData(i, 3)
                            End If
                        Else
                            If wxx1 > CadData(i, 3) Then
                                wxx1 = CadData(i, 3)
                            End If
                            If wxx2 < CadData(i, 1) Then
                                wxx2 = CadData(i, 1)
                            End If
                        End If
                        If CadData(i, 2) <= CadData(i, 4) Then
                            If wyy1 > CadData(i, 2) Then
                                wyy1 = CadData(i, 2)
                            End If
                            If wyy2 < CadData(i, 4) Then
                                wyy2 = CadData(i, 4)
                            End If
                        Else
                            If wyy1 > CadData(i, 4) Then
                                wyy1 = CadData(i, 4)
                            End If
                            If wyy2 < CadData(i, 2) Then
                                wyy2 = CadData(i, 2)
                            End If
                        End If

                    End If


                    ' W ends up as the text for the group's last matching row. Codes 1 to 16 give
                    ' circled numbers and 18 to 22 give two-digit strings. Any other code leaves W
                    ' as it was before this row.
                    If CadData(i, 10) = 1 Then
                        W = "①"
                    End If
                    If CadData(i, 10) = 2 Then
                        W = "②"
                    End If
                    If CadData(i, 10) = 3 Then
                        W = "③"
                    End If
                    If CadData(i, 10) = 4 Then
                        W = "④"
                    End If
                    If CadData(i, 10) = 5 Then
                        W = "⑤"
                    End If
                    If CadData(i, 10) = 6 Then
                        W = "⑥"
                    End If
                    If CadData(i, 10) = 7 Then
                        W = "⑦"
                    End If
                    If CadData(i, 10) = 8 Then
                        W = "⑧"
                    End If
                    If CadData(i, 10) = 9 Then
                        W = "⑨"
                    End If
                    If CadData(i, 10) = 10 Then
                        W = "⑩"
                    End If
                    If CadData(i, 10) = 11 Then
                        W = "⑪"
                    End If
                    If CadData(i, 10) = 12 Then
                        W = "⑫"
                    End If
                    If CadData(i, 10) = 13 Then
                        W = "⑬"
                    End If
                    If CadData(i, 10) = 14 Then
                        W = "⑭"
                    End If
                    If CadData(i, 10) = 15 Then
                        W = "⑮"
                    End If
                    If CadData(i, 10) = 16 Then
                        W = "⑯"
                    End If
                    If CadData(i, 10) = 17 Then
                        W = ""
                    End If
                    If CadData(i, 10) = 18 Then
                        W = "31"
                    End If
                    If CadData(i, 10) = 19 Then
                        W = "32"
                    End If
                    If CadData(i, 10) = 20 Then
                        W = "33"
                    End If
                    If CadData(i, 10) = 21 Then
                        W = "34"
                    End If
                    If CadData(i, 10) = 22 Then
                        W = "35"
                    End If
                End If
            Next i
            If P <> 0 Then
                ' The Y axis is negated only around DrawString. For that reason the label's y is
                ' written as -V(2), so the text lands at the same point as the lines.
                g.ScaleTransform(1, -1)
                m_FontSize = 2500
                f.Dispose()
                f = New Font(Module1.InsatuFont, m_FontSize, System.Drawing.FontStyle.Bold)

                ' Int truncates the box centre; for example, wxx1 = 1000 and wxx2 = 4001 give
                ' 2500.
                V(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                V(2) = Int((Val(wyy1) + Val(wyy2)) / 2)

                ' The text is measured with a 3000-unit layout width so it can be centred by
                ' subtracting half its size.
                Dim textSize As SizeF = g.MeasureString(W, f, 3000, SF)

                m_PositionX = CSng(V(1) - Math.Round(textSize.Width / 2, 0))
                m_PositionY = CSng(-V(2) - Math.Round(textSize.Height / 2, 0))
                g.DrawString(W, f, sb, m_PositionX, m_PositionY)
                ' Negating Y a second time cancels the first flip before the next group is drawn.
                g.ScaleTransform(1, -1)
            End If
        Next G1
        ' Releases whichever pen, brush and font were created last.
        Pen4.Dispose()
        sb.Dispose()
        f.Dispose()
    End Sub
End Class
