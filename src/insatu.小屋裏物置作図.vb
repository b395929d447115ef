' Draws dashed outlines for CAD records of type 10 on the current floor (column 8 equal to MMkai),
' one layer at a time for layers 1 to Kaku4Count. Records whose column 11 is 0 are taken four at a
' time as segments, and their bounding box is drawn as a dashed rectangle with both diagonals.
' Records whose column 11 is nonzero give their start points as the four corners of a polygon,
' which is filled white and then outlined with both diagonals. Both passes set the shared
' KoyauraChk flag when they draw a shape. They also write corner data into the shared aaaX, aaaY
' and YukaZahyo arrays.
Imports System.Drawing.Drawing2D.DashStyle
Imports System.Drawing.Printing

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws onto the given Graphics. Pens and brushes are recreated for each shape, so only the
    ''' last ones need disposing at the end.
    ''' </summary>
    Private Sub 小屋裏物置作図(ByVal g As Graphics)
        Dim Sa() As Single
        Dim xxx() As Single
        Dim yyy() As Single
        Dim NameCount As Integer
        Dim SetCount As Integer
        Dim LayCount As Integer
        Dim Sen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim rec As Rectangle
        Dim polygonPoints() As Point = {New Point(-3000, -3000), New Point(-1000, -3000), New Point(-2500, -500)}

        ' Sa is read only at indexes 1 to 4, while xxx and yyy hold the four polygon vertices at
        ' indexes 0 to 3.
        ReDim Sa(4)
        ReDim xxx(3)
        ReDim yyy(3)

        ' With no records or no layers there is nothing to scan, so the method returns before
        ' creating any shapes.
        If LineCount = 0 Or Kaku4Count = 0 Then
            Exit Sub
        End If

        ' NameCount restarts for every layer, so records from different layers are never grouped
        ' into one shape.
        For LayCount = 1 To Kaku4Count '印字レイヤ指定=0は作図しない
            NameCount = 0

            For SetCount = 1 To LineCount
                ' Only type-10 records on this layer and floor with column 11 equal to 0 belong to
                ' the rectangle pass.
                If CadData(SetCount, 9) = LayCount And CadData(SetCount, 8) = MMkai _
                        And CadData(SetCount, 0) = 10 And CadData(SetCount, 11) = 0 Then
                    NameCount = NameCount + 1

                    ' The first segment seeds the bounds, with each axis ordered so that wxx1/wyy1
                    ' is the smaller value and wxx2/wyy2 the larger.
                    If NameCount = 1 Then
                        If CadData(SetCount, 1) <= CadData(SetCount, 3) Then
                            wxx1 = CadData(SetCount, 1)
                            wxx2 = CadData(SetCount, 3)
                        Else
                            wxx2 = CadData(SetCount, 1)
                            wxx1 = CadData(SetCount, 3)
                        End If

                        If CadData(SetCount, 2) <= CadData(SetCount, 4) Then
                            wyy1 = CadData(SetCount, 2)
                            wyy2 = CadData(SetCount, 4)
                        Else
                            wyy2 = CadData(SetCount, 2)
                            wyy1 = CadData(SetCount, 4)
                        End If

                    ElseIf NameCount = 2 Or NameCount = 3 Or NameCount = 4 Then

                        ' Segments two to four only widen the bounds, so endpoint order within a
                        ' segment does not matter.
                        If CadData(SetCount, 1) <= CadData(SetCount, 3) Then
                            If wxx1 > CadData(SetCount, 1) Then
                                wxx1 = CadData(SetCount, 1)
                            End If
                            If wxx2 < CadData(SetCount, 3) Then
                                wxx2 = CadData(SetCount, 3)
                            End If
                        Else
                            If wxx1 > CadData(SetCount, 3) Then
                                wxx1 = CadData(SetCount, 3)
                            End If
                            If wxx2 < CadData(SetCount, 1) Then
                                wxx2 = CadData(SetCount, 1)
                            End If
                        End If

                        If CadData(SetCount, 2) <= CadData(SetCount, 4) Then
                            If wyy1 > CadData(SetCount, 2) Then
                                wyy1 = CadData(SetCount, 2)
                            End If
                            If wyy2 < CadData(SetCount, 4) Then
                                wyy2 = CadData(SetCount, 4)
                            End If
                        Else
                            If wyy1 > CadData(SetCount, 4) Then
                                wyy1 = CadData(SetCount, 4)
                            End If
                            If wyy2 < CadData(SetCount, 2) Then
                                wyy2 = CadData(SetCount, 2)
                            End If
                        End If

                        ' Example: segments (0,0)-(100,0), (100,0)-(100,50), (100,50)-(0,50) and
                        ' (0,50)-(0,0) give wxx1=0, wxx2=100, wyy1=0 and wyy2=50, which produces a
                        ' rectangle at 0,0 sized 100 by 50.
                        If NameCount = 4 Then

                            KoyauraChk = True

                            rec.X = CInt(Int(Val(wxx1)))
                            rec.Y = CInt(Int(Val(wyy1)))
                            rec.Width = CInt(Int(Math.Abs(Val(wxx1) - Val(wxx2))))
                            rec.Height = CInt(Int(Math.Abs(Val(wyy1) - Val(wyy2))))

                            ' The previous pen and brush are disposed before new ones replace
                            ' them, so each shape owns a fresh dashed pen.
                            Sen.Dispose() : myBrush.Dispose()
                            If Checkカラー印刷.Checked = True Then
                                myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 153, 0)))
                                Sen = New Pen(ColorTranslator.FromOle(RGB(0, 153, 0)))
                            Else
                                myBrush = New SolidBrush(Color.Black)
                                Sen = New Pen(Brushes.Black)

                            End If

                            ' The corners are truncated to whole units to match the rectangle
                            ' built from the same bounds.
                            Sa(1) = CSng(Int(Val(wxx1))) : Sa(2) = CSng(Int(Val(wyy1)))
                            Sa(3) = CSng(Int(Val(wxx2))) : Sa(4) = CSng(Int(Val(wyy2)))

                            Sen.Width = 30
                            Sen.DashStyle = Dash
                            g.DrawRectangle(Sen, rec)
                            ' These two lines are the diagonals, from (wxx1,wyy1) to (wxx2,wyy2)
                            ' and from (wxx1,wyy2) to (wxx2,wyy1).
                            g.DrawLine(Sen, Sa(1), Sa(2), Sa(3), Sa(4))
                            g.DrawLine(Sen, Sa(1), Sa(4), Sa(3), Sa(2))

                        End If
                    End If
                End If
            Next SetCount
        Next LayCount




        ' The second pass takes the records with a nonzero column 11. Each record contributes only
        ' its start point (columns 1 and 2).
        For LayCount = 1 To Kaku4Count '印字レイヤ指定=0は作図しない
            NameCount = 0
            For SetCount = 1 To LineCount
                If CadData(SetCount, 9) = LayCount And CadData(SetCount, 8) = MMkai _
                        And CadData(SetCount, 0) = 10 And CadData(SetCount, 11) <> 0 Then
                    NameCount = NameCount + 1
                    If NameCount = 1 Then
                        ' Index 4 repeats the first vertex so that aaaX/aaaY form a closed ring.
                        ' YukaZahyo gets the same corners.
                        aaaX(0) = CadData(SetCount, 1)
                        aaaY(0) = CadData(SetCount, 2)
                        aaaX(4) = CadData(SetCount, 1)
                        aaaY(4) = CadData(SetCount, 2)
                        YukaZahyo(0, 0) = CadData(SetCount, 1)
                        YukaZahyo(0, 1) = CadData(SetCount, 2)
                    ElseIf NameCount = 2 Then
                        aaaX(1) = CadData(SetCount, 1)
                        aaaY(1) = CadData(SetCount, 2)
                        YukaZahyo(1, 0) = CadData(SetCount, 1)
                        YukaZahyo(1, 1) = CadData(SetCount, 2)
                    ElseIf NameCount = 3 Then
                        aaaX(2) = CadData(SetCount, 1)
                        aaaY(2) = CadData(SetCount, 2)
                        YukaZahyo(2, 0) = CadData(SetCount, 1)
                        YukaZahyo(2, 1) = CadData(SetCount, 2)
                    Else
                        ' This branch runs from the fourth matching record onward. The shape is
                        ' drawn from whatever is stored in vertices 0 to 3 at that time.
                        If NameCount = 4 Then
                            aaaX(3) = CadData(SetCount, 1)
                            aaaY(3) = CadData(SetCount, 2)
                            YukaZahyo(3, 0) = CadData(SetCount, 1)
                            YukaZahyo(3, 1) = CadData(SetCount, 2)
                        End If
                        KoyauraChk = True

                        Dim i As Integer
                        For i = 0 To 3
                            xxx(i) = CSng(Int(Val(aaaX(i))))   'n点図形
                            yyy(i) = CSng(Int(Val(aaaY(i))))   'n点図形
                        Next i

                        Sen.Dispose() : myBrush.Dispose()
                        If Checkカラー印刷.Checked = True Then
                            myBrush = New SolidBrush(Color.White)
                            Sen = New Pen(ColorTranslator.FromOle(RGB(0, 153, 0)))
                        Else
                            myBrush = New SolidBrush(Color.White)
                            Sen = New Pen(Brushes.Black)

                        End If

                        Sen.Width = 30
                        Sen.DashStyle = Dash

                        ' ReDim replaces the initial points with four new ones built from the
                        ' truncated vertices.
                        ReDim polygonPoints(3)
                        polygonPoints(0) = New Point(CInt(xxx(0)), CInt(yyy(0)))
                        polygonPoints(1) = New Point(CInt(xxx(1)), CInt(yyy(1)))
                        polygonPoints(2) = New Point(CInt(xxx(2)), CInt(yyy(2)))
                        polygonPoints(3) = New Point(CInt(xxx(3)), CInt(yyy(3)))
                        ' The white fill covers anything already drawn inside the polygon. It is
                        ' skipped when GRIDinsatuCHK is set, so only the outline appears.
                        If GRIDinsatuCHK = False Then
                            g.FillPolygon(myBrush, polygonPoints)
                        End If
                        g.DrawPolygon(Sen, polygonPoints)
                        ' These lines join opposite vertices 0–2 and 1–3, which crosses the
                        ' quadrilateral when the points are stored in order around it.
                        g.DrawLine(Sen, xxx(0), yyy(0), xxx(2), yyy(2))
                        g.DrawLine(Sen, xxx(1), yyy(1), xxx(3), yyy(3))

                    End If
                End If
            Next SetCount
        Next LayCount
        ' This releases the pen and brush from the last shape, or the initial ones if nothing was
        ' drawn.
        Sen.Dispose() : myBrush.Dispose()
    End Sub
End Class
