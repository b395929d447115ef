' Draws the vertical framing elevation for one slanted grid line onto the print Graphics. The line
' is the NanameSinData row picked by NTori. A CadData point belongs to it when its first
' coordinate matches the line evaluated at its second coordinate within SakuzuGosa; that second
' coordinate then becomes the horizontal drawing position. Three passes over rows 1..LineCount run
' in order: type 4/41/6 rows, then type 8 rows, then type 9 rows, so later fills paint over
' earlier outlines. Column 8 of a row picks the lower (1) or upper (2) band, and the shared
' SujiNagasa, SujiTakasa, ItijiHyoji, SumSyahen and W fields are overwritten along the way.
Imports System.Drawing.Drawing2D
Imports System.Math

Partial Public Class insatu
    Inherits Form

#Region "軸組図"

    ''' <summary>
    ''' g is drawn on with a Y-up world transform already in place, which is why text is drawn only
    ''' between paired ScaleTransform(1, -1) calls.
    ''' </summary>
    Private Sub 斜め軸組図柱壁表示垂直(ByVal g As Graphics)
        Dim Slope As Single
        Dim LinCad, BufSunpou As Integer
        Dim BufArray(4) As Single
        Dim DrawRect As Rectangle
        Dim hantei, hantei2, TenDP As Integer
        ' This pen and brush are only starting values: each pass disposes and recreates them per
        ' row, and the final pair is disposed at the end.
        Dim gPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim gIro As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim InpaHatch As HatchBrush
        InpaHatch = New HatchBrush(HatchStyle.ForwardDiagonal, Color.Black, Color.White)

        '文字列の定義
        Dim Font1 As New Font(InsatuFont, 800, FontStyle.Regular)
        Dim Points0() As Point = {New Point(-3000, -3000), New Point(-1000, -3000), _
         New Point(-2500, -500)}

        Dim MojiCenter As PointF
        Dim sformat As New StringFormat()
        Dim MojisizeF As SizeF
        Dim MojiSTR As String

        MojiSTR = ""

        ' With Resume Next, a statement that raises a runtime error is skipped and drawing carries
        ' on with the next one instead of aborting the print.
        On Error Resume Next

        ' Only a NanameSinData row whose column 0 is 4 is drawn; any other value skips straight to
        ' the disposal at the end.
        If NanameSinData(NTori, 0) = 4 Then

            ' Rise of coordinate 1 per unit of coordinate 2. For example, ends (0, 0) and (3000,
            ' 6000) in columns 1..4 give 3000 / 6000 = 0.5, so a point with column 2 = 2000 is on
            ' the line when column 1 is within 1000 ± SakuzuGosa.
            Slope = (NanameSinData(NTori, 3) - NanameSinData(NTori, 1)) / (NanameSinData(NTori, 4) - NanameSinData(NTori, 2))

            ' First pass: type 4/41/6 rows get narrow column rectangles, and type 4 rows lying
            ' wholly on the line also get a panel fill, area text and brace marks.
            For LinCad = 1 To LineCount

                ' Narrows rows by column 2 or column 4 against the line's column 2..4 span widened
                ' by SakuzuGosa; the branches below decide by type and by which endpoints lie on
                ' the line.
                If ((CadData(LinCad, 0) = 4 Or CadData(LinCad, 0) = 41 Or CadData(LinCad, 0) = 6) And (CadData(LinCad, 2) >= NanameSinData(NTori, 2) - SakuzuGosa And CadData(LinCad, 2) <= NanameSinData(NTori, 4) + SakuzuGosa)) Or (CadData(LinCad, 4) >= NanameSinData(NTori, 2) - SakuzuGosa And CadData(LinCad, 4) <= NanameSinData(NTori, 4) + SakuzuGosa) Then
                    ' Both endpoints of a type 4 row lie on the slanted line, so both of its ends
                    ' get column rectangles and the span between them is treated as one panel.
                    If ((CadData(LinCad, 0) = 4) And (CadData(LinCad, 1) >= (CadData(LinCad, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa) And (CadData(LinCad, 1) <= (CadData(LinCad, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa)) And ((CadData(LinCad, 3) >= (CadData(LinCad, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa) And (CadData(LinCad, 3) <= (CadData(LinCad, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa)) Then
                        ' The previous row's pen is disposed before a new one is made, so only one
                        ' pen is alive at a time; colour printing switches it to blue.
                        gPen.Dispose()
                        If Checkカラー印刷.Checked = True Then
                            gPen = New Pen(Brushes.Blue)
                        Else
                            gPen = New Pen(Brushes.Black)
                        End If
                        gPen.Width = 30

                        ' Band 1 runs from 500 to 3000, and band 2 (below) from 3300 to 6000. Each
                        ' end gets a 100-wide rectangle centred on its column 2 or 4 value.
                        If (CadData(LinCad, 8) = 1) Then
                            DrawRect.X = Int(Val(CadData(LinCad, 2)) - 50)
                            DrawRect.Y = 500
                            DrawRect.Width = 100
                            DrawRect.Height = 2500
                            g.DrawRectangle(gPen, DrawRect)
                            DrawRect.X = Int(Val(CadData(LinCad, 4)) - 50)
                            DrawRect.Y = 500
                            DrawRect.Width = 100
                            DrawRect.Height = 2500
                            g.DrawRectangle(gPen, DrawRect)

                            ' Orders the two ends so SujiNagasa1 is always the smaller. The later
                            ' fill and brace lines rely on this to run left to right.
                            If (CadData(LinCad, 2) < CadData(LinCad, 4)) Then
                                SujiNagasa1 = Val(CadData(LinCad, 2))
                                SujiNagasa2 = Val(CadData(LinCad, 4))
                            Else
                                SujiNagasa1 = Val(CadData(LinCad, 4))
                                SujiNagasa2 = Val(CadData(LinCad, 2))
                            End If

                            SujiTakasa1 = 500
                            SujiTakasa2 = 3000
                            ' Later steps read columns 10 and 13 through ItijiHyoji, so it must be
                            ' set before the panel fill and the brace Select.
                            ItijiHyoji = LinCad
                            ' Straight-line length between the two endpoints, truncated. For
                            ' example, differences of 600 and 800 give 1000, which passes both
                            ' limits; 300 and 400 give 500, which is short under either limit.
                            SumSyahen = Fix(Sqrt((CadData(LinCad, 3) - CadData(LinCad, 1)) ^ 2 + (CadData(LinCad, 4) - CadData(LinCad, 2)) ^ 2))
                            ' A short row is skipped when DFRenkabe is False, or when its column
                            ' 33 is 5. Short means under 899 when Miman900Chk is False, or under
                            ' 599 when it is True. By then its column rectangles are already
                            ' drawn.
                            If Miman900Chk = False Then
                                If SumSyahen < 899 Then
                                    If DFRenkabe = False Then
                                        Continue For
                                    End If

                                    If Val(CadData(LinCad, 33)) = 5 Then
                                        Continue For

                                    End If
                                End If
                            Else
                                If SumSyahen < 599 Then
                                    If DFRenkabe = False Then
                                        Continue For
                                    End If

                                    If Val(CadData(LinCad, 33)) = 5 Then
                                        Continue For

                                    End If
                                End If
                            End If
                        ElseIf (CadData(LinCad, 8) = 2) Then
                            ' Same steps as the band 1 case, using the upper band's top 3300 and
                            ' bottom 6000 for the rectangles and for SujiTakasa.
                            DrawRect.X = Int(Val(CadData(LinCad, 2)) - 50)
                            DrawRect.Y = 3300
                            DrawRect.Width = 100
                            DrawRect.Height = 2700
                            g.DrawRectangle(gPen, DrawRect)
                            DrawRect.X = Int(Val(CadData(LinCad, 4)) - 50)
                            DrawRect.Y = 3300
                            DrawRect.Width = 100
                            DrawRect.Height = 2700
                            g.DrawRectangle(gPen, DrawRect)

                            If (CadData(LinCad, 2) < CadData(LinCad, 4)) Then
                                SujiNagasa1 = Val(CadData(LinCad, 2))
                                SujiNagasa2 = Val(CadData(LinCad, 4))
                            Else
                                SujiNagasa1 = Val(CadData(LinCad, 4))
                                SujiNagasa2 = Val(CadData(LinCad, 2))
                            End If
                            SujiTakasa1 = 3300
                            SujiTakasa2 = 6000
                            ItijiHyoji = LinCad
                            SumSyahen = Fix(Sqrt((CadData(LinCad, 3) - CadData(LinCad, 1)) ^ 2 + (CadData(LinCad, 4) - CadData(LinCad, 2)) ^ 2))
                            If Miman900Chk = False Then
                                If SumSyahen < 899 Then
                                    If DFRenkabe = False Then
                                        Continue For
                                    End If

                                    If Val(CadData(LinCad, 33)) = 5 Then
                                        Continue For
                                    End If
                                End If
                            Else
                                If SumSyahen < 599 Then
                                    If DFRenkabe = False Then
                                        Continue For
                                    End If

                                    If Val(CadData(LinCad, 33)) = 5 Then
                                        Continue For
                                    End If
                                End If
                            End If
                        End If


                        ' A positive column 20 keeps the column rectangles but skips the fill,
                        ' area text and braces.
                        If CadData(LinCad, 20) > 0 Then
                            Continue For
                        End If

                        gPen.Width = 50

                        ' A zero in column 10 ends the row here, so no fill, area or brace label
                        ' is drawn.
                        If CadData(ItijiHyoji, 10) = 0 Then Continue For	'面積表示

                        gIro.Dispose()
                        gIro = New SolidBrush(ColorTranslator.FromOle(RGB(208, 208, 208)))

                        ' Fills inside the two column rectangles, 50 in from each. For example,
                        ' with ends at 1000 and 2820 in band 1, this gives X = 1050, Y = 550,
                        ' width 1720 and height 2400.
                        DrawRect.X = Int(SujiNagasa1 + 50)
                        DrawRect.Y = Int(SujiTakasa1 + 50)
                        DrawRect.Width = Int(Math.Abs((SujiNagasa1 + 50) - (SujiNagasa2 - 50)))
                        DrawRect.Height = Int(Math.Abs((SujiTakasa1 + 50) - (SujiTakasa2 - 50)))
                        g.FillRectangle(gIro, DrawRect)

                        '面積表示
                        g.ScaleTransform(1, -1)
                        ' The brush turns black for text and is reused for the brace label below.
                        gIro.Color = Color.Black
                        ' Column 10 is shown with two decimals, for example 3.5 becomes "3.50". W
                        ' is then reused for the brace label.
                        W = Format(CadData(ItijiHyoji, 10), "0.00")
                        MojisizeF = g.MeasureString(W, Font1, 2000, sformat)
                        ' Centres the text on the panel. Y is negated because the flip above
                        ' mirrors the vertical axis, so the panel centre lies at -(SujiTakasa1 +
                        ' SujiTakasa2) / 2 in flipped space.
                        MojiCenter.X = (SujiNagasa1 + SujiNagasa2) / 2 - MojisizeF.Width / 2
                        MojiCenter.Y = -(SujiTakasa1 + SujiTakasa2) / 2 - MojisizeF.Height / 2
                        g.DrawString(W, Font1, gIro, MojiCenter.X, MojiCenter.Y)
                        ' A second flip undoes the first, restoring the Y-up transform for the
                        ' line drawing that follows.
                        g.ScaleTransform(1, -1)

                        gPen.Color = Color.Black
                        ' Braces use a thin black pen whatever the colour setting; the pen is
                        ' rebuilt for the next row.
                        gPen.Width = 10
                        '筋交い描画
                        Select Case CadData(ItijiHyoji, 13)
                            ' A brace code of 0 means no brace lines and no size label, so the row
                            ' ends here.
                            Case 0 '     /    
                                Continue For
                            Case 1 '     /    /
                                ' Codes 1, 4 and 7 draw the rising diagonal from the bottom-left
                                ' to the top-right inner corner. Codes 2, 5 and 8 draw the falling
                                ' one, and codes 3, 6 and 9 draw both. The code also sets the size
                                ' text in W.
                                BufArray(1) = Int(SujiNagasa1 + 50)
                                BufArray(2) = Int(SujiTakasa1)
                                BufArray(3) = Int(SujiNagasa2 - 50)
                                BufArray(4) = Int(SujiTakasa2)
                                g.DrawLine(gPen, BufArray(1), BufArray(2), BufArray(3), BufArray(4))
                                W = "30*90"
                            Case 2 '     /    \    
                                BufArray(1) = Int(SujiNagasa1 + 50)
                                BufArray(2) = Int(SujiTakasa2)
                                BufArray(3) = Int(SujiNagasa2 - 50)
                                BufArray(4) = Int(SujiTakasa1)
                                g.DrawLine(gPen, BufArray(1), BufArray(2), BufArray(3), BufArray(4))
                                W = "30*90"
                            Case 3 '     /\   /\    
                                BufArray(1) = Int(SujiNagasa1 + 50)
                                BufArray(2) = Int(SujiTakasa1)
                                BufArray(3) = Int(SujiNagasa2 - 50)
                                BufArray(4) = Int(SujiTakasa2)
                                g.DrawLine(gPen, BufArray(1), BufArray(2), BufArray(3), BufArray(4))

                                BufArray(1) = Int(SujiNagasa1 + 50)
                                BufArray(2) = Int(SujiTakasa2)
                                BufArray(3) = Int(SujiNagasa2 - 50)
                                BufArray(4) = Int(SujiTakasa1)
                                g.DrawLine(gPen, BufArray(1), BufArray(2), BufArray(3), BufArray(4))
                                W = "30*90"
                            Case 4 '     /      
                                BufArray(1) = Int(SujiNagasa1 + 50)
                                BufArray(2) = Int(SujiTakasa1)
                                BufArray(3) = Int(SujiNagasa2 - 50)
                                BufArray(4) = Int(SujiTakasa2)
                                g.DrawLine(gPen, BufArray(1), BufArray(2), BufArray(3), BufArray(4))
                                W = "45*90"
                            Case 5 '     \
                                BufArray(1) = Int(SujiNagasa1 + 50)
                                BufArray(2) = Int(SujiTakasa2)
                                BufArray(3) = Int(SujiNagasa2 - 50)
                                BufArray(4) = Int(SujiTakasa1)
                                g.DrawLine(gPen, BufArray(1), BufArray(2), BufArray(3), BufArray(4))
                                W = "45*90"
                            Case 6 '     /\      
                                BufArray(1) = Int(SujiNagasa1 + 50)
                                BufArray(2) = Int(SujiTakasa1)
                                BufArray(3) = Int(SujiNagasa2 - 50)
                                BufArray(4) = Int(SujiTakasa2)
                                g.DrawLine(gPen, BufArray(1), BufArray(2), BufArray(3), BufArray(4))

                                BufArray(1) = Int(SujiNagasa1 + 50)
                                BufArray(2) = Int(SujiTakasa2)
                                BufArray(3) = Int(SujiNagasa2 - 50)
                                BufArray(4) = Int(SujiTakasa1)
                                g.DrawLine(gPen, BufArray(1), BufArray(2), BufArray(3), BufArray(4))
                                W = "45*90"
                            Case 7 '     |      
                                BufArray(1) = Int(SujiNagasa1 + 50)
                                BufArray(2) = Int(SujiTakasa1)
                                BufArray(3) = Int(SujiNagasa2 - 50)
                                BufArray(4) = Int(SujiTakasa2)
                                g.DrawLine(gPen, BufArray(1), BufArray(2), BufArray(3), BufArray(4))
                                W = "90*90"
                            Case 8 '     |      
                                BufArray(1) = Int(SujiNagasa1 + 50)
                                BufArray(2) = Int(SujiTakasa2)
                                BufArray(3) = Int(SujiNagasa2 - 50)
                                BufArray(4) = Int(SujiTakasa1)
                                g.DrawLine(gPen, BufArray(1), BufArray(2), BufArray(3), BufArray(4))
                                W = "90*90"
                            Case 9 '     ||      
                                BufArray(1) = Int(SujiNagasa1 + 50)
                                BufArray(2) = Int(SujiTakasa1)
                                BufArray(3) = Int(SujiNagasa2 - 50)
                                BufArray(4) = Int(SujiTakasa2)
                                g.DrawLine(gPen, BufArray(1), BufArray(2), BufArray(3), BufArray(4))

                                BufArray(1) = Int(SujiNagasa1 + 50)
                                BufArray(2) = Int(SujiTakasa2)
                                BufArray(3) = Int(SujiNagasa2 - 50)
                                BufArray(4) = Int(SujiTakasa1)
                                g.DrawLine(gPen, BufArray(1), BufArray(2), BufArray(3), BufArray(4))
                                W = "90*90"
                        End Select

                        '筋交い長さ表示
                        g.ScaleTransform(1, -1)
                        ' The size label is centred horizontally like the area text. It is shifted
                        ' a full text height further in flipped space, so it sits next to the area
                        ' figure instead of on top of it.
                        MojisizeF = g.MeasureString(W, Font1, 2000, sformat)
                        MojiCenter.X = (SujiNagasa1 + SujiNagasa2) / 2 - MojisizeF.Width / 2
                        MojiCenter.Y = (-(SujiTakasa1 + SujiTakasa2) / 2) + MojisizeF.Height / 2
                        g.DrawString(W, Font1, gIro, MojiCenter.X, MojiCenter.Y)
                        g.ScaleTransform(1, -1)
                    ElseIf ((CadData(LinCad, 0) = 4 Or CadData(LinCad, 0) = 41 Or CadData(LinCad, 0) = 6) And (CadData(LinCad, 1) >= (CadData(LinCad, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa) And (CadData(LinCad, 1) <= (CadData(LinCad, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa)) Then
                        ' Only the start point is on the line, so only a single column rectangle
                        ' is drawn at column 2, in the band from column 8. No panel is drawn.
                        gPen.Dispose()
                        If Checkカラー印刷.Checked = True Then
                            gPen = New Pen(Brushes.Blue)
                        Else
                            gPen = New Pen(Brushes.Black)
                        End If
                        gPen.Width = 30

                        If (CadData(LinCad, 8) = 1) Then
                            DrawRect.X = Int(Val(CadData(LinCad, 2)) - 50)
                            DrawRect.Y = 500
                            DrawRect.Width = 100
                            DrawRect.Height = 2500
                            g.DrawRectangle(gPen, DrawRect)
                        ElseIf (CadData(LinCad, 8) = 2) Then
                            DrawRect.X = Int(Val(CadData(LinCad, 2)) - 50)
                            DrawRect.Y = 3300
                            DrawRect.Width = 100
                            DrawRect.Height = 2700
                            g.DrawRectangle(gPen, DrawRect)
                        End If
                    ElseIf ((CadData(LinCad, 0) = 4 Or CadData(LinCad, 0) = 41) And (CadData(LinCad, 3) >= (CadData(LinCad, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa) And (CadData(LinCad, 3) <= (CadData(LinCad, 4) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa)) Then
                        ' Only the end point of a type 4/41 row is on the line, so a single column
                        ' rectangle is drawn at column 4.
                        gPen.Dispose()
                        If Checkカラー印刷.Checked = True Then
                            gPen = New Pen(Brushes.Blue)
                        Else
                            gPen = New Pen(Brushes.Black)
                        End If
                        gPen.Width = 30

                        If (CadData(LinCad, 8) = 1) Then
                            DrawRect.X = Int(Val(CadData(LinCad, 4)) - 50)
                            DrawRect.Y = 500
                            DrawRect.Width = 100
                            DrawRect.Height = 2500
                            g.DrawRectangle(gPen, DrawRect)
                        ElseIf (CadData(LinCad, 8) = 2) Then
                            DrawRect.X = Int(Val(CadData(LinCad, 4)) - 50)
                            DrawRect.Y = 3300
                            DrawRect.Width = 100
                            DrawRect.Height = 2700
                            g.DrawRectangle(gPen, DrawRect)
                        End If
                    End If
                End If

            Next LinCad
            gPen.Width = 30

            ' Second pass: each type 8 row whose start point lies on the slanted line is filled
            ' according to which bands have a row touching that point.
            For LinCad = 1 To LineCount
                If (CadData(LinCad, 0) = 8) And (CadData(LinCad, 1) >= (CadData(LinCad, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa) And (CadData(LinCad, 1) <= (CadData(LinCad, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa) Then

                    ' Reset for each type 8 row, so a match found for one row never carries over
                    ' to the next.
                    hantei = 0
                    hantei2 = 0
                    TenDP = 0

                    ' Scans every row, not just those on the slanted line. hantei marks a band 1
                    ' match and hantei2 a band 2 match.
                    For BufSunpou = 1 To LineCount

                        ' A band 1 type 4/41 row matches when either of its endpoints equals the
                        ' type 8 point within SakuzuGosa. A type 6 row matches only by its start
                        ' point.
                        If (CadData(BufSunpou, 8) = 1) And (CadData(BufSunpou, 0) = 4 Or CadData(BufSunpou, 0) = 41) And (CadData(BufSunpou, 1) >= CadData(LinCad, 1) - SakuzuGosa) And (CadData(BufSunpou, 1) <= CadData(LinCad, 1) + SakuzuGosa) And (CadData(BufSunpou, 2) >= CadData(LinCad, 2) - SakuzuGosa) And (CadData(BufSunpou, 2) <= CadData(LinCad, 2) + SakuzuGosa) Then
                            hantei = 1
                        ElseIf (CadData(BufSunpou, 8) = 1) And (CadData(BufSunpou, 0) = 4 Or CadData(BufSunpou, 0) = 41) And (CadData(BufSunpou, 3) >= CadData(LinCad, 1) - SakuzuGosa) And (CadData(BufSunpou, 3) <= CadData(LinCad, 1) + SakuzuGosa) And (CadData(BufSunpou, 4) >= CadData(LinCad, 2) - SakuzuGosa) And (CadData(BufSunpou, 4) <= CadData(LinCad, 2) + SakuzuGosa) Then
                            hantei = 1
                        ElseIf (CadData(BufSunpou, 8) = 1) And (CadData(BufSunpou, 0) = 6) And (CadData(BufSunpou, 1) >= CadData(LinCad, 1) - SakuzuGosa) And (CadData(BufSunpou, 1) <= CadData(LinCad, 1) + SakuzuGosa) And (CadData(BufSunpou, 2) >= CadData(LinCad, 2) - SakuzuGosa) And (CadData(BufSunpou, 2) <= CadData(LinCad, 2) + SakuzuGosa) Then
                            hantei = 1
                        End If

                        ' Checked separately from the band 1 test with the same rules, so one scan
                        ' can set both flags from different rows.
                        If (CadData(BufSunpou, 8) = 2) And (CadData(BufSunpou, 0) = 4 Or CadData(BufSunpou, 0) = 41) And (CadData(BufSunpou, 1) >= CadData(LinCad, 1) - SakuzuGosa) And (CadData(BufSunpou, 1) <= CadData(LinCad, 1) + SakuzuGosa) And (CadData(BufSunpou, 2) >= CadData(LinCad, 2) - SakuzuGosa) And (CadData(BufSunpou, 2) <= CadData(LinCad, 2) + SakuzuGosa) Then
                            hantei2 = 1
                        ElseIf (CadData(BufSunpou, 8) = 2) And (CadData(BufSunpou, 0) = 4 Or CadData(BufSunpou, 0) = 41) And (CadData(BufSunpou, 3) >= CadData(LinCad, 1) - SakuzuGosa) And (CadData(BufSunpou, 3) <= CadData(LinCad, 1) + SakuzuGosa) And (CadData(BufSunpou, 4) >= CadData(LinCad, 2) - SakuzuGosa) And (CadData(BufSunpou, 4) <= CadData(LinCad, 2) + SakuzuGosa) Then
                            hantei2 = 1
                        ElseIf (CadData(BufSunpou, 8) = 2) And (CadData(BufSunpou, 0) = 6) And (CadData(BufSunpou, 1) >= CadData(LinCad, 1) - SakuzuGosa) And (CadData(BufSunpou, 1) <= CadData(LinCad, 1) + SakuzuGosa) And (CadData(BufSunpou, 2) >= CadData(LinCad, 2) - SakuzuGosa) And (CadData(BufSunpou, 2) <= CadData(LinCad, 2) + SakuzuGosa) Then
                            hantei2 = 1
                        End If
                    Next BufSunpou

                    '以下開口塗分け
                    gIro.Dispose()
                    ' The fill is red in colour printing, otherwise black.
                    If Checkカラー印刷.Checked = True Then
                        gIro = New SolidBrush(Color.Red)
                    Else
                        gIro = New SolidBrush(Color.Black)
                    End If

                    ' Fills happen only when Kaidate is 1. A match in both bands fills the full
                    ' height from 500 to 6000.
                    If Kaidate = 1 And hantei = 1 And hantei2 = 1 Then

                        DrawRect.X = Int(Val(CadData(LinCad, 2)) - 50)
                        DrawRect.Y = 500
                        DrawRect.Width = 100
                        DrawRect.Height = 5500
                        g.FillRectangle(gIro, DrawRect)

                    ElseIf Kaidate = 1 And hantei = 0 And hantei2 = 1 Then    '掃出し部分

                        ' Only an upper-band match fills from 3000 to 6000. This covers the upper
                        ' band plus the 300 gap below it.
                        DrawRect.X = Int(Val(CadData(LinCad, 2)) - 50)
                        DrawRect.Y = 3000
                        DrawRect.Width = 100
                        DrawRect.Height = 3000
                        g.FillRectangle(gIro, DrawRect)

                    ElseIf Kaidate = 1 And hantei = 1 And hantei2 = 0 Then

                        ' Only a lower-band match fills from 500 to 3300. This covers the lower
                        ' band and the gap up to the upper band.
                        DrawRect.X = Int(Val(CadData(LinCad, 2)) - 50)
                        DrawRect.Y = 500
                        DrawRect.Width = 100
                        DrawRect.Height = 2800
                        g.FillRectangle(gIro, DrawRect)

                    End If

                End If

            Next LinCad

            ' Third pass: type 9 rows whose start point is on the line get a solid 100-wide
            ' rectangle in their band. The brush is rebuilt each row: blue-violet in colour
            ' printing, grey otherwise.
            For LinCad = 1 To LineCount
                gIro.Dispose()
                If Checkカラー印刷.Checked = True Then
                    gIro = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                Else
                    gIro = New SolidBrush(ColorTranslator.FromOle(RGB(128, 128, 128)))
                End If

                ' Same band heights and column 2 centring as the outline rectangles in the first
                ' pass, so the fill exactly covers that footprint.
                If CadData(LinCad, 0) = 9 And CadData(LinCad, 8) = 1 And (CadData(LinCad, 1) >= (CadData(LinCad, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa) And (CadData(LinCad, 1) <= (CadData(LinCad, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa) Then
                    DrawRect.X = Int(Val(CadData(LinCad, 2)) - 50)
                    DrawRect.Y = 500
                    DrawRect.Width = 100
                    DrawRect.Height = 2500
                    g.FillRectangle(gIro, DrawRect)
                ElseIf CadData(LinCad, 0) = 9 And CadData(LinCad, 8) = 2 And (CadData(LinCad, 1) >= (CadData(LinCad, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) - SakuzuGosa) And (CadData(LinCad, 1) <= (CadData(LinCad, 2) - NanameSinData(NTori, 2)) * Slope + NanameSinData(NTori, 1) + SakuzuGosa) Then
                    DrawRect.X = Int(Val(CadData(LinCad, 2)) - 50)
                    DrawRect.Y = 3300
                    DrawRect.Width = 100
                    DrawRect.Height = 2700
                    g.FillRectangle(gIro, DrawRect)
                End If
            Next LinCad
        End If

        ' Releases the last pen and brush left by the passes along with the other drawing objects.
        ' This runs whether or not the slanted line was drawn.
        gPen.Dispose()
        gIro.Dispose()
        InpaHatch.Dispose()
        Font1.Dispose()
        sformat.Dispose()

    End Sub

#End Region
End Class
