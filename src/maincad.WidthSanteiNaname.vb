' Draws outline rectangles that mark the span of one or two width ranges for the diagonal grid
' line NTori, then a title and the grid-line names, all on gSub. NanameSinData(NTori, 0) picks the
' axis: 3 uses XWidth1/XWidth2 and the SinData rows whose column 0 is 1, and 4 uses
' YWidth1/YWidth2 and the rows whose column 0 is 2. Kaidate decides whether the second range also
' takes part: at 0 only the first range is drawn. The text is drawn between paired
' ScaleTransform(1, -1) calls, so each flip is undone and the transform ends as it began. Names
' may come from Module1.JikumeiHenko, which is fed through the shared fields JikumeiHoko and
' JikumeiSuji and returns its result in JikuNameHen.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class maincad
    Inherits System.Windows.Forms.Form
    Private Sub WidthSanteiNaname()
        Dim fontd As Font
        Dim wkI, wkInt As Integer
        Dim brhd As SolidBrush
        ' This pen outlines every rectangle in the method and is disposed at the end.
        Dim penstr As New Pen(ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))
        Dim rect As Rectangle
        Dim sx, sy As Single
        Dim sf As StringFormat
        Dim sizef As SizeF
        Dim Stext As String
        ' The brackets are needed because Stop is a Visual Basic keyword.
        Dim Sleft, [Stop] As Integer
        If NanameSinData(NTori, 0) = 3 Then
            ' A range whose two ends are equal has no width, so nothing is drawn for it, including
            ' the lower bands.
            If XWidth1(0) <> XWidth1(1) Then
                ' Each rectangle is padded by 50 on both sides. For example, XWidth1 = (1000,
                ' 4000) gives X = 950 and Width = 4050 - 950 = 3100. Math.Abs keeps the width from
                ' going negative.
                rect.X = Fix(XWidth1(0) - 50)
                rect.Y = 400
                rect.Width = Fix(Math.Abs(XWidth1(1) + 50 - (XWidth1(0) - 50)))
                rect.Height = 100
                gSub.DrawRectangle(penstr, rect)
                ' With Kaidate at 0, the 3000 band shows only the first range.
                If Kaidate = 0 Then
                    rect.X = Fix(XWidth1(0) - 50)
                    rect.Y = 3000
                    rect.Width = Fix(Math.Abs(XWidth1(1) + 50 - (XWidth1(0) - 50)))
                    rect.Height = 300
                    gSub.DrawRectangle(penstr, rect)
                Else
                    ' When the second range has a width, the 3000 band spans both ranges together.
                    ' The left edge is the smaller start and the right edge is the larger end.
                    If XWidth2(0) <> XWidth2(1) Then
                        ' The four branches compare the ends using the tolerance SakuzuGosa. For
                        ' example, XWidth1 = (1000, 4000) and XWidth2 = (500, 3000) fail the first
                        ' test but match the second, giving X = 450 and Width = 4050 - 450 = 3600.
                        ' If no branch matches, this band stays empty.
                        If XWidth1(0) < XWidth2(0) + SakuzuGosa And XWidth1(1) > XWidth2(1) - SakuzuGosa Then
                            rect.X = Fix(XWidth1(0) - 50)
                            rect.Y = 3000
                            rect.Width = Fix(Math.Abs(XWidth1(1) + 50 - (XWidth1(0) - 50)))
                            rect.Height = 300
                            gSub.DrawRectangle(penstr, rect)
                            '外開口と内開口が重なり(青)
                        ElseIf XWidth2(0) < XWidth1(0) + SakuzuGosa And XWidth1(1) > XWidth2(1) - SakuzuGosa Then
                            rect.X = Fix(XWidth2(0) - 50)
                            rect.Y = 3000
                            rect.Width = Fix(Math.Abs(XWidth1(1) + 50 - (XWidth2(0) - 50)))
                            rect.Height = 300
                            gSub.DrawRectangle(penstr, rect)
                        ElseIf XWidth1(0) < XWidth2(0) + SakuzuGosa And XWidth2(1) > XWidth1(1) - SakuzuGosa Then
                            rect.X = Fix(XWidth1(0) - 50)
                            rect.Y = 3000
                            rect.Width = Fix(Math.Abs(XWidth2(1) + 50 - (XWidth1(0) - 50)))
                            rect.Height = 300
                            gSub.DrawRectangle(penstr, rect)
                            '内開口と外開口が重なり(青)
                        ElseIf XWidth2(0) < XWidth1(0) + SakuzuGosa And XWidth2(1) > XWidth1(1) - SakuzuGosa Then
                            rect.X = Fix(XWidth2(0) - 50)
                            rect.Y = 3000
                            rect.Width = Fix(Math.Abs(XWidth2(1) + 50 - (XWidth2(0) - 50)))
                            rect.Height = 300
                            gSub.DrawRectangle(penstr, rect)
                        End If
                    Else
                        ' The second range has no width, so only the first range is outlined.
                        rect.X = Fix(XWidth1(0) - 50)
                        rect.Y = 3000
                        rect.Width = Fix(Math.Abs(XWidth1(1) + 50 - (XWidth1(0) - 50)))
                        rect.Height = 300
                        gSub.DrawRectangle(penstr, rect)
                    End If
                End If
            End If

        ElseIf NanameSinData(NTori, 0) = 4 Then

            ' This mirrors the X case using the Y ranges. The rectangles are still laid out along
            ' the horizontal drawing axis.
            If YWidth1(0) <> YWidth1(1) Then
                rect.X = Fix(YWidth1(0) - 50)
                rect.Y = 400
                rect.Width = Fix(Math.Abs(YWidth1(1) + 50 - (YWidth1(0) - 50)))
                rect.Height = 100
                gSub.DrawRectangle(penstr, rect)
                If Kaidate = 0 Then
                    rect.X = Fix(YWidth1(0) - 50)
                    rect.Y = 3000
                    rect.Width = Fix(Math.Abs(YWidth1(1) + 50 - (YWidth1(0) - 50)))
                    rect.Height = 300
                    gSub.DrawRectangle(penstr, rect)
                Else
                    If YWidth2(0) <> YWidth2(1) Then
                        If YWidth1(0) < YWidth2(0) + SakuzuGosa And YWidth1(1) > YWidth2(1) - SakuzuGosa Then
                            rect.X = Fix(YWidth1(0) - 50)
                            rect.Y = 3000
                            rect.Width = Fix(Math.Abs(YWidth1(1) + 50 - (YWidth1(0) - 50)))
                            rect.Height = 300
                            gSub.DrawRectangle(penstr, rect)
                            '外開口と内開口が重なり(青)
                        ElseIf YWidth2(0) < YWidth1(0) + SakuzuGosa And YWidth1(1) > YWidth2(1) - SakuzuGosa Then
                            rect.X = Fix(YWidth2(0) - 50)
                            rect.Y = 3000
                            rect.Width = Fix(Math.Abs(YWidth1(1) + 50 - (YWidth2(0) - 50)))
                            rect.Height = 300
                            gSub.DrawRectangle(penstr, rect)
                        ElseIf YWidth1(0) < YWidth2(0) + SakuzuGosa And YWidth2(1) > YWidth1(1) - SakuzuGosa Then
                            rect.X = Fix(YWidth1(0) - 50)
                            rect.Y = 3000
                            rect.Width = Fix(Math.Abs(YWidth2(1) + 50 - (YWidth1(0) - 50)))
                            rect.Height = 300
                            gSub.DrawRectangle(penstr, rect)
                            '内開口と外開口が重なり(青)
                        ElseIf YWidth2(0) < YWidth1(0) + SakuzuGosa And YWidth2(1) > YWidth1(1) - SakuzuGosa Then
                            rect.X = Fix(YWidth2(0) - 50)
                            rect.Y = 3000
                            rect.Width = Fix(Math.Abs(YWidth2(1) + 50 - (YWidth2(0) - 50)))
                            rect.Height = 300
                            gSub.DrawRectangle(penstr, rect)
                        End If
                    Else
                        rect.X = Fix(YWidth1(0) - 50)
                        rect.Y = 3000
                        rect.Width = Fix(Math.Abs(YWidth1(1) + 50 - (YWidth1(0) - 50)))
                        rect.Height = 300
                        gSub.DrawRectangle(penstr, rect)
                    End If
                End If
            End If
        End If


        ' The empty first branch means that with Kaidate at 0 the second range gets no band of its
        ' own.
        If Kaidate = 0 Then
        ElseIf NanameSinData(NTori, 0) = 3 Then
            If XWidth2(0) <> XWidth2(1) Then
                ' The second range alone is outlined in a separate band at height 6000.
                rect.X = Fix(XWidth2(0) - 50)
                rect.Y = 6000
                rect.Width = Fix(Math.Abs(XWidth2(1) + 50 - (XWidth2(0) - 50)))
                rect.Height = 300
                gSub.DrawRectangle(penstr, rect)

            End If
        ElseIf NanameSinData(NTori, 0) = 4 Then
            If YWidth2(0) <> YWidth2(1) Then
                rect.X = Fix(YWidth2(0) - 50)
                rect.Y = 6000
                rect.Width = Fix(Math.Abs(YWidth2(1) + 50 - (YWidth2(0) - 50)))
                rect.Height = 300
                gSub.DrawRectangle(penstr, rect)

            End If
        End If

        Stext = ""

        ' Dividing by scaleFactor keeps the text about the same size on screen at every zoom
        ' level. For example, scaleFactor 2 gives a 6-unit font.
        wkInt = CInt(12 / scaleFactor)
        fontd = New Font("ＭＳ Ｐゴシック", wkInt, FontStyle.Bold)
        sf = New StringFormat

        brhd = New SolidBrush(ColorTranslator.FromOle(RGB(0, 125, 0)))

        ' wSub is the visible width in drawing units, and Sleft is its left edge shifted by the
        ' origin fraction GentenX. For example, a width of 800 with scaleFactor 2 gives wSub 400,
        ' and GentenX 0 then gives Sleft -200.
        wSub = Int(sub_bord.Width / scaleFactor)
        Sleft = Int(-wSub / 2 - (wSub * GentenX))
        [Stop] = Int((wSub / 2) - (wSub * GentenX))

        ' Flipping the vertical axis draws the text upright. The second flip after the title
        ' restores the transform before the loops.
        gSub.ScaleTransform(1, -1)
        Stext = "斜" & NTori & "通"
        sizef = gSub.MeasureString(Stext, fontd, 5000, sf)
        ' The title sits 30 screen units to the right of the visible left edge.
        sx = Sleft + Int(30 / scaleFactor)
        sy = Int(3 / scaleFactor)
        gSub.DrawString(Stext, fontd, brhd, sx, sy)

        gSub.ScaleTransform(1, -1)
        ' Names use a 10-unit font, scaled like the title. Int truncates here, while CInt above
        ' rounds.
        wkInt = Int(10 / scaleFactor)
        fontd.Dispose()
        fontd = New Font("ＭＳ Ｐゴシック", wkInt, FontStyle.Bold)
        If NanameSinData(NTori, 0) = 3 Then
            ' SinData rows are read from 1 through SinCount.
            For wkI = 1 To SinCount
                If Val(SinData(wkI, 0)) = 1 Then
                    ' Name choice: the custom-name menu item uses column 18, where "0" means no
                    ' name. The default menu item uses "X" plus column 9. Otherwise XJikumei
                    ' chooses: 0 adds the prefix, 3 uses column 9 as it is, and any other value
                    ' converts it through JikumeiHenko.
                    If 任意軸名ToolStripMenuItem.Checked Then
                        If SinData(wkI, 18) = "0" Then
                            Stext = ""
                        Else
                            Stext = SinData(wkI, 18)
                        End If
                    ElseIf デフォルトToolStripMenuItem.Checked Then
                        Stext = "X" & SinData(wkI, 9)
                    Else
                        If XJikumei = 0 Then
                            Stext = "X" & SinData(wkI, 9)
                        ElseIf XJikumei = 3 Then
                            Stext = SinData(wkI, 9)
                        Else
                            ' Both shared inputs must be set before the call, because JikumeiHenko
                            ' reads them and leaves its result in JikuNameHen.
                            JikumeiHoko = 1
                            JikumeiSuji = SinData(wkI, 9)
                            Module1.JikumeiHenko()
                            Stext = JikuNameHen
                        End If
                    End If

                    ' Column 7 sets the colour: 9 gives green and 2 gives red. Any other value
                    ' keeps the brush left by the previous name, so colours carry over from row to
                    ' row.
                    If Val(SinData(wkI, 7)) = 9 Then   '書込レイヤー
                        brhd.Dispose()
                        brhd = New SolidBrush(ColorTranslator.FromOle(RGB(0, 125, 0)))
                    End If
                    If Val(SinData(wkI, 7)) = 2 Then   '書込レイヤー
                        brhd.Dispose()
                        brhd = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                    End If

                    ' The flip is applied before each draw and undone after it, so every row
                    ' starts from the same transform.
                    gSub.ScaleTransform(1, -1)
                    sizef = gSub.MeasureString(Stext, fontd, 5000, sf)
                    ' The name is centred 30 units to the right of the line's coordinate in column
                    ' 1. For example, 2000 with a text width of 40 gives 2000 + 30 - 20 = 2010.
                    sx = Math.Round(Val(SinData(wkI, 1)) + 30 - sizef.Width / 2, 0)
                    sy = Int(3 / scaleFactor)
                    gSub.DrawString(Stext, fontd, brhd, sx, sy)
                    gSub.ScaleTransform(1, -1)
                End If
            Next
        ElseIf NanameSinData(NTori, 0) = 4 Then

            For wkI = 1 To SinCount
                ' Y grid lines are the rows whose column 0 is 2. They take their position from
                ' column 2 and pass direction 2 to the name conversion.
                If Val(SinData(wkI, 0)) = 2 Then
                    If 任意軸名ToolStripMenuItem.Checked Then
                        If SinData(wkI, 18) = "0" Then
                            Stext = ""
                        Else
                            Stext = SinData(wkI, 18)
                        End If
                    ElseIf デフォルトToolStripMenuItem.Checked Then
                        Stext = "Y" & SinData(wkI, 9)
                    Else
                        If YJikumei = 0 Then
                            Stext = "Y" & SinData(wkI, 9)
                        ElseIf YJikumei = 3 Then
                            Stext = SinData(wkI, 9)
                        Else
                            JikumeiHoko = 2
                            JikumeiSuji = SinData(wkI, 9)
                            Module1.JikumeiHenko()
                            Stext = JikuNameHen
                        End If
                    End If

                    If Val(SinData(wkI, 7)) = 9 Then   '書込レイヤー
                        brhd.Dispose()
                        brhd = New SolidBrush(ColorTranslator.FromOle(RGB(0, 125, 0)))
                    End If
                    If Val(SinData(wkI, 7)) = 2 Then   '書込レイヤー
                        brhd.Dispose()
                        brhd = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                    End If

                    gSub.ScaleTransform(1, -1)
                    sizef = gSub.MeasureString(Stext, fontd, 5000, sf)
                    ' Column 2 holds the Y line's position, and the name is centred on it as in
                    ' the X case.
                    sx = Math.Round(Val(SinData(wkI, 2)) + 30 - sizef.Width / 2, 0)
                    sy = Int(3 / scaleFactor)
                    gSub.DrawString(Stext, fontd, brhd, sx, sy)
                    gSub.ScaleTransform(1, -1)
                End If
            Next

        End If
        ' Every drawing object created in this method is released here, after its last use.
        fontd.Dispose()
        brhd.Dispose()
        sf.Dispose()
        penstr.Dispose()
    End Sub

End Class
