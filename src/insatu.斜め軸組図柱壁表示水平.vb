' Draws an elevation of the items lying on the slanted line held in NanameSinData(NTori, ...),
' placing each item by its x coordinate only, and draws nothing unless that line record's type
' code is 3. CadData rows are matched against the line within tolerance SakuzuGosa. Each row's
' column 8 picks a height band: 1 for 500 to 3000, 2 for 3300 to 6000. Three passes over rows 1 to
' LineCount run in order: column outlines with shaded, labelled panels between them; type 8 bars
' sized by what meets their point; then type 9 bars. Panel values pass between steps through
' class-level fields such as SujiNagasa1, ItijiHyoji and W.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All outlines, fills and labels go to g. Every y flip made for text is undone by a second
    ''' flip right after the DrawString, so g's transform ends as it started.
    ''' </summary>
    Private Sub 斜め軸組図柱壁表示水平(ByVal g As Graphics)
        Dim lineTmp() As Single
        Dim Count As Integer
        Dim Count2 As Integer
        Dim pf As Font
        Dim PointX3 As Integer
        Dim PointY3 As Integer
        Dim PointX4 As Integer
        Dim PointY4 As Integer
        Dim PointX5 As Integer
        Dim PointY5 As Integer
        Dim PointX6 As Integer
        Dim PointY6 As Integer
        Dim PointX7 As Integer
        Dim PointY7 As Integer
        Dim PointX As Single
        Dim PointY As Single
        ' This pen and the brush below are placeholders; each matching row replaces them with a
        ' colour chosen from the colour-print checkbox.
        Dim p As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim HB As HatchBrush
        Dim sb As SolidBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        HB = New HatchBrush(HatchStyle.ForwardDiagonal, Color.Black, Color.White)
        Dim Recta As Rectangle
        ' pf is used for both panel labels. Its 800 size is drawn in the same transformed space as
        ' the 500 to 6000 heights used below.
        pf = New Font(Module1.InsatuFont, 800, FontStyle.Regular)

        Dim points As Point() = {New Point(-3000, -3000), New Point(-1000, -3000), New Point(-2500, -500)}

        Dim sf As StringFormat
        sf = New StringFormat
        Dim iSizeF As SizeF
        Dim Moji As String
        Dim PointF0 As Point
        Dim PointF1 As Point
        Dim PointF2 As Point
        Dim PointF3 As Point
        Dim Slope As Single
        Dim NiseRb As Single
        Dim Long1 As Integer
        Dim 描点始点X As Single
        Dim 描点始点Y As Single
        ' Slots 1 to 4 hold x1, y1, x2, y2 of one diagonal at a time. Slot 0 is never written.
        ReDim lineTmp(4)
        Dim Kiridasi1 As Integer
        Dim Kiridasi2 As Integer
        Dim style As FontStyle

        Moji = ""
        ' A runtime error in any later statement is ignored and execution continues with the next
        ' statement, so one bad row does not stop the rest of the drawing.
        On Error Resume Next

        ' The Else branch at the end is empty, so for any other type code the method returns with
        ' nothing drawn.
        If NanameSinData(NTori, 0) = 3 Then '筋交いの時

            ' Columns 1 and 3 are x values and 2 and 4 are y values. Example: a line from (0,0) to
            ' (4000,2000) gives slope 0.5, so a point at x 1000 counts as on the line when its y
            ' is within SakuzuGosa of 500.
            Slope = (NanameSinData(NTori, 4) - NanameSinData(NTori, 2)) / (NanameSinData(NTori, 3) - NanameSinData(NTori, 1)) '線の傾き
            For Count = 1 To LineCount
                ' VB evaluates And before Or. This test therefore passes a row of type 4, 41 or 6
                ' whose first x lies in the line's x span widened by SakuzuGosa, or any row whose
                ' second x lies in that span. The branches below then apply the exact on-line
                ' checks.
                If (CadData(Count, 0) = 4 Or CadData(Count, 0) = 41 Or CadData(Count, 0) = 6) And ((CadData(Count, 1) >= NanameSinData(NTori, 1) - SakuzuGosa) And (CadData(Count, 1) <= NanameSinData(NTori, 3) + SakuzuGosa)) Or ((CadData(Count, 3) >= NanameSinData(NTori, 1) - SakuzuGosa) And (CadData(Count, 3) <= NanameSinData(NTori, 3) + SakuzuGosa)) Then
                    '   線分
                    If CadData(Count, 0) = 4 And (CadData(Count, 2) >= ((CadData(Count, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa) And CadData(Count, 2) <= ((CadData(Count, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa)) And (CadData(Count, 4) >= ((CadData(Count, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa) And CadData(Count, 4) <= ((CadData(Count, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa)) Then

                        ' Reached for type 4 rows whose two endpoints both lie on the line. These
                        ' are the only rows that can get a shaded panel and labels. The previous
                        ' pen is disposed before a new one replaces it.
                        p.Dispose()
                        ' Colour printing draws column outlines in blue; otherwise black.
                        If Checkカラー印刷.Checked Then
                            p = New Pen(System.Drawing.Brushes.Blue)
                        Else
                            p = New Pen(System.Drawing.Brushes.Black)
                        End If
                        p.Width = 30
                        ' Band 1 columns are 100 wide and centred on each endpoint's x. Example: x
                        ' 1000 gives a rectangle from 950 to 1050, spanning heights 500 to 3000.
                        If CadData(Count, 8) = 1 Then
                            Recta.X = Int(Val(CadData(Count, 1)) - 50)
                            Recta.Y = 500
                            Recta.Width = 100
                            Recta.Height = 2500
                            g.DrawRectangle(p, Recta)
                            Recta.X = Int(Val(CadData(Count, 3)) - 50)
                            Recta.Y = 500
                            Recta.Width = 100
                            Recta.Height = 2500
                            g.DrawRectangle(p, Recta)
                            ' The panel step below reads these corners and ItijiHyoji (the row
                            ' index), not Count.
                            SujiNagasa1 = Val(CadData(Count, 1))
                            SujiNagasa2 = Val(CadData(Count, 3))
                            SujiTakasa1 = 500
                            SujiTakasa2 = 3000
                            ItijiHyoji = Count
                            ' Segment length, truncated toward zero. Example: endpoints (0,0) and
                            ' (600,800) give 1000.
                            SumSyahen = Fix(Math.Sqrt((CadData(Count, 3) - CadData(Count, 1)) ^ 2 + (CadData(Count, 4) - CadData(Count, 2)) ^ 2))
                            ' Miman900Chk = 0 sets the short-segment limit to 899; any other value
                            ' sets it to 599. A segment below the limit skips its panel. When
                            ' DFRenkabe is True, the skip happens only if column 33 is 5.
                            If Miman900Chk = 0 Then
                                If SumSyahen < 899 Then
                                    If DFRenkabe = True Then
                                        If Val(CadData(Count, 33)) = 5 Then
                                            GoTo RNext1
                                        End If
                                    Else
                                        GoTo RNext1
                                    End If
                                End If
                            Else
                                If SumSyahen < 599 Then
                                    If DFRenkabe = True Then
                                        If Val(CadData(Count, 33)) = 5 Then
                                            GoTo RNext1
                                        End If
                                    Else
                                        GoTo RNext1
                                    End If
                                End If
                            End If
                        ElseIf CadData(Count, 8) = 2 Then
                            Recta.X = Int(Val(CadData(Count, 1)) - 50)
                            Recta.Y = 3300
                            Recta.Width = 100
                            Recta.Height = 2700
                            g.DrawRectangle(p, Recta)
                            Recta.X = Int(Val(CadData(Count, 3)) - 50)
                            Recta.Y = 3300
                            Recta.Width = 100
                            Recta.Height = 2700
                            g.DrawRectangle(p, Recta)
                            SujiNagasa1 = Val(CadData(Count, 1))
                            SujiNagasa2 = Val(CadData(Count, 3))
                            SujiTakasa1 = 3300
                            SujiTakasa2 = 6000
                            ItijiHyoji = Count
                            SumSyahen = Fix(Math.Sqrt((CadData(Count, 3) - CadData(Count, 1)) ^ 2 + (CadData(Count, 4) - CadData(Count, 2)) ^ 2))
                            If Miman900Chk = 0 Then
                                If SumSyahen < 899 Then
                                    If DFRenkabe = True Then
                                        If Val(CadData(Count, 33)) = 5 Then
                                            GoTo RNext1
                                        End If
                                    Else
                                        GoTo RNext1
                                    End If
                                End If
                            Else
                                If SumSyahen < 599 Then
                                    If DFRenkabe = True Then
                                        If Val(CadData(Count, 33)) = 5 Then
                                            GoTo RNext1
                                        End If
                                    Else
                                        GoTo RNext1
                                    End If
                                End If
                            End If
                        End If
                        ' A positive column 20 keeps the column outlines but skips the panel and
                        ' labels.
                        If CadData(Count, 20) > 0 Then
                            GoTo RNext1
                        End If
                        ' This width is overwritten before any line is drawn with it.
                        p.Width = 50
                        ' Column 10 is the value printed in the panel. Zero means no panel is
                        ' drawn for this row.
                        If CadData(ItijiHyoji, 10) = 0 Then
                            GoTo RNext1
                        Else
                            sb.Dispose()
                            sb = New SolidBrush(ColorTranslator.FromOle(RGB(208, 208, 208)))
                            ' Puts the smaller x first. The heights are swapped together with the
                            ' x values, so each height stays paired with its x and the diagonals
                            ' below keep their direction.
                            If SujiNagasa1 > SujiNagasa2 Then
                                Dim Irekae As Single
                                Irekae = SujiNagasa1
                                SujiNagasa1 = SujiNagasa2
                                SujiNagasa2 = Irekae
                                Irekae = SujiTakasa1
                                SujiTakasa1 = SujiTakasa2
                                SujiTakasa2 = Irekae
                            End If
                            ' The fill stops 50 short of each column centre, which lands on the
                            ' inner faces of the 100-wide columns. Example: x 1000 and 2000 in
                            ' band 1 give X 1050, Y 550, width 900, height 2400.
                            Recta.X = Int(SujiNagasa1 + 50)
                            Recta.Y = Int(Math.Min(SujiTakasa1, SujiTakasa2) + 50)
                            Recta.Width = Int(Math.Abs((SujiNagasa1 + 50) - (SujiNagasa2 - 50)))
                            Recta.Height = Int(Math.Abs(SujiTakasa1 - SujiTakasa2) - 100)
                            g.FillRectangle(sb, Recta)

                            ' Flipping y lets text draw upright. Points must then be given with
                            ' negated y, which is why PointY below is negative.
                            g.ScaleTransform(1, -1)

                            ' The grey fill brush is recoloured black and reused for both labels.
                            sb.Color = Color.Black
                            ' W is a class-level field. It first holds the panel value with two
                            ' decimals, for example 2.5 becomes "2.50".
                            W = Format(CadData(ItijiHyoji, 10), "0.00")
                            ' MeasureString is limited to a 2000-wide layout box. The returned
                            ' size is used to centre the text.
                            iSizeF = g.MeasureString(W, pf, 2000, sf)
                            PointX = (SujiNagasa1 + SujiNagasa2) / 2 - iSizeF.Width / 2
                            ' Centres the value label on the panel's midpoint. Example: heights
                            ' 500 and 3000 give a midpoint of 1750, so the label's top sits at
                            ' -1750 minus half its height.
                            PointY = -(SujiTakasa1 + SujiTakasa2) / 2 - iSizeF.Height / 2
                            g.DrawString(W, pf, sb, PointX, PointY)
                            ' Second flip restores the transform for the line drawing that
                            ' follows.
                            g.ScaleTransform(1, -1)

                            p.Width = 10
                            p.Color = Color.Black
                            ' Column 13 picks the diagonal pattern and size label. 1, 4 and 7 draw
                            ' one diagonal; 2, 5 and 8 draw the other; 3, 6 and 9 draw both. Codes
                            ' 1 to 3 label "30*90", 4 to 6 "45*90", and 7 to 9 "90*90". Code 0
                            ' stops after the value label.
                            Select Case CadData(ItijiHyoji, 13)
                                Case 0
                                    GoTo RNext1
                                Case 1
                                    ' This diagonal runs from the left column's inner face at that
                                    ' column's height to the right column's inner face at the
                                    ' other height.
                                    lineTmp(1) = Int(SujiNagasa1 + 50)
                                    lineTmp(2) = Int(SujiTakasa1)
                                    lineTmp(3) = Int(SujiNagasa2 - 50)
                                    lineTmp(4) = Int(SujiTakasa2)
                                    g.DrawLine(p, lineTmp(1), lineTmp(2), lineTmp(3), lineTmp(4))
                                    W = "30*90"
                                Case 2
                                    ' This is the mirror diagonal: the left end takes the right
                                    ' column's height.
                                    lineTmp(1) = Int(SujiNagasa1 + 50)
                                    lineTmp(2) = Int(SujiTakasa2)
                                    lineTmp(3) = Int(SujiNagasa2 - 50)
                                    lineTmp(4) = Int(SujiTakasa1)
                                    g.DrawLine(p, lineTmp(1), lineTmp(2), lineTmp(3), lineTmp(4))
                                    W = "30*90"
                                Case 3
                                    ' Both diagonals are drawn, forming an X across the panel.
                                    lineTmp(1) = Int(SujiNagasa1 + 50)
                                    lineTmp(2) = Int(SujiTakasa1)
                                    lineTmp(3) = Int(SujiNagasa2 - 50)
                                    lineTmp(4) = Int(SujiTakasa2)
                                    g.DrawLine(p, lineTmp(1), lineTmp(2), lineTmp(3), lineTmp(4))
                                    lineTmp(1) = Int(SujiNagasa1 + 50)
                                    lineTmp(2) = Int(SujiTakasa2)
                                    lineTmp(3) = Int(SujiNagasa2 - 50)
                                    lineTmp(4) = Int(SujiTakasa1)
                                    g.DrawLine(p, lineTmp(1), lineTmp(2), lineTmp(3), lineTmp(4))
                                    W = "30*90"
                                Case 4
                                    ' Same geometry as case 1; only the size label differs.
                                    lineTmp(1) = Int(SujiNagasa1 + 50)
                                    lineTmp(2) = Int(SujiTakasa1)
                                    lineTmp(3) = Int(SujiNagasa2 - 50)
                                    lineTmp(4) = Int(SujiTakasa2)
                                    g.DrawLine(p, lineTmp(1), lineTmp(2), lineTmp(3), lineTmp(4))
                                    W = "45*90"
                                Case 5
                                    lineTmp(1) = Int(SujiNagasa1 + 50)
                                    lineTmp(2) = Int(SujiTakasa2)
                                    lineTmp(3) = Int(SujiNagasa2 - 50)
                                    lineTmp(4) = Int(SujiTakasa1)
                                    g.DrawLine(p, lineTmp(1), lineTmp(2), lineTmp(3), lineTmp(4))
                                    W = "45*90"
                                Case 6
                                    lineTmp(1) = Int(SujiNagasa1 + 50)
                                    lineTmp(2) = Int(SujiTakasa1)
                                    lineTmp(3) = Int(SujiNagasa2 - 50)
                                    lineTmp(4) = Int(SujiTakasa2)
                                    g.DrawLine(p, lineTmp(1), lineTmp(2), lineTmp(3), lineTmp(4))
                                    lineTmp(1) = Int(SujiNagasa1 + 50)
                                    lineTmp(2) = Int(SujiTakasa2)
                                    lineTmp(3) = Int(SujiNagasa2 - 50)
                                    lineTmp(4) = Int(SujiTakasa1)
                                    g.DrawLine(p, lineTmp(1), lineTmp(2), lineTmp(3), lineTmp(4))
                                    W = "45*90"
                                Case 7
                                    ' Same geometry as case 1, with the 90*90 label.
                                    lineTmp(1) = Int(SujiNagasa1 + 50)
                                    lineTmp(2) = Int(SujiTakasa1)
                                    lineTmp(3) = Int(SujiNagasa2 - 50)
                                    lineTmp(4) = Int(SujiTakasa2)
                                    g.DrawLine(p, lineTmp(1), lineTmp(2), lineTmp(3), lineTmp(4))
                                    W = "90*90"
                                Case 8
                                    lineTmp(1) = Int(SujiNagasa1 + 50)
                                    lineTmp(2) = Int(SujiTakasa2)
                                    lineTmp(3) = Int(SujiNagasa2 - 50)
                                    lineTmp(4) = Int(SujiTakasa1)
                                    g.DrawLine(p, lineTmp(1), lineTmp(2), lineTmp(3), lineTmp(4))
                                    W = "90*90"
                                Case 9
                                    lineTmp(1) = Int(SujiNagasa1 + 50)
                                    lineTmp(2) = Int(SujiTakasa1)
                                    lineTmp(3) = Int(SujiNagasa2 - 50)
                                    lineTmp(4) = Int(SujiTakasa2)
                                    g.DrawLine(p, lineTmp(1), lineTmp(2), lineTmp(3), lineTmp(4))
                                    lineTmp(1) = Int(SujiNagasa1 + 50)
                                    lineTmp(2) = Int(SujiTakasa2)
                                    lineTmp(3) = Int(SujiNagasa2 - 50)
                                    lineTmp(4) = Int(SujiTakasa1)
                                    g.DrawLine(p, lineTmp(1), lineTmp(2), lineTmp(3), lineTmp(4))
                                    W = "90*90"
                            End Select
                            ' The size label is placed in the same flipped space as the value
                            ' label.
                            g.ScaleTransform(1, -1)
                            iSizeF = g.MeasureString(W, pf, 2000, sf)
                            PointX = (SujiNagasa1 + SujiNagasa2) / 2 - iSizeF.Width / 2
                            ' Adding half the height instead of subtracting it starts this label
                            ' where the value label ends, so the two labels stack at the panel
                            ' centre.
                            PointY = -(SujiTakasa1 + SujiTakasa2) / 2 + iSizeF.Height / 2
                            g.DrawString(W, pf, sb, PointX, PointY)
                            g.ScaleTransform(1, -1)
                        End If
                    ElseIf (CadData(Count, 0) = 41 And (CadData(Count, 2) >= ((CadData(Count, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa) And CadData(Count, 2) <= ((CadData(Count, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa)) And (CadData(Count, 4) >= ((CadData(Count, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa) And CadData(Count, 4) <= ((CadData(Count, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa))) Then

                        '   線分
                        p.Dispose()
                        ' Type 41 rows with both endpoints on the line draw only the two column
                        ' outlines. They get no length check, panel or label.
                        If Checkカラー印刷.Checked Then
                            p = New Pen(System.Drawing.Brushes.Blue)
                        Else
                            p = New Pen(System.Drawing.Brushes.Black)
                        End If
                        p.Width = 30
                        If CadData(Count, 8) = 1 Then
                            Recta.X = Int(Val(CadData(Count, 1)) - 50)
                            Recta.Y = 500
                            Recta.Width = 100
                            Recta.Height = 2500
                            g.DrawRectangle(p, Recta)
                            Recta.X = Int(Val(CadData(Count, 3)) - 50)
                            Recta.Y = 500
                            Recta.Width = 100
                            Recta.Height = 2500
                            g.DrawRectangle(p, Recta)
                        ElseIf CadData(Count, 8) = 2 Then
                            Recta.X = Int(Val(CadData(Count, 1)) - 50)
                            Recta.Y = 3300
                            Recta.Width = 100
                            Recta.Height = 2700
                            g.DrawRectangle(p, Recta)
                            Recta.X = Int(Val(CadData(Count, 3)) - 50)
                            Recta.Y = 3300
                            Recta.Width = 100
                            Recta.Height = 2700
                            g.DrawRectangle(p, Recta)
                        End If
                    ElseIf ((CadData(Count, 0) = 4 Or CadData(Count, 0) = 41 Or CadData(Count, 0) = 6) And ((CadData(Count, 2) >= ((CadData(Count, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa) And CadData(Count, 2) <= ((CadData(Count, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa)))) Then
                        p.Dispose()
                        If Checkカラー印刷.Checked Then
                            p = New Pen(System.Drawing.Brushes.Blue)
                        Else
                            p = New Pen(System.Drawing.Brushes.Black)
                        End If
                        p.Width = 30
                        ' The band choice matches the paired-column case: 500 to 3000 for band 1,
                        ' 3300 to 6000 for band 2.
                        If CadData(Count, 8) = 1 Then
                            Recta.X = Int(Val(CadData(Count, 1)) - 50)
                            Recta.Y = 500
                            Recta.Width = 100
                            Recta.Height = 2500
                            g.DrawRectangle(p, Recta)
                        ElseIf CadData(Count, 8) = 2 Then
                            Recta.X = Int(Val(CadData(Count, 1)) - 50)
                            Recta.Y = 3300
                            Recta.Width = 100
                            Recta.Height = 2700
                            g.DrawRectangle(p, Recta)
                        End If
                    ElseIf ((CadData(Count, 0) = 4 Or CadData(Count, 0) = 41) And (CadData(Count, 4) >= ((CadData(Count, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa) And CadData(Count, 4) <= ((CadData(Count, 3) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa))) Then
                        p.Dispose()
                        If Checkカラー印刷.Checked Then
                            p = New Pen(System.Drawing.Brushes.Blue)
                        Else
                            p = New Pen(System.Drawing.Brushes.Black)
                        End If
                        p.Width = 30
                        If CadData(Count, 8) = 1 Then
                            Recta.X = Int(Val(CadData(Count, 3)) - 50)
                            Recta.Y = 500
                            Recta.Width = 100
                            Recta.Height = 2500
                            g.DrawRectangle(p, Recta)
                        ElseIf CadData(Count, 8) = 2 Then
                            Recta.X = Int(Val(CadData(Count, 3)) - 50)
                            Recta.Y = 3300
                            Recta.Width = 100
                            Recta.Height = 2700
                            g.DrawRectangle(p, Recta)
                        End If
                    End If
                End If
' Every GoTo RNext1 above lands here and moves on to the next row.
RNext1:
            Next Count
            ' Stays at 30 through the later passes. These passes only fill, so the width has no
            ' visible effect there.
            p.Width = 30
            For Count = 1 To LineCount
                ' Second pass: type 8 rows whose first point lies on the line.
                If (CadData(Count, 0) = 8 And (CadData(Count, 2) >= ((CadData(Count, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa) And CadData(Count, 2) <= ((CadData(Count, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa))) Then
                    ' The flags start at 0 for each type 8 row. They record whether anything in
                    ' band 1 or band 2 meets its point.
                    Kiridasi1 = 0
                    Kiridasi2 = 0
                    Long1 = 0
                    ' Scans every row, including the current one. A flag is only ever set to 1
                    ' here, so any match in the scan keeps it set.
                    For Count2 = 1 To LineCount
                        ' Band 1 match: a type 4 or 41 row with either endpoint, or a type 6 row
                        ' with its first point, within SakuzuGosa of this row's point in both x
                        ' and y.
                        If (CadData(Count2, 8) = 1 And (CadData(Count2, 0) = 4 Or CadData(Count2, 0) = 41) And CadData(Count2, 1) >= CadData(Count, 1) - SakuzuGosa) And (CadData(Count2, 1) <= CadData(Count, 1) + SakuzuGosa) And CadData(Count2, 2) >= CadData(Count, 2) - SakuzuGosa And CadData(Count2, 2) <= CadData(Count, 2) + SakuzuGosa Then
                            Kiridasi1 = 1
                        ElseIf (CadData(Count2, 8) = 1 And (CadData(Count2, 0) = 4 Or CadData(Count2, 0) = 41) And CadData(Count2, 3) >= CadData(Count, 1) - SakuzuGosa) And (CadData(Count2, 3) <= CadData(Count, 1) + SakuzuGosa) And CadData(Count2, 4) >= CadData(Count, 2) - SakuzuGosa And CadData(Count2, 4) <= CadData(Count, 2) + SakuzuGosa Then
                            Kiridasi1 = 1
                        ElseIf (CadData(Count2, 8) = 1 And CadData(Count2, 0) = 6 And CadData(Count2, 1) >= CadData(Count, 1) - SakuzuGosa) And (CadData(Count2, 1) <= CadData(Count, 1) + SakuzuGosa) And CadData(Count2, 2) >= CadData(Count, 2) - SakuzuGosa And CadData(Count2, 2) <= CadData(Count, 2) + SakuzuGosa Then
                            Kiridasi1 = 1
                        End If
                        ' The same tests against band 2 rows set Kiridasi2.
                        If CadData(Count2, 8) = 2 And (CadData(Count2, 0) = 4 Or CadData(Count2, 0) = 41) And CadData(Count2, 1) >= CadData(Count, 1) - SakuzuGosa And (CadData(Count2, 1) <= CadData(Count, 1) + SakuzuGosa) And CadData(Count2, 2) >= CadData(Count, 2) - SakuzuGosa And CadData(Count2, 2) <= CadData(Count, 2) + SakuzuGosa Then
                            Kiridasi2 = 1
                        ElseIf CadData(Count2, 8) = 2 And (CadData(Count2, 0) = 4 Or CadData(Count2, 0) = 41) And CadData(Count2, 3) >= CadData(Count, 1) - SakuzuGosa And (CadData(Count2, 3) <= CadData(Count, 1) + SakuzuGosa) And CadData(Count2, 4) >= CadData(Count, 2) - SakuzuGosa And CadData(Count2, 4) <= CadData(Count, 2) + SakuzuGosa Then
                            Kiridasi2 = 1
                        ElseIf CadData(Count2, 8) = 2 And CadData(Count2, 0) = 6 And CadData(Count2, 1) >= CadData(Count, 1) - SakuzuGosa And (CadData(Count2, 1) <= CadData(Count, 1) + SakuzuGosa) And CadData(Count2, 2) >= CadData(Count, 2) - SakuzuGosa And CadData(Count2, 2) <= CadData(Count, 2) + SakuzuGosa Then
                            Kiridasi2 = 1
                        End If
                    Next Count2

                    ' Red in colour printing, black otherwise.
                    If Checkカラー印刷.Checked Then
                        sb = New SolidBrush(Color.Red)
                    Else
                        sb = New SolidBrush(Color.Black)
                    End If
                    ' Bars are drawn only when Kaidate is 1. Both bands meeting gives a bar from
                    ' 500 to 6000. Only band 2 gives 3000 to 6000. Only band 1 gives 500 to 3300.
                    ' No match, or any other Kaidate value, draws nothing.
                    If Kaidate = 1 And Kiridasi1 = 1 And Kiridasi2 = 1 Then
                        Recta.X = Int(Val(CadData(Count, 1)) - 50)
                        Recta.Y = 500
                        Recta.Width = 100
                        Recta.Height = 5500
                        g.FillRectangle(sb, Recta)
                    ElseIf Kaidate = 1 And Kiridasi1 = 0 And Kiridasi2 = 1 Then
                        Recta.X = Int(Val(CadData(Count, 1)) - 50)
                        Recta.Y = 3000
                        Recta.Width = 100
                        Recta.Height = 3000
                        g.FillRectangle(sb, Recta)
                    ElseIf Kaidate = 1 And Kiridasi1 = 1 And Kiridasi2 = 0 Then
                        Recta.X = Int(Val(CadData(Count, 1)) - 50)
                        Recta.Y = 500
                        Recta.Width = 100
                        Recta.Height = 2800
                        g.FillRectangle(sb, Recta)
                    End If
                End If
            Next Count
            ' Third pass uses one brush for all type 9 rows: a blue shade when printing in colour,
            ' mid grey otherwise.
            sb.Dispose()
            If (Checkカラー印刷.Checked) Then
                sb = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
            Else
                sb = New SolidBrush(ColorTranslator.FromOle(RGB(128, 128, 128)))
            End If
            For Count = 1 To LineCount
                ' Type 9 rows whose first point is on the line fill a full column rectangle, with
                ' the same heights as the band 1 outlines.
                If (CadData(Count, 0) = 9 And CadData(Count, 8) = 1 And (CadData(Count, 2) >= ((CadData(Count, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa) And CadData(Count, 2) <= ((CadData(Count, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa))) Then
                    Recta.X = Int(Val(CadData(Count, 1)) - 50)
                    Recta.Y = 500
                    Recta.Width = 100
                    Recta.Height = 2500
                    g.FillRectangle(sb, Recta)
                ElseIf (CadData(Count, 0) = 9 And CadData(Count, 8) = 2 And (CadData(Count, 2) >= ((CadData(Count, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) - SakuzuGosa) And CadData(Count, 2) <= ((CadData(Count, 1) - NanameSinData(NTori, 1)) * Slope + NanameSinData(NTori, 2) + SakuzuGosa))) Then
                    Recta.X = Int(Val(CadData(Count, 1)) - 50)
                    Recta.Y = 3300
                    Recta.Width = 100
                    Recta.Height = 2700
                    g.FillRectangle(sb, Recta)
                End If
            Next Count
            ' Frees the last brush and pen created in this method before it returns.
            sb.Dispose()
            p.Dispose()
        Else
        End If
    End Sub

End Class
