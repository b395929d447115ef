' Draws floor outlines and walls for printing onto a GDI+ Graphics, taking all geometry from the
' shared CadData table, where column 0 holds the record type and columns 1–4 hold the line
' endpoints. The floor routine runs up to three passes. The first two group type-2 edge records by
' the group number in column 9: flag column 11 = 0 gives an axis-aligned rectangle, and a nonzero
' flag gives a free quadrilateral. The third groups type-5 records into triangles. The wall
' routine draws type-4 records as thick lines with square ends, draws type-6 records as squares,
' and then draws the NanameSinData diagonal lines labelled with their index. Both routines read
' the same form state: the colour-print checkbox, GRIDinsatuCHK and the record counts.
Option Strict Off
Option Explicit On

Imports System.Math

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each group number from 1 to Kaku4Count or Kaku3Count gets a full scan of all LineCount
    ''' records, so the cost is groups times records. A shape is drawn only once its last needed
    ''' edge is reached: the fourth edge for rectangles and quadrilaterals, the third for triangles.
    ''' A group with fewer records draws nothing.
    ''' </summary>
    Private Sub 斜め軸用床作成(ByVal g As System.Drawing.Graphics)

        Dim myPen5 As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myHatchBrush As New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.ForwardDiagonal, System.Drawing.Color.Black, System.Drawing.Color.White)

        Dim myPoints(2) As Point
        myPoints(0) = New Point(-3000, -3000)
        myPoints(1) = New Point(-1000, -3000)
        myPoints(2) = New Point(-2500, -500)

        Dim sx(3) As Single
        Dim sy(3) As Single
        Dim N As Integer

        ' VB's And does not short-circuit, so both counts are always read. The guard only skips
        ' the two four-edge passes when either count is zero.
        If LineCount <> 0 And Kaku4Count <> 0 Then
            For Kaku4Ban = 1 To Kaku4Count
                Dim EdgeCount As Integer = 0
                For J = 1 To LineCount
                    ' This first pass takes type-2 edges whose column 11 is zero. It builds one
                    ' axis-aligned rectangle per group from the combined bounding box of its
                    ' edges.
                    If CadData(J, 9) = Kaku4Ban And CadData(J, 0) = 2 And CadData(J, 11) = 0 Then
                        EdgeCount = EdgeCount + 1
                        ' The first edge seeds the box with its own endpoints, ordered so that
                        ' wxx1 <= wxx2 and wyy1 <= wyy2 regardless of the edge's direction.
                        If EdgeCount = 1 Then
                            If CadData(J, 1) <= CadData(J, 3) Then
                                wxx1 = CadData(J, 1)
                                wxx2 = CadData(J, 3)
                            Else
                                wxx2 = CadData(J, 1)
                                wxx1 = CadData(J, 3)
                            End If
                            If CadData(J, 2) <= CadData(J, 4) Then
                                wyy1 = CadData(J, 2)
                                wyy2 = CadData(J, 4)
                            Else
                                wyy2 = CadData(J, 2)
                                wyy1 = CadData(J, 4)
                            End If
                        ElseIf EdgeCount = 2 Or EdgeCount = 3 Or EdgeCount = 4 Then
                            If CadData(J, 1) <= CadData(J, 3) Then
                                If wxx1 > CadData(J, 1) Then
                                    wxx1 = CadData(J, 1)
                                End If
                                If wxx2 < CadData(J, 3) Then
                                    wxx2 = CadData(J, 3)
                                End If
                            Else
                                If wxx1 > CadData(J, 3) Then
                                    wxx1 = CadData(J, 3)
                                End If
                                If wxx2 < CadData(J, 1) Then
                                    wxx2 = CadData(J, 1)
                                End If
                            End If
                            If CadData(J, 2) <= CadData(J, 4) Then
                                If wyy1 > CadData(J, 2) Then
                                    wyy1 = CadData(J, 2)
                                End If
                                If wyy2 < CadData(J, 4) Then
                                    wyy2 = CadData(J, 4)
                                End If
                            Else
                                If wyy1 > CadData(J, 4) Then
                                    wyy1 = CadData(J, 4)
                                End If
                                If wyy2 < CadData(J, 2) Then
                                    wyy2 = CadData(J, 2)
                                End If
                            End If

                            ' Example: a box of x 100..500 and y 200..600 gives a rectangle at
                            ' (100,200) with size 400 by 400. Int floors any fractional coordinate
                            ' before the width is taken.
                            If EdgeCount = 4 Then
                                Dim myRectangle As New Rectangle

                                myRectangle.X = Int(Val(wxx1))
                                myRectangle.Y = Int(Val(wyy1))
                                myRectangle.Width = Int(Abs(Val(wxx1) - Val(wxx2)))
                                myRectangle.Height = Int(Abs(Val(wyy1) - Val(wyy2)))
                                ' Filling white first covers whatever lies beneath the floor area.
                                ' With GRIDinsatuCHK set, the fill is skipped and the area below
                                ' stays visible through the outline.
                                myBrush.Dispose()
                                myBrush = New System.Drawing.SolidBrush(System.Drawing.Color.White)
                                If GRIDinsatuCHK = False Then
                                    g.FillRectangle(myBrush, myRectangle)
                                End If
                                ' Both branches below create a new brush and pen, so the old ones
                                ' are released here first. The pen made here is the one the next
                                ' group disposes, or the one the final cleanup disposes.
                                myBrush.Dispose()
                                myPen5.Dispose()
                                If Checkカラー印刷.Checked = True Then
                                    ' Only the fourth edge record's column 5 decides the diagonal
                                    ' hatch. The hatch is drawn over the white fill and under the
                                    ' 20-wide outline.
                                    If CadData(J, 5) = "Bal" And BalPriChk = False Then
                                        myHatchBrush.Dispose()
                                        myHatchBrush = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.ForwardDiagonal, System.Drawing.Color.Black, System.Drawing.Color.White)
                                        g.FillRectangle(myHatchBrush, myRectangle)
                                    End If
                                    myBrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                    myPen5 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                    myPen5.Width = 20
                                    g.DrawRectangle(myPen5, myRectangle)
                                Else
                                    If CadData(J, 5) = "Bal" And BalPriChk = False Then
                                        myHatchBrush.Dispose()
                                        myHatchBrush = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.ForwardDiagonal, System.Drawing.Color.Black, System.Drawing.Color.White)
                                        g.FillRectangle(myHatchBrush, myRectangle)
                                    End If
                                    myBrush = New System.Drawing.SolidBrush(System.Drawing.Color.Black)
                                    myPen5 = New System.Drawing.Pen(System.Drawing.Brushes.Black)
                                    myPen5.Width = 20
                                    g.DrawRectangle(myPen5, myRectangle)
                                End If
                            End If
                        End If
                    End If
                Next
            Next
            For Kaku4Ban = 1 To Kaku4Count
                Dim EdgeCount As Integer = 0
                For J = 1 To LineCount
                    ' This second pass takes the same type-2 edges but with a nonzero column 11.
                    ' It draws a general four-sided polygon, so the shape need not be
                    ' axis-aligned.
                    If CadData(J, 9) = Kaku4Ban And CadData(J, 0) = 2 And CadData(J, 11) <> 0 Then
                        EdgeCount = EdgeCount + 1
                        ' Only the start point (columns 1 and 2) of each edge becomes a vertex.
                        ' The vertices follow the order the records appear in CadData, so the
                        ' edges must be stored in walking order around the shape.
                        If EdgeCount = 1 Then
                            aaaX(1 - 1) = CadData(J, 1)
                            aaaY(1 - 1) = CadData(J, 2)
                            aaaX(5 - 1) = CadData(J, 1)
                            aaaY(5 - 1) = CadData(J, 2)

                            ' YukaZahyo keeps the four vertices of the group most recently drawn,
                            ' in rows 0 to 3.
                            YukaZahyo(1 - 1, 1 - 1) = CadData(J, 1)
                            YukaZahyo(1 - 1, 2 - 1) = CadData(J, 2)
                        ElseIf EdgeCount = 2 Then
                            aaaX(2 - 1) = CadData(J, 1)
                            aaaY(2 - 1) = CadData(J, 2)

                            YukaZahyo(2 - 1, 1 - 1) = CadData(J, 1)
                            YukaZahyo(2 - 1, 2 - 1) = CadData(J, 2)
                        ElseIf EdgeCount = 3 Then
                            aaaX(3 - 1) = CadData(J, 1)
                            aaaY(3 - 1) = CadData(J, 2)

                            YukaZahyo(3 - 1, 1 - 1) = CadData(J, 1)
                            YukaZahyo(3 - 1, 2 - 1) = CadData(J, 2)
                        Else
                            If EdgeCount = 4 Then
                                aaaX(4 - 1) = CadData(J, 1)
                                aaaY(4 - 1) = CadData(J, 2)

                                YukaZahyo(4 - 1, 1 - 1) = CadData(J, 1)
                                YukaZahyo(4 - 1, 2 - 1) = CadData(J, 2)
                            End If

                            ' The loop copies vertices 0 to 3, four in all, into the float arrays,
                            ' flooring each with Int. Slot 4 of aaaX and aaaY, which also holds
                            ' the first point, is not copied.
                            N = 0
                            Do
                                sx(N) = Int(Val(aaaX(N)))
                                sy(N) = Int(Val(aaaY(N)))
                                N = N + 1
                            Loop Until N >= 3 + 1

                            myBrush.Dispose()
                            myPen5.Dispose()
                            If Checkカラー印刷.Checked = True Then
                                myBrush = New System.Drawing.SolidBrush(System.Drawing.Color.White)
                                myPen5 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                            Else
                                myBrush = New System.Drawing.SolidBrush(System.Drawing.Color.White)
                                myPen5 = New System.Drawing.Pen(System.Drawing.Brushes.Black)
                            End If
                            myPen5.Width = 20
                            myPen5.DashStyle = Drawing2D.DashStyle.Solid
                            ' This resizes to four points. The three-point array set up earlier is
                            ' never drawn.
                            myPoints = New Point(3) {}
                            myPoints(0) = New Point(CInt(sx(0)), CInt(sy(0)))
                            myPoints(1) = New Point(CInt(sx(1)), CInt(sy(1)))
                            myPoints(2) = New Point(CInt(sx(2)), CInt(sy(2)))
                            myPoints(3) = New Point(CInt(sx(3)), CInt(sy(3)))


                            If GRIDinsatuCHK = False Then
                                g.FillPolygon(myBrush, myPoints)
                            End If

                            ' DrawPolygon closes the shape itself, joining the fourth vertex back
                            ' to the first.
                            g.DrawPolygon(myPen5, myPoints)
                        End If
                    End If
                Next
            Next

        End If

        ' The triangle pass uses separate counts. It runs even when the four-edge passes are
        ' skipped, as long as both LineCount and Kaku3Count are positive.
        If LineCount > 0 And Kaku3Count > 0 Then
            For Kaku3Ban = 1 To Kaku3Count
                Dim EdgeCount As Integer = 0
                For J = 1 To LineCount
                    If CadData(J, 9) = Kaku3Ban And CadData(J, 0) = 5 Then  '5:三角形
                        EdgeCount = EdgeCount + 1
                        If EdgeCount = 1 Then
                            aaaX(1 - 1) = CadData(J, 1)
                            aaaY(1 - 1) = CadData(J, 2)
                            aaaX(4 - 1) = CadData(J, 1)
                            aaaY(4 - 1) = CadData(J, 2)

                            ' Each triangle record has its columns 7 and 10 overwritten in the
                            ' shared table, so code that reads CadData after printing sees 7 and 8
                            ' there. In the wall routine, column 7 only sets a colour for type-4
                            ' records, so these type-5 records are not restyled.
                            CadData(J, 7) = 7
                            CadData(J, 10) = 8

                        ElseIf EdgeCount = 2 Then
                            aaaX(2 - 1) = CadData(J, 1)
                            aaaY(2 - 1) = CadData(J, 2)

                            CadData(J, 7) = 7
                            CadData(J, 10) = 8
                        Else
                            If EdgeCount = 3 Then
                                aaaX(3 - 1) = CadData(J, 1)
                                aaaY(3 - 1) = CadData(J, 2)
                            End If
                            CadData(J, 7) = 7
                            CadData(J, 10) = 8
                            ' W and SitumeiHyoji are shared fields. After this pass they hold the
                            ' column 5 and column 14 values of the last triangle record processed.
                            W = CadData(J, 5)
                            SitumeiHyoji = CadData(J, 14)

                            ' Only vertices 0 to 2 are copied, and DrawPolygon closes the
                            ' triangle, so the copy of the first point in slot 3 goes unused here.
                            N = 0
                            Do
                                sx(N) = Int(Val(aaaX(N)))
                                sy(N) = Int(Val(aaaY(N)))
                                N = N + 1
                            Loop Until N >= 2 + 1

                            myBrush.Dispose()
                            myPen5.Dispose()
                            If Checkカラー印刷.Checked = True Then
                                myBrush = New System.Drawing.SolidBrush(System.Drawing.Color.White)
                                myPen5 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                            Else
                                myBrush = New System.Drawing.SolidBrush(System.Drawing.Color.White)
                                myPen5 = New System.Drawing.Pen(System.Drawing.Brushes.Black)
                            End If
                            myPen5.Width = 20
                            myPen5.DashStyle = Drawing2D.DashStyle.Solid
                            myPoints = New Point(2) {}
                            myPoints(0) = New Point(CInt(sx(0)), CInt(sy(0)))
                            myPoints(1) = New Point(CInt(sx(1)), CInt(sy(1)))
                            myPoints(2) = New Point(CInt(sx(2)), CInt(sy(2)))

                            If GRIDinsatuCHK = False Then
                                g.FillPolygon(myBrush, myPoints)
                            End If

                            g.DrawPolygon(myPen5, myPoints)
                        End If
                    End If
                Next
            Next
        End If

        ' Only the last brush, pen and hatch brush created are still live at this point. Each
        ' earlier one was disposed before being replaced.
        myPen5.Dispose()
        myBrush.Dispose()
        myHatchBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Walls come from type-4 records and posts from type-6 records, in a single pass over CadData.
    ''' The diagonal lines from NanameSinData are drawn afterwards, on top of them.
    ''' </summary>
    Private Sub 斜め軸用壁作成(ByVal g As System.Drawing.Graphics)

        Dim ColX(6) As Single
        Dim myPen2 As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FONT1 As System.Drawing.Font
        Dim FontSize1 As Single = 9
        FONT1 = New System.Drawing.Font(InsatuFont, FontSize1, System.Drawing.FontStyle.Regular)

        Dim FONT2 As System.Drawing.Font
        Dim FontSize2 As Single = 600
        Dim strFormat As New StringFormat()
        Dim myTextSize As System.Drawing.SizeF
        Dim point_x As Single, point_y As Single

        ' A proportional face is chosen to match the print font: the proportional Gothic when
        ' InsatuFont is the fixed-pitch Gothic, and the proportional Mincho otherwise.
        If InsatuFont = "ＭＳ ゴシック" Then
            FONT2 = New System.Drawing.Font("ＭＳ Ｐゴシック", FontSize2, System.Drawing.FontStyle.Regular)
        Else
            FONT2 = New System.Drawing.Font("ＭＳ Ｐ明朝", FontSize2, System.Drawing.FontStyle.Regular)
        End If

        If LineCount <> 0 Then
            For LINEN = 1 To LineCount
                If CadData(LINEN, 0) = 4 Then    'LINE
                    ' The previous pen is kept so it can be released once a new one replaces it.
                    ' In colour mode, a column 7 value outside 10 to 20 creates no pen, so the
                    ' record reuses the last pen's colour. For the first record, that is the
                    ' initial black pen.
                    Dim oldPen2 As System.Drawing.Pen = myPen2
                    If Checkカラー印刷.Checked = True Then
                        If CadData(LINEN, 7) = 10 Then
                            myPen2 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 153, 204)))
                        End If
                        If CadData(LINEN, 7) = 11 Then
                            myPen2 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(153, 102, 50)))
                        End If
                        If CadData(LINEN, 7) = 12 Then
                            myPen2 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 255, 255)))
                        End If
                        If CadData(LINEN, 7) = 13 Then
                            myPen2 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 102)))
                        End If
                        If CadData(LINEN, 7) = 14 Then
                            myPen2 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 255, 51)))
                        End If
                        If CadData(LINEN, 7) = 15 Then
                            myPen2 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(153, 0, 204)))
                        End If
                        If CadData(LINEN, 7) = 16 Then
                            myPen2 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(204, 0, 0)))
                        End If
                        If CadData(LINEN, 7) = 17 Then
                            myPen2 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 102, 50)))
                        End If
                        If CadData(LINEN, 7) = 18 Then
                            myPen2 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 255)))
                        End If
                        If CadData(LINEN, 7) = 19 Then
                            myPen2 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                        End If
                        If CadData(LINEN, 7) = 20 Then
                            myPen2 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(119, 119, 119)))
                        End If
                    Else
                        If KabeIroChk = True Then
                            myPen2 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
                        Else
                            myPen2 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(128, 128, 128)))
                        End If
                    End If
                    ' The pen is disposed only when it was actually replaced, so a reused pen is
                    ' not released while it is still needed.
                    If myPen2 IsNot oldPen2 Then oldPen2.Dispose()
                    If KabeHotomeChk = False Then
                        myPen2.Width = 80
                    Else
                        myPen2.Width = 120
                    End If
                    ' Val turns each CadData cell into a number. Only ColX(1) to ColX(4) are
                    ' filled: start x, start y, end x, end y.
                    For Z = 1 To 4
                        ColX(Z) = Val(CadData(LINEN, Z))
                    Next Z
                    g.DrawLine(myPen2, ColX(1), ColX(2), ColX(3), ColX(4))
                    ' Each 160-unit square is offset by half its size, 80 units, so that it
                    ' centres on the wall endpoint and caps the 80- or 120-wide line.
                    g.FillRectangle(System.Drawing.Brushes.Black, ColX(1) - 80.0!, ColX(2) - 80.0!, 160.0!, 160.0!)
                    g.FillRectangle(System.Drawing.Brushes.Black, ColX(3) - 80.0!, ColX(4) - 80.0!, 160.0!, 160.0!)

                ElseIf CadData(LINEN, 0) = 6 Then
                    If Checkカラー印刷.Checked = True Then
                        myBrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 153, 153)))
                    Else
                        myBrush = New System.Drawing.SolidBrush(System.Drawing.Color.Black)
                    End If
                    ' A type-6 record uses only its first point, marked by a 160-unit square
                    ' centred on it.
                    For Z = 1 To 2
                        ColX(Z) = Val(CadData(LINEN, Z))
                    Next Z
                    g.FillRectangle(myBrush, ColX(1) - 80.0!, ColX(2) - 80.0!, 160.0!, 160.0!)
                End If
            Next LINEN
            ' The label font is rebuilt at size 1500 before any text is drawn. The wall pen is
            ' replaced with a 150-wide grey pen for the diagonal lines.
            If NanameSinCount > 0 Then
                FONT2.Dispose()
                FontSize2 = 1500
                If InsatuFont = "ＭＳ ゴシック" Then
                    FONT2 = New System.Drawing.Font("ＭＳ Ｐゴシック", FontSize2, System.Drawing.FontStyle.Regular)
                Else
                    FONT2 = New System.Drawing.Font("ＭＳ Ｐ明朝", FontSize2, System.Drawing.FontStyle.Regular)
                End If
                myPen2.Dispose()
                myPen2 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(128, 128, 128)))
                myPen2.Width = 150
                For CNT = 1 To NanameSinCount
                    For Z = 1 To 4
                        ColX(Z) = Val(NanameSinData(CNT, Z))
                    Next Z
                    g.DrawLine(myPen2, ColX(1), ColX(2), ColX(3), ColX(4))
                    ' Flipping Y turns the text upright relative to the drawing's current axis
                    ' orientation. Because it inverts y, the label's y position must be negated
                    ' below to land on the line. A second identical flip afterwards restores the
                    ' transform for the next line.
                    g.ScaleTransform(1, -1)
                    myBrush = New System.Drawing.SolidBrush(System.Drawing.Color.Black)
                    W = CNT
                    ' The label is the 1-based line index. MeasureString wraps at a width of 2000,
                    ' and the measured size is used to centre the text.
                    myTextSize = g.MeasureString(W, FONT2, 2000, strFormat)
                    ' Example: a line from (0,0) to (1000,2000) has its midpoint at (500,1000). A
                    ' label measuring 800 by 1000 then starts at x = 500 − 400 = 100 and y = −1000
                    ' − 500 = −1500 in the flipped space, which centres it on the midpoint.
                    point_x = ((Val(NanameSinData(CNT, 1)) + Val(NanameSinData(CNT, 3))) / 2.0#) - (myTextSize.Width / 2)
                    point_y = (-((Val(NanameSinData(CNT, 2)) + Val(NanameSinData(CNT, 4))) / 2.0#)) - (myTextSize.Height / 2)
                    g.DrawString(W, FONT2, myBrush, point_x, point_y)
                    g.ScaleTransform(1, -1)
                Next CNT
            End If
        End If

        ' myPen2 is whichever pen was last in use, either the wall pen or the grey diagonal pen.
        ' Both fonts are released here whether or not any drawing took place.
        myPen2.Dispose()
        FONT1.Dispose()
        FONT2.Dispose()
    End Sub

End Class
