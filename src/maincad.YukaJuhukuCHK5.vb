' Tests whether floor quadrilaterals overlap and sets YukaJuhukuUMU to True on the first hit. Both
' methods use the same test. A horizontal line at a point's Y, from x = -100000 to 100000, is
' crossed with each edge of a closed quadrilateral held in aaaX/aaaY. Slots 0 to 3 hold the
' corners, slot 4 repeats slot 0 and slot 5 holds the crossing. The point is inside when its X
' lies strictly between the first two crossings, narrowed by JuhukuGosa at each end.
' YukaJuhukuCHK5 tests (J_ZahyoX, J_ZahyoY) against each stored quadrilateral, and YukaJuhukuCHK6
' tests stored vertices against the VW quadrilateral; both overwrite aaaX/aaaY and neither sets
' YukaJuhukuUMU back to False.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class maincad
	Inherits System.Windows.Forms.Form
	
	Private Sub YukaJuhukuCHK5()
		Dim dd, aa, bb, cc, xa, ya, xb, yb, s, t2, Crs, aov As Double
		Dim aa2, bb2, cc2, s2, tt2 As Double
		Dim nn, j, K, LCNT As Integer
		Dim a1, a2, a3, a4, a5, a6, a7, a8, a9, a10 As Integer
		Dim xx(1), yy(1) As Double
		Dim jj, jjj As Integer
		Dim Xbuf1, Xbuf2, Ybuf1, Ybuf2 As Double
		a1 = 0
		a2 = 0
		a3 = 0
		a4 = 0
		a5 = 0
		a6 = 0
		a7 = 0
		a8 = 0
		Xbuf1 = 0
		Xbuf2 = 0
		Ybuf1 = 0
		Ybuf2 = 0
		LCNT = 0
		dd = 0.000001
		w = Int(main_bord.Width / scaleFactor)
		
		jj = -100000
		jjj = 100000
		
		' In mode 0 the last stored quadrilateral is left out of the scan; modes 41, 42 and 30
		' scan all of them; any other mode leaves LCNT at 0, so nothing is scanned.
		If JuhukuYukaSeiri = 0 Then
			LCNT = Kaku4Count - 1
		End If
		If JuhukuYukaSeiri = 41 Or JuhukuYukaSeiri = 42 Or JuhukuYukaSeiri = 30 Then
			LCNT = Kaku4Count
		End If
		
		If Kaku4Count >= 2 Then
			For j = 1 To LCNT
				K = 0
				For nn = 1 To LineCount
					' Rows of quadrilateral j on the current floor with type 2 or 21 and a nonzero
					' column 11 are its corners, taken in row order; once the fourth is found the
					' edge test ends the row scan.
					If CadData(nn, 9) = j And CadData(nn, 8) = Kaisu And (CadData(nn, 0) = 2 Or CadData(nn, 0) = 21) And CadData(nn, 11) <> 0 Then
						' In modes 41 and 42 quadrilateral JuhukuKobetuNo is skipped, so a shape
						' is not tested against itself.
						If (JuhukuYukaSeiri = 41 Or JuhukuYukaSeiri = 42) And JuhukuKobetuNo = j Then
							'自分自身？
							Exit For
						End If
						K = K + 1
						If K = 1 Then
							' The first corner is also stored in slot 4 so that the edge loop's a1
							' + 1 closes the shape.
							aaaX(0) = CadData(nn, 1)
							aaaY(0) = CadData(nn, 2)
							aaaX(4) = CadData(nn, 1)
							aaaY(4) = CadData(nn, 2)
						ElseIf K = 2 Then 
							aaaX(1) = CadData(nn, 1)
							aaaY(1) = CadData(nn, 2)
						ElseIf K = 3 Then 
							aaaX(2) = CadData(nn, 1)
							aaaY(2) = CadData(nn, 2)
						ElseIf K = 4 Then 
							aaaX(3) = CadData(nn, 1)
							aaaY(3) = CadData(nn, 2)
							xa = jj
							ya = J_ZahyoY
							xb = jjj
							yb = J_ZahyoY
							
							' The line is kept as cc*x + aa*y + bb = 0; for this horizontal line
							' cc is 0, aa is 200000 and bb is -200000*J_ZahyoY.
							s = xb - xa
							t2 = yb - ya
							cc = -t2
							aa = s
							bb = xa * yb - xb * ya
							
							a10 = 0
							For a1 = 0 To 3
								Xbuf1 = aaaX(a1)
								Ybuf1 = aaaY(a1)
								Xbuf2 = aaaX(a1 + 1)
								Ybuf2 = aaaY(a1 + 1)
								s2 = Xbuf2 - Xbuf1
								tt2 = Ybuf2 - Ybuf1
								cc2 = -tt2
								aa2 = s2
								bb2 = Xbuf1 * Ybuf2 - Xbuf2 * Ybuf1
								' Crs is the determinant of the two line equations; near zero
								' means the edge is horizontal, parallel to the line, so it is
								' skipped.
								Crs = cc * aa2 - cc2 * aa
								If System.Math.Abs(Crs) < dd Then
									GoTo L1
								End If
								
								' The crossing is used unrounded in the range checks.
								aaaX(5) = (aa * bb2 - aa2 * bb) / Crs
								aaaY(5) = (cc2 * bb - cc * bb2) / Crs
								
								
								' A crossing counts only inside the edge's x and y ranges, with
								' endpoints in either order; a descending range that passes the
								' strict test falls through to L0.
								If aaaX(a1) = aaaX(a1 + 1) Then
									If aaaY(a1) <= aaaY(a1 + 1) And aaaY(a1) <= aaaY(5) And aaaY(5) <= aaaY(a1 + 1) Then
										GoTo L0
									ElseIf Not (aaaY(a1) > aaaY(a1 + 1) And aaaY(a1) > aaaY(5) And aaaY(5) > aaaY(a1 + 1)) Then 
										GoTo L1
									End If
								ElseIf aaaX(a1) <= aaaX(a1 + 1) And aaaX(a1) <= aaaX(5) And aaaX(5) <= aaaX(a1 + 1) Then 
									If aaaY(a1) <= aaaY(a1 + 1) And aaaY(a1) <= aaaY(5) And aaaY(5) <= aaaY(a1 + 1) Then 
										GoTo L0
									ElseIf Not (aaaY(a1) > aaaY(a1 + 1) And aaaY(a1) > aaaY(5) And aaaY(5) > aaaY(a1 + 1)) Then 
										GoTo L1
									End If
								ElseIf Not (aaaX(a1) > aaaX(a1 + 1) And aaaX(a1) > aaaX(5) And aaaX(5) > aaaX(a1 + 1)) Then 
									GoTo L1
								Else
									If aaaY(a1) <= aaaY(a1 + 1) And aaaY(a1) <= aaaY(5) And aaaY(5) <= aaaY(a1 + 1) Then 
										GoTo L0
									ElseIf aaaY(a1) > aaaY(a1 + 1) And aaaY(a1) > aaaY(5) And aaaY(5) > aaaY(a1 + 1) Then 
										GoTo L0
									End If
									GoTo L1
								End If
