' Prints an elevation along one grid line: outline strips for the beams in up to three height
' bands, then the labels of the crossing grid lines. 軸組図梁桁表示 reads shared drawing state: the grid
' table SinData, the line table CadData, the direction JikuHyoji with the grid numbers
' XTori/YTori, the band selector Kaidate and the fallback spans XWidth1–3/YWidth1–3. For each band
' it first looks for plan lines lying on the selected grid line and outlines their extents. Only
' when none match does it outline that band's fallback span. It leaves HariXWidth2/HariYWidth2
' recording whether band 2 came from matched lines, and it pairs two Y flips on g so the
' transform's scale is back as it was on return.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every position and size is given to g in raw drawing units (pen width 20, strips at Y
    ''' 400/3000, 6000 and 9000, label font height 1000), so any scaling to the page has to come
    ''' from the transform g already carries.
    ''' </summary>
    Private Sub 軸組図梁桁表示(ByVal g As Graphics)
        '軸組図の表示

        Dim Pen1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Brush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FontHeight As Single
        Dim Font1 As Font
        Dim i, j As Integer
        Dim rectf As Rectangle
        FontHeight = 9

        Font1 = New Font(InsatuFont, FontHeight, FontStyle.Regular)
        Dim sf As New StringFormat
        Dim GpStr As String
        Dim mySizeF As New SizeF
        Dim KikiMatomePt() As Point = {New Point(-3000, -3000), New Point(-1000, -3000), New Point(-2500, -500)}
        Dim Xatai(4) As Single
        Dim IpntX1 As Single
        Dim IpntY1 As Single

        GpStr = ""
        ' WidthSantei is called before any XWidth1–3 or YWidth1–3 value is read below; keep it
        ' ahead of the first band.
        WidthSantei()
        Pen1.DashStyle = Drawing2D.DashStyle.Solid
        Pen1.Width = 20

        ' LLL is the found flag for the current band and must be 0 before each band's search.
        ' Otherwise a value left from an earlier band would make the first grid row with the right
        ' number jump past this band's fallback, even when none of its lines matched.
        LLL = 0

        ' JikuHyoji 1 works along a Y grid line (grid rows with column 0 = 2 and number YTori), so
        ' spans run along plan X. JikuHyoji 2 swaps the axes, matching X grid line XTori and
        ' spanning plan Y. Any other value draws no strips and no labels.
        If JikuHyoji = 1 Then
            For i = 1 To SinCount
                ' The grid row's column 2 is the plan Y coordinate that the line endpoints are
                ' compared against.
                If SinData(i, 0) = 2 And SinData(i, 9) = YTori Then
                    For j = 1 To LineCount
                        ' A line belongs here when column 0 is 7, its band (column 8) is 1, and
                        ' both endpoint Y values (columns 2 and 4) lie within SakuzuGosa of the
                        ' grid line, bounds included; with SakuzuGosa 1, a line at Y 910.4 matches
                        ' a grid line at 910.
                        If CadData(j, 0) = 7 And CadData(j, 8) = 1 And _
                        (CadData(j, 2) >= SinData(i, 2) - SakuzuGosa And CadData(j, 2) <= SinData(i, 2) + SakuzuGosa) And _
                        (CadData(j, 4) >= SinData(i, 2) - SakuzuGosa And CadData(j, 4) <= SinData(i, 2) + SakuzuGosa) Then
                            ' Each match replaces the pen, blue for colour printing and black
                            ' otherwise, disposing the previous one first.
                            Pen1.Dispose()
                            If Checkカラー印刷.Checked Then
                                Pen1 = New Pen(Brushes.Blue)
                            Else
                                Pen1 = New Pen(Brushes.Black)
                            End If
                            Pen1.Width = 20
                            ' The outline is padded 50 units past each end whatever the endpoint
                            ' order: endpoints at X 3640 and 0 give X = -50 and width 3740.
                            rectf.X = Int(Math.Min(Val(CadData(j, 1)), Val(CadData(j, 3))) - 50)
                            ' Band 1 has two outlines with the same horizontal extent, a 100-high
                            ' strip at Y 400 and a 300-high strip at Y 3000.
                            rectf.Y = 400
                            rectf.Width = Int(Math.Abs(Val(CadData(j, 1)) - Val(CadData(j, 3))) + 100)
                            rectf.Height = 100
                            g.DrawRectangle(Pen1, rectf)
                            rectf.X = Int(Math.Min(Val(CadData(j, 1)), Val(CadData(j, 3))) - 50)
                            rectf.Y = 3000
                            rectf.Width = Int(Math.Abs(Val(CadData(j, 1)) - Val(CadData(j, 3))) + 100)
                            rectf.Height = 300
                            g.DrawRectangle(Pen1, rectf)
                            ' LLL only marks success; the inner loop keeps going, so every
                            ' matching line on this grid line is outlined.
                            LLL = 1
                        End If
                    Next j
                    ' The search stops after the first grid row that yielded any line, so later
                    ' rows with the same number are not scanned and the fallback below is skipped.
                    If LLL = 1 Then
                        GoTo jiku1End
                    End If
                End If
            Next i

            ' When no line matched, the span XWidth1(0)–XWidth1(1) is outlined, padded by 50 on
            ' each side, and equal ends draw nothing. With 0 and 3640, X = -50 and width |−50 −
            ' 3690| = 3740, the same box the matched case gives.
            If XWidth1(0) <> XWidth1(1) Then
                If Checkカラー印刷.Checked Then
                    Pen1 = New Pen(Brushes.Blue)
                Else
                    Pen1 = New Pen(Brushes.Black)
                End If

                Pen1.Width = 20
                rectf.X = Int(XWidth1(0) - 50)
                rectf.Y = 400
                rectf.Width = Int(Math.Abs(XWidth1(0) - 50 - (XWidth1(1) + 50)))
                rectf.Height = 100
                g.DrawRectangle(Pen1, rectf)
                'X通り符号印字場所
                rectf.X = Int(XWidth1(0) - 50)
                rectf.Y = 3000
                rectf.Width = Int(Math.Abs(XWidth1(0) - 50 - (XWidth1(1) + 50)))
                rectf.Height = 300
                g.DrawRectangle(Pen1, rectf)
            End If

        ElseIf JikuHyoji = 2 Then
            ' This mirrors the JikuHyoji 1 search with the axes swapped: grid column 1 (plan X) is
            ' compared with endpoint columns 1 and 3, and the outline spans endpoint columns 2 and
            ' 4.
            For i = 1 To SinCount
                If SinData(i, 0) = 1 And SinData(i, 9) = XTori Then
                    For j = 1 To LineCount
                        If CadData(j, 0) = 7 And CadData(j, 8) = 1 And _
                        (CadData(j, 1) >= SinData(i, 1) - SakuzuGosa And CadData(j, 1) <= SinData(i, 1) + SakuzuGosa) And _
                        (CadData(j, 3) >= SinData(i, 1) - SakuzuGosa And CadData(j, 3) <= SinData(i, 1) + SakuzuGosa) Then
                            Pen1.Dispose()
                            If Checkカラー印刷.Checked Then
                                Pen1 = New Pen(Brushes.Blue)
                            Else
                                Pen1 = New Pen(Brushes.Black)
                            End If
                            Pen1.Width = 20
                            ' Endpoints at Y 1820 and 5460 give X = 1770 and width 3740.
                            rectf.X = Int(Math.Min(Val(CadData(j, 2)), Val(CadData(j, 4))) - 50)
                            rectf.Y = 400
                            rectf.Width = Int(Math.Abs(Val(CadData(j, 2)) - Val(CadData(j, 4))) + 100)
                            rectf.Height = 100
                            g.DrawRectangle(Pen1, rectf)
                            rectf.X = Int(Math.Min(Val(CadData(j, 2)), Val(CadData(j, 4))) - 50)
                            rectf.Y = 3000
                            rectf.Width = Int(Math.Abs(Val(CadData(j, 2)) - Val(CadData(j, 4))) + 100)
                            rectf.Height = 300
                            g.DrawRectangle(Pen1, rectf)
                            LLL = 1
                        End If
                    Next j
                    If LLL = 1 Then
                        GoTo jiku1End
                    End If
                End If
            Next i

            ' The fallback span for this direction comes from YWidth1, with the same 50-unit
            ' padding.
            If YWidth1(0) <> YWidth1(1) Then
                If Checkカラー印刷.Checked Then
                    Pen1 = New Pen(Brushes.Blue)
                Else
                    Pen1 = New Pen(Brushes.Black)
                End If

                Pen1.Width = 20
                rectf.X = Int(YWidth1(0) - 50)
                rectf.Y = 400
                rectf.Width = Int(Math.Abs(YWidth1(0) - 50 - (YWidth1(1) + 50)))
                rectf.Height = 100
                g.DrawRectangle(Pen1, rectf)
                rectf.X = Int(YWidth1(0) - 50)
                rectf.Y = 3000
                rectf.Width = Int(Math.Abs(YWidth1(0) - 50 - (YWidth1(1) + 50)))
                rectf.Height = 300
                g.DrawRectangle(Pen1, rectf)
            End If
        End If
' HariXWidth2/HariYWidth2 are cleared here, so they end up 1 only when a band-2 line matched in
' this call. They stay 0 when Kaidate is 0 or the band-2 fallback is used.
jiku1End:
        HariXWidth2 = 0
        HariYWidth2 = 0
        LLL = 0

        ' Kaidate 0 stops after band 1, 1 adds band 2, and any other value adds bands 2 and 3; the
        ' empty Then branch falls through to the labels.
        If Kaidate = 0 Then     '土台-1階梁桁を表示するとき
        Else
            If JikuHyoji = 1 Then
                For i = 1 To SinCount
                    If SinData(i, 0) = 2 And SinData(i, 9) = YTori Then
                        For j = 1 To LineCount
                            ' Band 2 uses the same tolerance test with column 8 = 2 and draws a
                            ' single 300-high strip at Y 6000.
                            If CadData(j, 0) = 7 And CadData(j, 8) = 2 And _
                            (CadData(j, 2) >= SinData(i, 2) - SakuzuGosa And CadData(j, 2) <= SinData(i, 2) + SakuzuGosa) And _
                            (CadData(j, 4) >= SinData(i, 2) - SakuzuGosa And CadData(j, 4) <= SinData(i, 2) + SakuzuGosa) Then
                                Pen1.Dispose()
                                If Checkカラー印刷.Checked Then
                                    Pen1 = New Pen(Brushes.Blue)
                                Else
                                    Pen1 = New Pen(Brushes.Black)
                                End If
                                Pen1.Width = 20
                                ' Set inside the match, so it records that band 2 was drawn from
                                ' plan lines along the Y grid line.
                                HariXWidth2 = 1
                                rectf.X = Int(Math.Min(Val(CadData(j, 1)), Val(CadData(j, 3))) - 50)
                                rectf.Y = 6000
                                rectf.Width = Int(Math.Abs(Val(CadData(j, 1)) - Val(CadData(j, 3))) + 100)
                                rectf.Height = 300
                                g.DrawRectangle(Pen1, rectf)
                                LLL = 1
                            End If
                        Next j
                        If LLL = 1 Then
                            GoTo jiku2End
                        End If
                    End If
                Next i

                ' Band 2 fallback from XWidth2; HariXWidth2 stays 0 on this path.
                If XWidth2(0) <> XWidth2(1) Then
                    If Checkカラー印刷.Checked Then
                        Pen1 = New Pen(Brushes.Blue)
                    Else
                        Pen1 = New Pen(Brushes.Black)
                    End If

                    Pen1.Width = 20
                    rectf.X = Int(XWidth2(0) - 50)
                    rectf.Y = 6000
                    rectf.Width = Int(Math.Abs(XWidth2(0) - 50 - (XWidth2(1) + 50)))
                    rectf.Height = 300
                    g.DrawRectangle(Pen1, rectf)
                End If

            ElseIf JikuHyoji = 2 Then
                For i = 1 To SinCount
                    If SinData(i, 0) = 1 And SinData(i, 9) = XTori Then
                        For j = 1 To LineCount
                            If CadData(j, 0) = 7 And CadData(j, 8) = 2 And _
                            (CadData(j, 1) >= SinData(i, 1) - SakuzuGosa And CadData(j, 1) <= SinData(i, 1) + SakuzuGosa) And _
                            (CadData(j, 3) >= SinData(i, 1) - SakuzuGosa And CadData(j, 3) <= SinData(i, 1) + SakuzuGosa) Then
                                Pen1.Dispose()
                                If Checkカラー印刷.Checked Then
                                    Pen1 = New Pen(Brushes.Blue)
                                Else
                                    Pen1 = New Pen(Brushes.Black)
                                End If
                                Pen1.Width = 20
                                ' Set inside the match, so it records that band 2 was drawn from
                                ' plan lines along the X grid line.
                                HariYWidth2 = 1
                                rectf.X = Int(Math.Min(Val(CadData(j, 2)), Val(CadData(j, 4))) - 50)
                                rectf.Y = 6000
                                rectf.Width = Int(Math.Abs(Val(CadData(j, 2)) - Val(CadData(j, 4))) + 100)
                                rectf.Height = 300
                                g.DrawRectangle(Pen1, rectf)
                                LLL = 1
                            End If
                        Next j
                        If LLL = 1 Then
                            GoTo jiku2End
                        End If
                    End If
                Next i

                If YWidth2(0) <> YWidth2(1) Then
                    If Checkカラー印刷.Checked Then
                        Pen1 = New Pen(Brushes.Blue)
                    Else
                        Pen1 = New Pen(Brushes.Black)
                    End If

                    Pen1.Width = 20
                    rectf.X = Int(YWidth2(0) - 50)
                    rectf.Y = 6000
                    rectf.Width = Int(Math.Abs(YWidth2(0) - 50 - (YWidth2(1) + 50)))
                    rectf.Height = 300
                    g.DrawRectangle(Pen1, rectf)
                End If
            End If
jiku2End:
            ' Cleared again so that band 2's result cannot skip band 3's fallback.
            LLL = 0

            ' With Kaidate 1 only two bands are drawn; band 3 is drawn only when Kaidate is
            ' neither 0 nor 1.
            If Kaidate = 1 Then     '土台-2階梁桁を表示するとき
                GoTo sub1
            Else
                If JikuHyoji = 1 Then
                    For i = 1 To SinCount
                        If SinData(i, 0) = 2 And SinData(i, 9) = YTori Then
                            For j = 1 To LineCount
                                ' Band 3 takes lines with column 8 = 3 and draws a 300-high strip
                                ' at Y 9000.
                                If CadData(j, 0) = 7 And CadData(j, 8) = 3 And _
                                (CadData(j, 2) >= SinData(i, 2) - SakuzuGosa And CadData(j, 2) <= SinData(i, 2) + SakuzuGosa) And _
                                (CadData(j, 4) >= SinData(i, 2) - SakuzuGosa And CadData(j, 4) <= SinData(i, 2) + SakuzuGosa) Then
                                    Pen1.Dispose()
                                    If Checkカラー印刷.Checked Then
                                        Pen1 = New Pen(Brushes.Blue)
                                    Else
                                        Pen1 = New Pen(Brushes.Black)
                                    End If
                                    Pen1.Width = 20
                                    rectf.X = Int(Math.Min(Val(CadData(j, 1)), Val(CadData(j, 3))) - 50)
                                    rectf.Y = 9000
                                    rectf.Width = Int(Math.Abs(Val(CadData(j, 1)) - Val(CadData(j, 3))) + 100)
                                    rectf.Height = 300
                                    g.DrawRectangle(Pen1, rectf)
                                    LLL = 1
                                End If
                            Next j
                            If LLL = 1 Then
                                ' Band 3 is the last, so a match jumps straight to the labels.
                                GoTo sub1
                            End If
                        End If
                    Next i

                    ' Band 3 fallback span from XWidth3.
                    If XWidth3(0) <> XWidth3(1) Then
                        If Checkカラー印刷.Checked Then
                            Pen1 = New Pen(Brushes.Blue)
                        Else
                            Pen1 = New Pen(Brushes.Black)
                        End If

                        Pen1.Width = 20
                        rectf.X = Int(XWidth3(0) - 50)
                        rectf.Y = 9000
                        rectf.Width = Int(Math.Abs(XWidth3(0) - 50 - (XWidth3(1) + 50)))
                        rectf.Height = 300
                        g.DrawRectangle(Pen1, rectf)
                    End If

                ElseIf JikuHyoji = 2 Then
                    For i = 1 To SinCount
                        If SinData(i, 0) = 1 And SinData(i, 9) = XTori Then
                            For j = 1 To LineCount
                                If CadData(j, 0) = 7 And CadData(j, 8) = 3 And _
                                (CadData(j, 1) >= SinData(i, 1) - SakuzuGosa And CadData(j, 1) <= SinData(i, 1) + SakuzuGosa) And _
                                (CadData(j, 3) >= SinData(i, 1) - SakuzuGosa And CadData(j, 3) <= SinData(i, 1) + SakuzuGosa) Then
                                    Pen1.Dispose()
                                    If Checkカラー印刷.Checked Then
                                        Pen1 = New Pen(Brushes.Blue)
                                    Else
                                        Pen1 = New Pen(Brushes.Black)
                                    End If
                                    Pen1.Width = 20
                                    rectf.X = Int(Math.Min(Val(CadData(j, 2)), Val(CadData(j, 4))) - 50)
                                    rectf.Y = 9000
                                    rectf.Width = Int(Math.Abs(Val(CadData(j, 2)) - Val(CadData(j, 4))) + 100)
                                    rectf.Height = 300
                                    g.DrawRectangle(Pen1, rectf)
                                    LLL = 1
                                End If
                            Next j
                            If LLL = 1 Then
                                GoTo sub1
                            End If
                        End If
                    Next i
                    ' Band 3 fallback span from YWidth3.
                    If YWidth3(0) <> YWidth3(1) Then
                        If Checkカラー印刷.Checked Then
                            Pen1 = New Pen(Brushes.Blue)
                        Else
                            Pen1 = New Pen(Brushes.Black)
                        End If

                        Pen1.Width = 20
                        rectf.X = Int(YWidth3(0) - 50)
                        rectf.Y = 9000
                        rectf.Width = Int(Math.Abs(YWidth3(0) - 50 - (YWidth3(1) + 50)))
                        rectf.Height = 300
                        g.DrawRectangle(Pen1, rectf)
                    End If
                End If
            End If
        End If
sub1:
        ' The label font replaces the band font: a proportional face at height 1000 drawing units,
        ' the proportional Gothic when the print font is the fixed-pitch Gothic, otherwise the
        ' proportional Mincho.
        Font1.Dispose()
        FontHeight = 1000
        If InsatuFont = "ＭＳ ゴシック" Then
            Font1 = New Font("ＭＳ Ｐゴシック", FontHeight, FontStyle.Regular)
        Else
            Font1 = New Font("ＭＳ Ｐ明朝", FontHeight, FontStyle.Regular)
        End If
        ' Flips the world Y axis for the text only. The second flip after the loops applies the
        ' same scale again, which restores it, so the two calls must stay paired with nothing
        ' returning between them.
        g.ScaleTransform(1, -1)
        ' Labels go on the grid lines crossing the elevation: X lines (column 0 = 1) when looking
        ' along a Y line, and Y lines in the other mode.
        If JikuHyoji = 1 Then
            For i = 1 To SinCount
                If SinData(i, 0) = 1 Then
                    ' In colour printing, rows with column 7 = 9 get a green brush and rows with
                    ' column 7 = 2 a red one; monochrome printing uses black.
                    If Checkカラー印刷.Checked Then
                        If SinData(i, 7) = 9 Then   '9：溝
                            Brush.Dispose()
                            Brush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 125, 0)))
                        End If
                        If SinData(i, 7) = 2 Then   '2：管柱
                            Brush.Dispose()
                            Brush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                        End If
                    Else
                        Brush.Dispose()
                        Brush = New SolidBrush(Color.Black)
                    End If


                    ' Label text precedence: the free-name menu comes first, using column 18 with
                    ' "0" meaning no label. Next the default menu or XJikumei 0 give "X" plus the
                    ' grid number (number 3 gives "X3"). XJikumei 3 gives the bare number, and any
                    ' other XJikumei asks JikumeiHenko for a converted name.
                    If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                        If SinData(i, 18) = "0" Then
                            W = ""
                        Else
                            W = SinData(i, 18)
                        End If
                    ElseIf maincad.デフォルトToolStripMenuItem.Checked = True Then
                        W = "X" & SinData(i, 9)  'X通り
                    ElseIf XJikumei = 0 Then
                        W = "X" & SinData(i, 9)  'X通り
                    ElseIf XJikumei = 3 Then
                        W = SinData(i, 9)  '符号だけ
                    Else
                        ' JikumeiHoko and JikumeiSuji have to be set before JikumeiHenko runs, and
                        ' its result is read from JikuNameHen; direction 1 is used for X lines.
                        JikumeiHoko = 1
                        JikumeiSuji = SinData(i, 9)
                        JikumeiHenko()
                        W = JikuNameHen
                    End If
                    ' The label is measured unwrapped, as it is drawn, and the centring uses that
                    ' width.
                    mySizeF = g.MeasureString(W, Font1, New PointF(0, 0), sf)

                    ' Centres the label on the grid line shifted 30 units: a line at X 1820 with a
                    ' label 1400 wide gives Int(1850) − 700 = 1150.
                    IpntX1 = Int(Val(SinData(i, 1)) + 30) - Math.Round(CDbl(mySizeF.Width / 2), 0)
                    ' The vertical position is 2 divided by GridBairitu, so doubling GridBairitu
                    ' halves the offset from the flipped origin.
                    IpntY1 = 2 / GridBairitu

                    g.DrawString(W, Font1, Brush, IpntX1, IpntY1)

                End If
            Next
        ElseIf JikuHyoji = 2 Then
            For i = 1 To SinCount
                If SinData(i, 0) = 2 Then
                    If Checkカラー印刷.Checked Then
                        If SinData(i, 7) = 9 Then   '9：溝
                            Brush.Dispose()
                            Brush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 125, 0)))
                        End If
                        If SinData(i, 7) = 2 Then   '2：管柱
                            Brush.Dispose()
                            Brush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                        End If
                    Else
                        Brush.Dispose()
                        Brush = New SolidBrush(Color.Black)
                    End If


                    ' Same label rules as for X lines, with a "Y" prefix, YJikumei and direction
                    ' 2.
                    If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                        If SinData(i, 18) = "0" Then
                            W = ""
                        Else
                            W = SinData(i, 18)
                        End If
                    ElseIf maincad.デフォルトToolStripMenuItem.Checked = True Then
                        W = "Y" & SinData(i, 9)  'Y通り
                    ElseIf YJikumei = 0 Then
                        W = "Y" & SinData(i, 9)  'Y通り
                    ElseIf YJikumei = 3 Then
                        W = SinData(i, 9)  '符号だけ
                    Else
                        JikumeiHoko = 2
                        JikumeiSuji = SinData(i, 9)
                        JikumeiHenko()
                        W = JikuNameHen
                    End If
                    mySizeF = g.MeasureString(W, Font1, New PointF(0, 0), sf)

                    ' Centred on the Y line's plan Y coordinate (column 2), which runs
                    ' horizontally in this mode.
                    IpntX1 = Int(Val(SinData(i, 2)) + 30) - Math.Round(CDbl(mySizeF.Width / 2), 0)
                    IpntY1 = 2 / GridBairitu
                    g.DrawString(W, Font1, Brush, IpntX1, IpntY1)

                End If
            Next
        End If
        ' The second flip restores g's scale before returning.
        g.ScaleTransform(1, -1)
        ' Releases the label font, the last brush, the string format and the last pen created.
        Font1.Dispose()
        Brush.Dispose()
        sf.Dispose()
        Pen1.Dispose()
    End Sub

End Class
