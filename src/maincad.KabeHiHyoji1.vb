' Draws outlines and markers for rows of the shared CadData table onto the shared Graphics object
' g, reading numeric text through Val and keeping only rows whose column 8 equals the current
' level Kaisu, with one exception for type 8. Columns 1 to 4 hold two endpoint coordinates, and
' column 0 holds a type code that picks the drawing style. The first pass draws types 74 and 75 as
' 150-wide outlined bands. The second pass draws type 4 in one of several styles chosen by
' TaiShindanKOHO and column 20, and draws point markers for types 6, 8 and 9. The pen and brush
' are created per call and disposed before returning.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "壁配置１"
    Private Sub KabeHiHyoji1()
        Dim i As Integer
        Dim Dis, RangeOf, sinA, cosA, sinAW, cosAW, Range As Object
        Dim j As Integer
        Dim MyPen As New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
        Dim br As New SolidBrush(ColorTranslator.FromOle(RGB(100, 100, 100)))
        ' Index 0 is unused; 1 to 4 hold the endpoints and 5 to 6 hold the band's perpendicular
        ' offset.
        Dim XY(6) As Integer
        Dim RECTAREA As Rectangle
        ' With no rows there is nothing to draw, so the pen and brush are released here instead of
        ' at the end.
        If LineCount = 0 Then MyPen.Dispose() : br.Dispose() : Exit Sub
        For i = 1 To LineCount
            If Val(CadData(i, 8)) = Kaisu And (Val(CadData(i, 0)) = 74 Or Val(CadData(i, 0)) = 75) Then
                MyPen.Width = 4 * 5
                ' An axis-aligned segment becomes a rectangle centred on its line. For example, x
                ' = 1000 gives X = 925 and Width = 150. The rectangle starts at the first
                ' endpoint's y and uses the absolute y difference as its height.
                If Val(CadData(i, 1)) = Val(CadData(i, 3)) Then
                    RECTAREA.X = Int(Val(CadData(i, 1))) - 15 * 5
                    RECTAREA.Y = Int(Val(CadData(i, 2)))
                    RECTAREA.Width = 15 * 10
                    RECTAREA.Height = Int(Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4))))
                    g.DrawRectangle(MyPen, RECTAREA)

                ElseIf Val(CadData(i, 2)) = Val(CadData(i, 4)) Then
                    RECTAREA.X = Int(Val(CadData(i, 1)))
                    RECTAREA.Y = Int(Val(CadData(i, 2))) - 15 * 5
                    RECTAREA.Width = Int(Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3))))
                    RECTAREA.Height = 15 * 10
                    g.DrawRectangle(MyPen, RECTAREA)
                Else
                    ' Range scales the direction vector to length 75, so (XY(6), -XY(5)) is a
                    ' perpendicular offset of half the band width. For example, (0,0) to (300,400)
                    ' gives Dis = -300, RangeOf = -400, Range = 0.15, XY(5) = -45, XY(6) = -60. A
                    ' zero-length segment never reaches this branch because equal x values take
                    ' the first branch.
                    Dis = Val(CadData(i, 1)) - Val(CadData(i, 3))
                    RangeOf = Val(CadData(i, 2)) - Val(CadData(i, 4))
                    Range = 15 * 5 / Math.Sqrt(Dis ^ 2 + RangeOf ^ 2)

                    For j = 1 To 4
                        XY(j) = Int(Val(CadData(i, j)))
                    Next j
                    XY(5) = Int(Dis * Range)
                    XY(6) = Int(RangeOf * Range)
                    ' The two long sides come first, then the two end caps that close the band.
                    g.DrawLine(MyPen, XY(1) + XY(6), XY(2) - XY(5), XY(3) + XY(6), XY(4) - XY(5))
                    g.DrawLine(MyPen, XY(1) - XY(6), XY(2) + XY(5), XY(3) - XY(6), XY(4) + XY(5))
                    g.DrawLine(MyPen, XY(1) + XY(6), XY(2) - XY(5), XY(1) - XY(6), XY(2) + XY(5))
                    g.DrawLine(MyPen, XY(3) + XY(6), XY(4) - XY(5), XY(3) - XY(6), XY(4) + XY(5))
                End If
            End If
        Next i
        For i = 1 To LineCount
            ' When this is 3, the ElseIf chain below is skipped, so types 6, 8 and 9 are not drawn
            ' at all. Type 4 is then drawn as a band like 74 and 75, but with a 40-wide pen.
            If TaiShindanKOHO = 3 Then
                If Val(CadData(i, 8)) = Kaisu And Val(CadData(i, 0)) = 4 Then
                    MyPen.Width = 4 * 10
                    If Val(CadData(i, 1)) = Val(CadData(i, 3)) Then
                        RECTAREA.X = Int(Val(CadData(i, 1))) - 15 * 5
                        RECTAREA.Y = Int(Val(CadData(i, 2)))
                        RECTAREA.Width = 15 * 10
                        RECTAREA.Height = Int(Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4))))
                        g.DrawRectangle(MyPen, RECTAREA)

                    ElseIf Val(CadData(i, 2)) = Val(CadData(i, 4)) Then
                        RECTAREA.X = Int(Val(CadData(i, 1)))
                        RECTAREA.Y = Int(Val(CadData(i, 2))) - 15 * 5
                        RECTAREA.Width = Int(Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3))))
                        RECTAREA.Height = 15 * 10
                        g.DrawRectangle(MyPen, RECTAREA)

                    Else
                        Dis = Val(CadData(i, 1)) - Val(CadData(i, 3))
                        RangeOf = Val(CadData(i, 2)) - Val(CadData(i, 4))
                        Range = 15 * 5 / Math.Sqrt(Dis ^ 2 + RangeOf ^ 2)

                        For j = 1 To 4
                            XY(j) = Int(Val(CadData(i, j)))
                        Next j
                        XY(5) = Int(Dis * Range)
                        XY(6) = Int(RangeOf * Range)
                        g.DrawLine(MyPen, XY(1) + XY(6), XY(2) - XY(5), XY(3) + XY(6), XY(4) - XY(5))
                        g.DrawLine(MyPen, XY(1) - XY(6), XY(2) + XY(5), XY(3) - XY(6), XY(4) + XY(5))
                        g.DrawLine(MyPen, XY(1) + XY(6), XY(2) - XY(5), XY(1) - XY(6), XY(2) + XY(5))
                        g.DrawLine(MyPen, XY(3) + XY(6), XY(4) - XY(5), XY(3) - XY(6), XY(4) + XY(5))
                    End If
                End If
            ElseIf Val(CadData(i, 8)) = Kaisu And Val(CadData(i, 0)) = 4 Then
                ' A zero in column 20 draws type 4 as an 80-wide solid line with 160-square filled
                ' blocks centred on both endpoints.
                If Val(CadData(i, 20)) = 0 Then
                    MyPen.Width = 4 * 20
                    For j = 1 To 4
                        XY(j) = Int(Val(CadData(i, j)))
                    Next j

                    g.DrawLine(MyPen, XY(1), XY(2), XY(3), XY(4))
                    g.FillRectangle(br, XY(1) - 8 * 10, XY(2) - 8 * 10, 16 * 10, 16 * 10)
                    g.FillRectangle(br, XY(3) - 8 * 10, XY(4) - 8 * 10, 16 * 10, 16 * 10)
                Else
                    ' Otherwise type 4 is a 130-wide band. The diagonal case draws only the two
                    ' sides, without end caps.
                    MyPen.Width = 4 * 5
                    If Val(CadData(i, 1)) = Val(CadData(i, 3)) Then
                        RECTAREA.X = Int(Val(CadData(i, 1))) - 13 * 5
                        RECTAREA.Y = Int(Val(CadData(i, 2)))
                        RECTAREA.Width = 13 * 10
                        RECTAREA.Height = Int(Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4))))
                        g.DrawRectangle(MyPen, RECTAREA)

                    ElseIf Val(CadData(i, 2)) = Val(CadData(i, 4)) Then
                        RECTAREA.X = Int(Val(CadData(i, 1)))
                        RECTAREA.Y = Int(Val(CadData(i, 2))) - 13 * 5
                        RECTAREA.Width = Int(Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3))))
                        RECTAREA.Height = 13 * 10
                        g.DrawRectangle(MyPen, RECTAREA)

                    Else
                        Dis = Val(CadData(i, 1)) - Val(CadData(i, 3))
                        RangeOf = Val(CadData(i, 2)) - Val(CadData(i, 4))
                        Range = 13 * 5 / Math.Sqrt(Dis ^ 2 + RangeOf ^ 2)

                        For j = 1 To 4
                            XY(j) = Int(Val(CadData(i, j)))
                        Next j
                        XY(5) = Int(Dis * Range)
                        XY(6) = Int(RangeOf * Range)
                        g.DrawLine(MyPen, XY(1) + XY(6), XY(2) - XY(5), XY(3) + XY(6), XY(4) - XY(5))
                        g.DrawLine(MyPen, XY(1) - XY(6), XY(2) + XY(5), XY(3) - XY(6), XY(4) + XY(5))
                    End If
                    ' The rectangle branches above do not set XY, so the endpoints are reloaded
                    ' before the end blocks. Without this, the blocks would use values left from
                    ' an earlier row.
                    For j = 1 To 4
                        XY(j) = Int(Val(CadData(i, j)))
                    Next j
                    g.FillRectangle(br, XY(1) - 8 * 10, XY(2) - 8 * 10, 16 * 10, 16 * 10)
                    g.FillRectangle(br, XY(3) - 8 * 10, XY(4) - 8 * 10, 16 * 10, 16 * 10)
                End If
            ElseIf Val(CadData(i, 8)) = Kaisu And Val(CadData(i, 0)) = 6 Then
                For j = 1 To 2
                    XY(j) = Int(Val(CadData(i, j)))
                Next j
                ' Type 6 uses only the first point and is marked by a 160 by 160 filled square.
                g.FillRectangle(br, XY(1) - 8 * 10, XY(2) - 8 * 10, 16 * 10, 16 * 10)
            ElseIf Val(CadData(i, 0)) = 8 Then
                ' Type 8 ignores the level check, so it shows on every level except level 1 when
                ' this checkbox is ticked. It draws a 500-diameter circle centred on the point.
                If Check非木造割増.Checked And Kaisu = 1 Then Continue For

                MyPen.Width = 1
                For j = 1 To 2
                    XY(j) = Int(Val(CadData(i, j)))
                Next j
                g.DrawEllipse(MyPen, XY(1) - 25 * 10, XY(2) - 25 * 10, 50 * 10, 50 * 10)
            ElseIf Val(CadData(i, 8)) = Kaisu And Val(CadData(i, 0)) = 9 Then
                MyPen.Width = 1
                For j = 1 To 2
                    XY(j) = Int(Val(CadData(i, j)))
                Next j
                ' Type 9 is a 560 by 560 square outline centred on its point.
                g.DrawRectangle(MyPen, XY(1) - 28 * 10, XY(2) - 28 * 10, 56 * 10, 56 * 10)
            End If
        Next i
        MyPen.Dispose()
        br.Dispose()
    End Sub

#End Region

End Class