L0: 
								' Example: J_ZahyoY 5 and corners (0,0),(10,0),(10,10),(0,10) skip
								' both horizontal edges and give xx(0)=10 and xx(1)=0, so J_ZahyoX
								' 3 sets the flag when JuhukuGosa is below 3.
								xx(a10) = aaaX(5)
								yy(a10) = aaaY(5)
								a10 = a10 + 1
								If a10 = 2 Then
									If xx(0) < xx(1) Then
										If J_ZahyoX > xx(0) + JuhukuGosa And J_ZahyoX < xx(1) - JuhukuGosa Then
											
											YukaJuhukuUMU = True
											GoTo L3
										End If
									Else
										If J_ZahyoX < xx(0) - JuhukuGosa And J_ZahyoX > xx(1) + JuhukuGosa Then
											
											YukaJuhukuUMU = True
											GoTo L3
										End If
									End If
									' Two crossings without the point between them mean no overlap
									' with this quadrilateral, so the next one is tried.
									GoTo L2
								End If
L1: 
							Next a1
							
							' Fewer than two crossings were found, so the row scan for this
							' quadrilateral stops.
							Exit For
						End If
					End If
				Next nn
L2: 
			Next j
		End If
L3: 
	End Sub
	
	
	
	Private Sub YukaJuhukuCHK6()
		Dim dp2, dpx, dp3, dp4, dp5, dp6, dp9 As Double
		Dim k As Integer
		Dim jj, jjj As Integer
		Dim LCNT As Integer
		Dim a1, a2, a3, a4, a5, a6, a7, a8, a9, a10 As Integer
		Dim xx(1), yy(1) As Double
		Dim Xbuf1, Xbuf2, Ybuf1, Ybuf2 As Double
		Dim JIN1X, JIN2X, JIN1Y, JIN2Y As Double
		Dim ss, tt, Crs As Double
		Dim ss2, tt2 As Double


		ss2 = 0
		tt2 = 0
		dpx = 0.000001

		' Modes 41 and 30 skip this test, as do the mode 0 WorkStyle and SutiNyurokuData cases
		' below.
		If JuhukuYukaSeiri = 41 Or JuhukuYukaSeiri = 30 Then Exit Sub	'端材

        If JuhukuYukaSeiri = 0 And (WorkStyle = 3 Or
                                    (WorkStyle = 35 And SutiNyurokuData(16) = 0 And SutiNyurokuData(17) = 0)) Then Exit Sub

        If JuhukuYukaSeiri = 0 And (WorkStyle = 7 Or
                                    (WorkStyle = 35 And SutiNyurokuData(16) > 0)) Then Exit Sub

        If (Kaku4Count + Kaku3Count) < 2 Then Exit Sub
		
		
		w = Int(main_bord.Width / scaleFactor)
		
        jj = -100000
        jjj = 100000
		
		' The VW corners form the quadrilateral tested against, closed by repeating the first
		' corner in slot 4.
		aaaX(0) = VWxx1
		aaaY(0) = VWyy1
		aaaX(1) = VWxx2
		aaaY(1) = VWyy2
		aaaX(2) = VWxx3
		aaaY(2) = VWyy3
		aaaX(3) = VWxx4
		aaaY(3) = VWyy4
		aaaX(4) = VWxx1
		aaaY(4) = VWyy1
		
		For k = 1 To LineCount
			If CadData(k, 8) = Kaisu And (CadData(k, 0) = 2 Or CadData(k, 0) = 21 Or CadData(k, 0) = 5 Or CadData(k, 0) = 51) Then
				' In mode 0 the scan stops at the first corner of quadrilateral number Kaku4Count;
				' in mode 42 corners of quadrilateral JuhukuKobetuNo are skipped.
				If JuhukuYukaSeiri = 0 And CadData(k, 8) = Kaisu And (CadData(k, 0) = 2 Or CadData(k, 0) = 21) And CadData(k, 9) = Kaku4Count Then
					Exit For
				ElseIf JuhukuYukaSeiri = 42 And CadData(k, 8) = Kaisu And (CadData(k, 0) = 2 Or CadData(k, 0) = 21) And CadData(k, 9) = JuhukuKobetuNo Then
					GoTo NEXTK1
				End If
				
				' Each vertex gets its own horizontal line at its Y, built the same way as in
				' YukaJuhukuCHK5.
				JIN1X = jj
				JIN1Y = CadData(k, 2)
				JIN2X = jjj
				JIN2Y = CadData(k, 2)
				
				ss = JIN2X - JIN1X
				tt = JIN2Y - JIN1Y
				dp3 = -tt
				dp2 = ss
				dp4 = JIN1X * JIN2Y - JIN2X * JIN1Y
				
				
				a10 = 0
				For a1 = 0 To 3
					Xbuf1 = aaaX(a1)
					Ybuf1 = aaaY(a1)
					Xbuf2 = aaaX(a1 + 1)
					Ybuf2 = aaaY(a1 + 1)
					ss2 = Xbuf2 - Xbuf1
					tt2 = Ybuf2 - Ybuf1
					dp5 = -tt2
					dp9 = ss2
					dp6 = Xbuf1 * Ybuf2 - Xbuf2 * Ybuf1
					Crs = dp3 * dp9 - dp2 * dp5
					If System.Math.Abs(Crs) < dpx Then
						GoTo L1
					End If
					
					aaaX(5) = (dp2 * dp6 - dp9 * dp4) / Crs
					aaaY(5) = (dp5 * dp4 - dp3 * dp6) / Crs
					
					
					If aaaX(a1) = aaaX(a1 + 1) Then
						If aaaY(a1) <= aaaY(a1 + 1) And aaaY(a1) <= aaaY(5) And aaaY(5) <= aaaY(a1 + 1) Then
							GoTo L0
						ElseIf Not (aaaY(a1) > aaaY(a1 + 1) And aaaY(a1) > aaaY(5) And aaaY(5) > aaaY(a1 + 1)) Then 
							GoTo L1
						End If
					ElseIf aaaX(a1) <= aaaX(a1 + 1) And aaaX(a1) <= aaaX(5) And aaaX(5) <= aaaX(a1 + 1) Then 
						If aaaY(a1) <= aaaY(a1 + 1) And aaaY(a1) <= aaaY(5) And aaaY(5) <= aaaY(a1 + 1) Then 
							GoTo L0
						ElseIf Not (aaaY(a1) > aaaY(a1 + 1) And aaaY(a1) > aaaY(5) And aaaY(5) > aaaY(a1 + 1)) Then 
							GoTo L1
						End If
					ElseIf Not (aaaX(a1) > aaaX(a1 + 1) And aaaX(a1) > aaaX(5) And aaaX(5) > aaaX(a1 + 1)) Then 
						GoTo L1
					Else
                        If aaaY(a1) <= aaaY(a1 + 1) And aaaY(a1) <= aaaY(5) And aaaY(5) <= aaaY(a1 + 1) Then

                            GoTo L0
                        ElseIf aaaY(a1) > aaaY(a1 + 1) And aaaY(a1) > aaaY(5) And aaaY(5) > aaaY(a1 + 1) Then

							GoTo L0
						End If
                        GoTo L1
                    End If
L0: 
					xx(a10) = aaaX(5)
					yy(a10) = aaaY(5)
					a10 = a10 + 1
					If a10 = 2 Then
						If xx(0) < xx(1) Then
							' The vertex must lie strictly inside the crossing span narrowed by
							' JuhukuGosa, so vertices on or near an edge do not count.
							If CadData(k, 1) > xx(0) + JuhukuGosa And CadData(k, 1) < xx(1) - JuhukuGosa Then
								
								YukaJuhukuUMU = True
								GoTo L3
							End If
						Else
							If CadData(k, 1) < xx(0) - JuhukuGosa And CadData(k, 1) > xx(1) + JuhukuGosa Then
								
								YukaJuhukuUMU = True
								GoTo L3
							End If
						End If
						' Not inside, so the next row is tried.
						GoTo L2
					End If
L1: 
				Next a1
NEXTK1: 
			End If
L2: 
		Next k
L3: 
	End Sub

End Class
