' Draws the walls, columns and fixtures of the floor above or below the current one onto the
' shared Graphics g, as a gray and white reference layer. It takes the floor number from the radio
' buttons and then makes several passes over rows 1 to LineCount of CadData. In each row, column 0
' holds a type code, column 8 a floor number, and columns 1 to 4 the two end points. Later passes
' paint over earlier ones, so the white type 11 lines cover the gray type 2 and 5 lines drawn
' before them.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Partial Public Class maincad
	Inherits System.Windows.Forms.Form

    Private Sub KabeHiHyoji2()

        Dim ipen1, ipen2, ib As System.Drawing.Pen
        Dim rec As System.Drawing.Rectangle
        Dim i As Integer
        Dim iheic, iheil As Integer
        ' Indices 1 to 4 hold the integer end points x1, y1, x2, y2, and indices 5 and 6 hold the
        ' perpendicular offset of a slanted outline; index 0 is never used.
        Dim point() As Integer
        Dim ibrush As System.Drawing.SolidBrush
        Dim ib2 As System.Drawing.SolidBrush
        Dim iL As Object
        Dim ilrate As Object
        Dim IB3 As Object

        '/*** 描画用pen設定 ***/
        ipen1 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(178, 178, 178)))

        ipen2 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255)))

        ib2 = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(178, 178, 178)))
        ' The pens and brush are created before the Try, so the Finally disposes them on every
        ' exit, including the Exit Sub for the current floor.
        Try
        ReDim point(6)

        ' If no button is checked, iheic stays 0, and only rows whose floor column is 0 match the
        ' filters below.
        If RadioButton下階.Checked = True Then
            iheic = Kaisu - 1
        ElseIf RadioButton当階.Checked = True Then
            Exit Sub
        ElseIf RadioButton上階.Checked = True Then
            iheic = Kaisu + 1
        End If

        If LineCount = 0 Then
        Else
            ipen1.Width = 30       '図線の幅（ポイント）
            For i = 1 To LineCount
                ' Gray lines come first so that the white type 11 pass can overlay them.
                If Val(CadData(i, 8)) = iheic AndAlso (Val(CadData(i, 0)) = 2 Or Val(CadData(i, 0)) = 5) Then
                    For iheil = 1 To 4
                        point(iheil) = Int(Val(CadData(i, iheil)))
                    Next iheil
                    g.DrawLine(ipen1, point(1), point(2), point(3), point(4))
                End If
            Next i

            ipen2.Width = 40       '図線の幅（ポイント）
            For i = 1 To LineCount
                ' This test compares the raw CadData cells with numbers, without Val, and relies
                ' on Option Strict Off to convert them.
                If CadData(i, 8) = iheic AndAlso CadData(i, 0) = 11 Then
                    For iheil = 1 To 4
                        point(iheil) = Int(Val(CadData(i, iheil)))
                    Next

                    g.DrawLine(ipen2, point(1), point(2), point(3), point(4))
                End If
            Next i
            For i = 1 To LineCount
                ' Rows of type 74 and 75 become hollow outlines 150 units wide, centred on the
                ' segment.
                If Val(CadData(i, 8)) = iheic And (Val(CadData(i, 0)) = 74 Or Val(CadData(i, 0)) = 75) Then
                    ipen1.Width = 20       '図線の幅（ポイント）
                    If Val(CadData(i, 1)) = Val(CadData(i, 3)) Then  '角度が90度の場合は線を描く
                        rec.X = Int(Val(CadData(i, 1))) - (130 / 2 + 10)
                        rec.Y = Int(Val(CadData(i, 2)))
                        ' 75 - (-75) gives a width of 150; the vertical case spans from y1 by the
                        ' distance between the two y values.
                        rec.Width = ((130 / 2) + 10) - ((-130 / 2) - 10)
                        rec.Height = Int(Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4))))
                        g.DrawRectangle(ipen1, rec)
                    ElseIf Val(CadData(i, 2)) = Val(CadData(i, 4)) Then  '角度が0度の場合は線を描く
                        rec.X = Int(Val(CadData(i, 1)))
                        rec.Y = Int(Val(CadData(i, 2))) - (130 / 2 + 10)
                        rec.Width = Int(Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3))))
                        rec.Height = (130 / 2 + 10) - (-130 / 2 - 10)
                        g.DrawRectangle(ipen1, rec)
                    Else        '角度が０度、または９０度でない場合は補助線を描く
                        ' Only slanted segments reach this branch, so both differences can't be
                        ' zero together and the square root below is never zero.
                        iL = Val(CadData(i, 1)) - Val(CadData(i, 3))
                        ilrate = Val(CadData(i, 2)) - Val(CadData(i, 4))
                        ' IB3 scales the direction vector to length 75. For (0,0) to (300,400), iL
                        ' = -300 and ilrate = -400, so IB3 = 75/500 = 0.15, point(5) = -45 and
                        ' point(6) = -60; the vector (-60, 45) is perpendicular to the segment and
                        ' 75 long.
                        IB3 = (130 / 2 + 10) / Math.Sqrt(iL ^ 2 + ilrate ^ 2)
                        For iheil = 1 To 4
                            point(iheil) = Int(Val(CadData(i, iheil)))
                        Next
                        point(5) = Int(iL * IB3)
                        point(6) = Int(ilrate * IB3)
                        ' The first two lines are the long sides, offset by +/- that perpendicular
                        ' vector; the next two close the ends into a rotated rectangle.
                        g.DrawLine(ipen1, point(1) + point(6), point(2) - point(5), point(3) + point(6), point(4) - point(5))
                        g.DrawLine(ipen1, point(1) - point(6), point(2) + point(5), point(3) - point(6), point(4) + point(5))
                        g.DrawLine(ipen1, point(1) + point(6), point(2) - point(5), point(1) - point(6), point(2) + point(5))
                        g.DrawLine(ipen1, point(3) + point(6), point(4) - point(5), point(3) - point(6), point(4) + point(5))
                    End If
                End If
            Next i

            For i = 1 To LineCount
                ' TaiShindanKOHO is tested in every row, but nothing in the loop changes it, so
                ' one branch applies to the whole pass.
                If TaiShindanKOHO = 3 Then          'IS その他

                    ' With this setting, wall rows of type 4 and 41 reuse the 150-wide outline,
                    ' drawn with a 40-wide pen.
                    If Val(CadData(i, 8)) = iheic And (Val(CadData(i, 0)) = 4 Or Val(CadData(i, 0)) = 41) Then
                        ipen1.Width = 40
                        If Val(CadData(i, 1)) = Val(CadData(i, 3)) Then  '角度が90度の場合は線を描く
                            rec.X = Int(Val(CadData(i, 1))) - (130 / 2 + 10)
                            rec.Y = Int(Val(CadData(i, 2)))
                            rec.Width = ((130 / 2) + 10) - ((-130 / 2) - 10)
                            rec.Height = Int(Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4))))
                            g.DrawRectangle(ipen1, rec)
                        ElseIf Val(CadData(i, 2)) = Val(CadData(i, 4)) Then  '角度が0度の場合は線を描く
                            rec.X = Int(Val(CadData(i, 1)))
                            rec.Y = Int(Val(CadData(i, 2))) - (130 / 2 + 10)
                            rec.Width = Int(Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3))))
                            rec.Height = (130 / 2 + 10) - (-130 / 2 - 10)
                            g.DrawRectangle(ipen1, rec)
                        Else        '角度が０度、または９０度でない場合は補助線を描く
                            iL = Val(CadData(i, 1)) - Val(CadData(i, 3))
                            ilrate = Val(CadData(i, 2)) - Val(CadData(i, 4))
                            IB3 = (130 / 2 + 10) / Math.Sqrt(iL ^ 2 + ilrate ^ 2)
                            For iheil = 1 To 4
                                point(iheil) = Int(Val(CadData(i, iheil)))
                            Next
                            point(5) = Int(iL * IB3)
                            point(6) = Int(ilrate * IB3)
                            g.DrawLine(ipen1, point(1) + point(6), point(2) - point(5), point(3) + point(6), point(4) - point(5))
                            g.DrawLine(ipen1, point(1) - point(6), point(2) + point(5), point(3) - point(6), point(4) + point(5))
                            g.DrawLine(ipen1, point(1) + point(6), point(2) - point(5), point(1) - point(6), point(2) + point(5))
                            g.DrawLine(ipen1, point(3) + point(6), point(4) - point(5), point(3) - point(6), point(4) + point(5))
                        End If
                    End If
                Else
                    '壁枚数が0枚か1枚か2枚か
                    If Val(CadData(i, 8)) = iheic And (Val(CadData(i, 0)) = 4 Or Val(CadData(i, 0)) = 41) Then

                        ' A zero in column 20 selects a solid 80-wide bar; any other value selects
                        ' a thinner outline 130 wide.
                        If Val(CadData(i, 20)) = 0 Then         'IS
                            ipen1.Width = 80
                            For iheil = 1 To 4
                                point(iheil) = Int(Val(CadData(i, iheil)))
                            Next
                            g.DrawLine(ipen1, point(1), point(2), point(3), point(4))
                            ' Each 160 by 160 square is centred on an end point, 80 units to each
                            ' side.
                            g.FillRectangle(ib2, point(1) - 80, point(2) - 80, 160, 160)
                            g.FillRectangle(ib2, point(3) - 80, point(4) - 80, 160, 160)
                        Else
                            ipen1.Width = 20
                            If Val(CadData(i, 1)) = Val(CadData(i, 3)) Then  '角度が90度の場合は線を描く
                                ' Same construction as the outline above, but with half-width 65
                                ' instead of 75, so the total width is 130.
                                rec.X = Int(Val(CadData(i, 1))) - (130 / 2)
                                rec.Y = Int(Val(CadData(i, 2)))
                                rec.Width = (130 / 2) - (-130 / 2)
                                rec.Height = Int(Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4))))
                                g.DrawRectangle(ipen1, rec)
                            ElseIf Val(CadData(i, 2)) = Val(CadData(i, 4)) Then  '角度が0度の場合は線を描く
                                rec.X = Int(Val(CadData(i, 1)))
                                rec.Y = Int(Val(CadData(i, 2))) - (130 / 2)
                                rec.Width = Int(Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3))))
                                rec.Height = (130 / 2) - (-130 / 2)
                                g.DrawRectangle(ipen1, rec)
                            Else        '角度が０度、または９０度でない場合は補助線を描く
                                iL = Val(CadData(i, 1)) - Val(CadData(i, 3))
                                ilrate = Val(CadData(i, 2)) - Val(CadData(i, 4))
                                ' For the slanted case, the perpendicular offset has length 65
                                ' here.
                                IB3 = (130 / 2) / Math.Sqrt(iL ^ 2 + ilrate ^ 2)
                                For iheil = 1 To 4
                                    point(iheil) = Int(Val(CadData(i, iheil)))
                                Next
                                point(5) = Int(iL * IB3)
                                point(6) = Int(ilrate * IB3)
                                g.DrawLine(ipen1, point(1) + point(6), point(2) - point(5), point(3) + point(6), point(4) - point(5))
                                ' This slanted outline draws only the two long sides, with no end
                                ' lines; the end squares below cover the ends.
                                g.DrawLine(ipen1, point(1) - point(6), point(2) + point(5), point(3) - point(6), point(4) + point(5))
                            End If
                            ' Points are reloaded because the vertical and horizontal branches
                            ' above never fill point(1) to point(4).
                            For iheil = 1 To 4
                                point(iheil) = Int(Val(CadData(i, iheil)))
                            Next
                            g.FillRectangle(ib2, point(1) - 80, point(2) - 80, 160, 160)
                            g.FillRectangle(ib2, point(3) - 80, point(4) - 80, 160, 160)
                        End If
                    ElseIf Val(CadData(i, 8)) = iheic And Val(CadData(i, 0)) = 6 Then              ' 柱描画

                        ' A type 6 row uses only its first coordinate pair, and the column is
                        ' drawn as a filled 160 square centred there.
                        For iheil = 1 To 2
                            point(iheil) = Int(Val(CadData(i, iheil)))
                        Next
                        g.FillRectangle(ib2, point(1) - 80, point(2) - 80, 160, 160)
                    ElseIf Val(CadData(i, 0)) = 8 Then              ' 機器描画
                        ipen1.Width = 1
                        For iheil = 1 To 2
                            point(iheil) = Int(Val(CadData(i, iheil)))
                        Next
                        g.DrawEllipse(ipen1, point(1) - 250, point(2) - 250, 500, 500)

                    ElseIf Val(CadData(i, 8)) = iheic And Val(CadData(i, 0)) = 9 Then

                        ipen1.Width = 1
                        For iheil = 1 To 2
                            point(iheil) = Int(Val(CadData(i, iheil)))
                        Next
                        ' A type 9 row becomes a hollow 560 by 560 square centred on its point.
                        g.DrawRectangle(ipen1, point(1) - 280, point(2) - 280, 280 * 2, 280 * 2)
                    End If
                End If
            Next i
        End If
        Finally
            ipen1.Dispose()
            ipen2.Dispose()
            ib2.Dispose()
        End Try
    End Sub
End Class
