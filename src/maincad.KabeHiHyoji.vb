' Draws the wall layout onto the shared Graphics g by walking rows 1 to LineCount of CadData,
' where column 0 holds a shape code and columns 1 to 4 hold coordinates read with Val. When
' TaiShindanKOHO is 3, only code 4 segments are drawn, as outlined bands 150 units wide. Otherwise
' segments become thick lines capped by filled squares, and codes 6, 8 and 9 draw shapes centred
' on one point. One pen and one brush serve every row, so each stroking case sets its own pen
' width first.
Option Strict Off
Option Explicit On
Partial Public Class maincad
	Inherits System.Windows.Forms.Form

	'壁配置表示
	Private Sub KabeHiHyoji()
		
		Dim MyPen As New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
		Dim MyBrush As New SolidBrush(ColorTranslator.FromOle(RGB(100, 100, 100)))
		' Slots 1 to 4 hold the integer coordinates of the current row and slots 5 and 6 hold the
		' perpendicular offset; slot 0 is not used.
		Dim KABE(6) As Integer
		Dim i As Integer
		Dim Kosa As Object
		Dim j As Integer
		
		'配置処理
		
		If LineCount <> 0 Then
			For i = 1 To LineCount
				
                main_bord.ForeColor = KabeColorNO(3)
                If TaiShindanKOHO = 3 Then
                    Select Case Val(CadData(i, 0))
                        Case 4 '線分データ
                            MyPen.Width = 40
                            ' Equal x values give a vertical segment, drawn as a rectangle centred
                            ' on x (x minus 75, width 150), with its top at y1 and its height
                            ' equal to |y1 - y2|.
                            If Val(CadData(i, 1)) = Val(CadData(i, 3)) Then
                                Dim r As Rectangle
                                r.X = Int(Val(CadData(i, 1))) - 75
                                r.Y = Int(Val(CadData(i, 2)))
                                r.Width = 150
                                r.Height = Int(System.Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4))))
                                g.DrawRectangle(MyPen, r)
                            ElseIf Val(CadData(i, 2)) = Val(CadData(i, 4)) Then
                                ' Equal y values give a horizontal segment, handled the same way
                                ' with the axes swapped.
                                Dim r As Rectangle
                                r.X = Int(Val(CadData(i, 1)))
                                r.Y = Int(Val(CadData(i, 2))) - 75
                                r.Width = Int(System.Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3))))
                                r.Height = 150
                                g.DrawRectangle(MyPen, r)
                            Else
                                Dim dX
                                Dim dY
                                dX = Val(CadData(i, 1)) - Val(CadData(i, 3))
                                dY = Val(CadData(i, 2)) - Val(CadData(i, 4))
                                ' Kosa scales (dX, dY) to length 75. For example, (0,0) to
                                ' (300,400) gives dX = -300, dY = -400, length 500 and Kosa 0.15,
                                ' so KABE(5) = -45 and KABE(6) = -60.
                                Kosa = 75 / System.Math.Sqrt(dX ^ 2 + dY ^ 2)
                                For j = 1 To 4
                                    KABE(j) = Int(Val(CadData(i, j)))
                                Next
                                KABE(5) = Int(dX * Kosa)
                                KABE(6) = Int(dY * Kosa)
                                ' Adding (KABE(6), -KABE(5)) turns the scaled vector a quarter
                                ' turn, giving a point 75 units to one side. These four lines
                                ' trace the long edges and the two end caps of the band.
                                g.DrawLine(MyPen, KABE(1) + KABE(6), KABE(2) - KABE(5), KABE(3) + KABE(6), KABE(4) - KABE(5))
                                g.DrawLine(MyPen, KABE(1) - KABE(6), KABE(2) + KABE(5), KABE(3) - KABE(6), KABE(4) + KABE(5))
                                g.DrawLine(MyPen, KABE(1) + KABE(6), KABE(2) - KABE(5), KABE(1) - KABE(6), KABE(2) + KABE(5))
                                g.DrawLine(MyPen, KABE(3) + KABE(6), KABE(4) - KABE(5), KABE(3) - KABE(6), KABE(4) + KABE(5))
                            End If
                        Case Else '線分以外
                    End Select
                Else
                    Select Case Val(CadData(i, 0))
                        Case 4 '線分データ
                            ' The line is drawn 80 wide, and the 160 by 160 squares centred on
                            ' each endpoint square off its ends.
                            MyPen.Width = 80
                            For j = 1 To 4
                                KABE(j) = Int(Val(CadData(i, j)))
                            Next
                            g.DrawLine(MyPen, KABE(1), KABE(2), KABE(3), KABE(4))
                            g.FillRectangle(MyBrush, KABE(1) - 80, KABE(2) - 80, 160, 160)
                            g.FillRectangle(MyBrush, KABE(3) - 80, KABE(4) - 80, 160, 160)
                        Case 6 '黒塗り四角形
                            For j = 1 To 2
                                KABE(j) = Int(Val(CadData(i, j)))
                            Next
                            g.FillRectangle(MyBrush, KABE(1) - 80, KABE(2) - 80, 160, 160)
                        Case 8 '補強用丸
                            ' The circle is skipped only when the checkbox is ticked and Kaisu is
                            ' 1.
                            If Check非木造割増.Checked = True And Kaisu = 1 Then
                                'チェックボックスにチェックが入っていれば描かない
                            Else
                                MyPen.Width = 1
                                For j = 1 To 2
                                    KABE(j) = Int(Val(CadData(i, j)))
                                Next
                                ' The circle is centred on the point with diameter 500; code 9
                                ' draws a 560 square the same way.
                                g.DrawEllipse(MyPen, KABE(1) - 250, KABE(2) - 250, 500, 500)
                            End If
                        Case 9 '補強用四角
                            MyPen.Width = 1
                            For j = 1 To 2
                                KABE(j) = Int(Val(CadData(i, j)))
                            Next
                            g.DrawRectangle(MyPen, KABE(1) - 280, KABE(2) - 280, 560, 560)
                    End Select
                End If

			Next 
		End If
		' The pen and brush are disposed only after the loop, because every row reuses them.
		MyPen.Dispose()
		MyBrush.Dispose()
	End Sub
End Class
