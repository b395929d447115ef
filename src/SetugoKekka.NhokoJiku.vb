' NhokoJiku runs one pass for each value from 1 to NanameSinCount and stores the pass number in
' NTori. Each pass calls SetugouKeisanNaname and then SetugouKeisan, which fill the
' KenkokuSetugo1/2 entry tables and KenkokuSetugoCount. Entries whose two key values fall within
' SakuzuGosa of a grid's row and column headers are then merged into SetugoKekka1/2, Hyo3Kekka1/2
' and SetugoSiyo1/2, with each cell keeping its largest value. After all passes, a grid-1 cell is
' starred and blanked where grid 2 holds a larger value under a different label.
Option Strict Off
Option Explicit On

Partial Public Class SetugoKekka
	Inherits System.Windows.Forms.Form
	
	Private Sub NhokoJiku()
		Dim X As Integer
		Dim Y As Integer
		Dim Z As Integer
		Dim Ten As Integer
        Dim ListMin1 As Object
        Dim ListMin2 As Object
		Dim Fura As String
		Dim FuraZik As String
		Dim FuraComp As String
		
		
		Fura = ""
		FuraZik = ""
		FuraComp = ""
		
		
		
		' With no passes, nothing changes, not even JikuHyoji.
		If NanameSinCount = 0 Then Exit Sub
		
		JikuHyoji = 3
		
		' This limits the scan to 50 list entries, which covers grid columns 2 to 51 through X+2.
		' For example, 10 items give 9, so X runs from 0 to 9. An empty list gives -1, so the
		' loops never run.
		If ListBox1.Items.Count < 51 Then
			ListMin1 = ListBox1.Items.Count - 1
		Else 
			ListMin1 = 49
		End If
		
		If ListBox2.Items.Count < 51 Then
			ListMin2 = ListBox2.Items.Count - 1
		Else 
			ListMin2 = 49
		End If
		
		
		For Ten = 1 To NanameSinCount
			
			' Each pass adds 20/NanameSinCount, rounded to the integer Value. Starting from 0 with
			' 3 passes, Value goes 7, 14, 21.
			maincad.ProgressBar進捗.Value = maincad.ProgressBar進捗.Value + (20 / NanameSinCount)
			
			' Rows 0 to 53 and columns 0 to 29 are cleared so that entries left from the previous
			' pass cannot match again.
			For X = 0 To 53
				For Y = 0 To 29
					KenkokuSetugo1(X, Y) = 0
					KenkokuSetugo2(X, Y) = 0
				Next Y
			Next X
			
			' NTori must be set before the two calls below, which read it.
			NTori = Ten
			
			Call SetugouKeisanNaname()
			Call SetugouKeisan() 
			
			' Entries start at row 1, so row 0 of the tables is never matched.
			For Z = 1 To CInt(KenkokuSetugoCount)
				For X = 0 To CInt(ListMin1)
					For Y = 0 To CInt(ListMin2)
						
						' Fura is only filled when column 15 does not read as a nonzero number, so
						' only a text flag such as "有" can pass the test below.
						Fura = ""
						If Val(KenkokuSetugo1(Z, 15)) = 0 Then Fura = KenkokuSetugo1(Z, 15)
						FuraZik = ""
						If Val(KenkokuSetugo2(Z, 15)) = 0 Then FuraZik = KenkokuSetugo2(Z, 15)
						
						' Row 0 of column X+2 and column 0 of row Y+2 hold the grid headers. With
						' SakuzuGosa 0.5, a header of 10 matches an entry value of 10.3.
						If (Val(SetugoKekka1(X + 2, 0)) >= Val(KenkokuSetugo1(Z, 1)) - SakuzuGosa And Val(SetugoKekka1(X + 2, 0)) <= Val(KenkokuSetugo1(Z, 1)) + SakuzuGosa) And (Val(SetugoKekka1(0, Y + 2)) >= Val(KenkokuSetugo1(Z, 16)) - SakuzuGosa And Val(SetugoKekka1(0, Y + 2)) <= Val(KenkokuSetugo1(Z, 16)) + SakuzuGosa) And Fura = "有" Then
							' When column 23 is zero, the value comes from column 22 or 11 and is
							' rounded to two decimals away from zero. For example, -1.234 becomes
							' Fix(-123.9)/100 = -1.23. Otherwise column 23 is copied unrounded,
							' with the label taken from column 26.
							If Val(KenkokuSetugo1(Z, 23)) = 0 Then
								If TasetuTiku = 2 Then
									' A cell is overwritten only when it is empty or smaller, so
									' after several matches it holds the largest value and that
									' entry's label.
									If Val(SetugoKekka1(X + 2, Y + 2)) = 0 Or Val(SetugoKekka1(X + 2, Y + 2)) < Val(KenkokuSetugo1(Z, 22)) Then
										If KenkokuSetugo1(Z, 22) < 0 Then
											SetugoKekka1(X + 2, Y + 2) = Fix(KenkokuSetugo1(Z, 22) * 100 - 0.5) / 100
										Else 
											SetugoKekka1(X + 2, Y + 2) = Fix(KenkokuSetugo1(Z, 22) * 100 + 0.5) / 100
										End If
										Hyo3Kekka1(X + 2, Y + 2) = KenkokuSetugo1(Z, 13)
									End If
								Else 
									If Val(SetugoKekka1(X + 2, Y + 2)) = 0 Or Val(SetugoKekka1(X + 2, Y + 2)) < Val(KenkokuSetugo1(Z, 11)) Then
										If KenkokuSetugo1(Z, 11) < 0 Then
											SetugoKekka1(X + 2, Y + 2) = Fix(KenkokuSetugo1(Z, 11) * 100 - 0.5) / 100
										Else 
											SetugoKekka1(X + 2, Y + 2) = Fix(KenkokuSetugo1(Z, 11) * 100 + 0.5) / 100
										End If
										Hyo3Kekka1(X + 2, Y + 2) = KenkokuSetugo1(Z, 13)
									End If
								End If
							Else 
								If Val(SetugoKekka1(X + 2, Y + 2)) = 0 Or Val(SetugoKekka1(X + 2, Y + 2)) < Val(KenkokuSetugo1(Z, 23)) Then
									SetugoKekka1(X + 2, Y + 2) = KenkokuSetugo1(Z, 23)
									Hyo3Kekka1(X + 2, Y + 2) = KenkokuSetugo1(Z, 26)
								End If
							End If
							
							' Once a cell holds "1" it is never changed. The checks run in order:
							' 5 survives only if both columns 28 and 29 are 0, then 1 wins, then
							' 2, then 3, and anything else becomes 4. For example, an empty cell
							' with an entry of 28=2 and 29=0 becomes 2.
							If SetugoSiyo1(X + 2, Y + 2) <> "1" Then
								If KenkokuSetugo1(Z, 28) = 0 And KenkokuSetugo1(Z, 29) = 0 And Val(SetugoSiyo1(X + 2, Y + 2)) = 5 Then
									SetugoSiyo1(X + 2, Y + 2) = 5
								ElseIf Val(SetugoSiyo1(X + 2, Y + 2)) = 1 Then 
									SetugoSiyo1(X + 2, Y + 2) = 1
								ElseIf KenkokuSetugo1(Z, 28) = 1 Or KenkokuSetugo1(Z, 29) = 1 Then 
									SetugoSiyo1(X + 2, Y + 2) = 1
								ElseIf (KenkokuSetugo1(Z, 28) > 2 Or KenkokuSetugo1(Z, 29) > 2) And Val(SetugoSiyo1(X + 2, Y + 2)) = 2 Then 
									SetugoSiyo1(X + 2, Y + 2) = 2
								ElseIf (KenkokuSetugo1(Z, 28) = 0 Or KenkokuSetugo1(Z, 29) = 0) And Val(SetugoSiyo1(X + 2, Y + 2)) = 2 Then 
									SetugoSiyo1(X + 2, Y + 2) = 2
								ElseIf (KenkokuSetugo1(Z, 28) = 2 Or KenkokuSetugo1(Z, 29) = 2) And (Val(SetugoSiyo1(X + 2, Y + 2)) >= 2 Or Val(SetugoSiyo1(X + 2, Y + 2)) = 0) Then 
									SetugoSiyo1(X + 2, Y + 2) = 2
								ElseIf (KenkokuSetugo1(Z, 28) > 3 Or KenkokuSetugo1(Z, 29) > 3) And Val(SetugoSiyo1(X + 2, Y + 2)) = 3 Then 
									SetugoSiyo1(X + 2, Y + 2) = 3
								ElseIf (KenkokuSetugo1(Z, 28) = 0 Or KenkokuSetugo1(Z, 29) = 0) And Val(SetugoSiyo1(X + 2, Y + 2)) = 3 Then 
									SetugoSiyo1(X + 2, Y + 2) = 3
								ElseIf (KenkokuSetugo1(Z, 28) = 3 Or KenkokuSetugo1(Z, 29) = 3) And (Val(SetugoSiyo1(X + 2, Y + 2)) >= 3 Or Val(SetugoSiyo1(X + 2, Y + 2)) = 0) Then 
									SetugoSiyo1(X + 2, Y + 2) = 3
								Else 
									SetugoSiyo1(X + 2, Y + 2) = 4
								End If
							End If
							
						End If
						
						' Grid 2 repeats the grid-1 merge, but it has no column-23 branch and uses
						' column 10 where grid 1 uses column 11.
						If (Val(SetugoKekka2(X + 2, 0)) >= Val(KenkokuSetugo2(Z, 1)) - SakuzuGosa And Val(SetugoKekka2(X + 2, 0)) <= Val(KenkokuSetugo2(Z, 1)) + SakuzuGosa) And (Val(SetugoKekka2(0, Y + 2)) >= Val(KenkokuSetugo2(Z, 16)) - SakuzuGosa And Val(SetugoKekka2(0, Y + 2)) <= Val(KenkokuSetugo2(Z, 16)) + SakuzuGosa) And FuraZik = "有" Then
							If TasetuTiku = 2 Then
								If Val(SetugoKekka2(X + 2, Y + 2)) = 0 Or Val(SetugoKekka2(X + 2, Y + 2)) < Val(KenkokuSetugo2(Z, 22)) Then
									If KenkokuSetugo2(Z, 22) < 0 Then
										SetugoKekka2(X + 2, Y + 2) = Fix(KenkokuSetugo2(Z, 22) * 100 - 0.5) / 100
									Else 
										SetugoKekka2(X + 2, Y + 2) = Fix(KenkokuSetugo2(Z, 22) * 100 + 0.5) / 100
									End If
									Hyo3Kekka2(X + 2, Y + 2) = KenkokuSetugo2(Z, 13)
								End If
							Else 
								If Val(SetugoKekka2(X + 2, Y + 2)) = 0 Or Val(SetugoKekka2(X + 2, Y + 2)) < Val(KenkokuSetugo2(Z, 10)) Then
									If KenkokuSetugo2(Z, 10) < 0 Then
										SetugoKekka2(X + 2, Y + 2) = Fix(KenkokuSetugo2(Z, 10) * 100 - 0.5) / 100
									Else 
										SetugoKekka2(X + 2, Y + 2) = Fix(KenkokuSetugo2(Z, 10) * 100 + 0.5) / 100
									End If
									Hyo3Kekka2(X + 2, Y + 2) = KenkokuSetugo2(Z, 13)
								End If
							End If
							
							If SetugoSiyo2(X + 2, Y + 2) <> "1" Then
								If KenkokuSetugo2(Z, 28) = 0 And KenkokuSetugo2(Z, 29) = 0 And Val(SetugoSiyo2(X + 2, Y + 2)) = 5 Then
									SetugoSiyo2(X + 2, Y + 2) = 5
								ElseIf Val(SetugoSiyo2(X + 2, Y + 2)) = 1 Then 
									SetugoSiyo2(X + 2, Y + 2) = 1
								ElseIf KenkokuSetugo2(Z, 28) = 1 Or KenkokuSetugo2(Z, 29) = 1 Then 
									SetugoSiyo2(X + 2, Y + 2) = 1
								ElseIf (KenkokuSetugo2(Z, 28) > 2 Or KenkokuSetugo2(Z, 29) > 2) And Val(SetugoSiyo2(X + 2, Y + 2)) = 2 Then 
									SetugoSiyo2(X + 2, Y + 2) = 2
								ElseIf (KenkokuSetugo2(Z, 28) = 0 Or KenkokuSetugo2(Z, 29) = 0) And Val(SetugoSiyo2(X + 2, Y + 2)) = 2 Then 
									SetugoSiyo2(X + 2, Y + 2) = 2
								ElseIf (KenkokuSetugo2(Z, 28) = 2 Or KenkokuSetugo2(Z, 29) = 2) And (Val(SetugoSiyo2(X + 2, Y + 2)) >= 2 Or Val(SetugoSiyo2(X + 2, Y + 2)) = 0) Then 
									SetugoSiyo2(X + 2, Y + 2) = 2
								ElseIf (KenkokuSetugo2(Z, 28) > 3 Or KenkokuSetugo2(Z, 29) > 3) And Val(SetugoSiyo2(X + 2, Y + 2)) = 3 Then 
									SetugoSiyo2(X + 2, Y + 2) = 3
								ElseIf (KenkokuSetugo2(Z, 28) = 0 Or KenkokuSetugo2(Z, 29) = 0) And Val(SetugoSiyo2(X + 2, Y + 2)) = 3 Then 
									SetugoSiyo2(X + 2, Y + 2) = 3
								ElseIf (KenkokuSetugo2(Z, 28) = 3 Or KenkokuSetugo2(Z, 29) = 3) And (Val(SetugoSiyo2(X + 2, Y + 2)) >= 3 Or Val(SetugoSiyo2(X + 2, Y + 2)) = 0) Then 
									SetugoSiyo2(X + 2, Y + 2) = 3
								Else 
									SetugoSiyo2(X + 2, Y + 2) = 4
								End If
							End If
							
						End If
					Next Y
				Next X
			Next Z
		Next Ten
		
		
		
		' Where both grids hold nonzero values, grid 1 is smaller and the labels differ, the
		' grid-1 label is replaced by "*" followed by the grid-2 label.
		For X = 0 To 52
			For Y = 0 To 52
				If Val(SetugoKekka1(X, Y)) <> 0 And Val(SetugoKekka2(X, Y)) <> 0 And Val(SetugoKekka1(X, Y)) < Val(SetugoKekka2(X, Y)) Then
					If Hyo3Kekka1(X, Y) <> Hyo3Kekka2(X, Y) Then
						Hyo3Kekka1(X, Y) = "*" & Hyo3Kekka2(X, Y)
					End If
				End If
			Next Y
		Next X
		
		' Every grid-1 cell whose label starts with "*" has its value blanked, whether the star
		' was set above or was already there.
		For X = 1 To 52
			For Y = 1 To 52
				If Strings.Left(Hyo3Kekka1(X, Y), 1) = "*" Then
					SetugoKekka1(X, Y) = ""
				End If
			Next Y
		Next X
		
	End Sub
End Class
