' Removes duplicate segments from CadData, numbers SinData entries by coordinate, and prepares the
' form for a selection step. TareKabeSeiri2 compares pairs of type 74/75 rows and clears a row
' whose segment overlaps an earlier row with the same column 8. ToriSinSeiri uses ListBox2 as a
' scratch list and SinGenten to pick forward or reversed order. HiuchiSettei locks most controls
' and shows a prompt.
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Math
Imports System.Drawing.Drawing2D

Imports VB = Microsoft.VisualBasic
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' i runs down from the last row and j over the rows below it, so a row is only cleared because
	''' of a lower-numbered row. Cleared rows are zeroed in place, so LineCount is unchanged.
	''' </summary>
	Private Sub TareKabeSeiri2()
		Dim i, j As Integer
		'CadData(i,8)重複データ消去　始点P1が同じ & 終点P2が同じ その後　P1P2 が重複 だと消去
		If LineCount >= 2 Then
			For i = LineCount To 2 Step -1
				For j = i - 1 To 1 Step -1
					If (CadData(i, 0) = 74 Or CadData(i, 0) = 75) And (CadData(j, 0) = 74 Or CadData(j, 0) = 75) Then
						If CadData(i, 8) = CadData(j, 8) Then
							' This branch handles two horizontal segments whose Y values lie
							' within SakuzuGosa of each other.
							If (CadData(i, 2) = CadData(i, 4)) And (CadData(j, 2) = CadData(j, 4)) And CadData(i, 2) >= (CadData(j, 2) - SakuzuGosa) And CadData(i, 2) <= (CadData(j, 2) + SakuzuGosa) Then 'P1(Y1)=P2(Y2)　&　P1(Y1)=P2(Y2)　横線
								'1
								If CadData(i, 1) >= (CadData(j, 1) + SakuzuGosa) And CadData(i, 1) <= (CadData(j, 3) - SakuzuGosa) Then
									GoTo Label100
								ElseIf CadData(i, 3) >= (CadData(j, 1) + SakuzuGosa) And CadData(i, 3) <= (CadData(j, 3) - SakuzuGosa) Then
									GoTo Label100
								ElseIf CadData(i, 1) >= (CadData(j, 1) - SakuzuGosa) And CadData(i, 1) <= (CadData(j, 3) + SakuzuGosa) And CadData(i, 3) >= (CadData(j, 1) - SakuzuGosa) And CadData(i, 3) <= (CadData(j, 3) + SakuzuGosa) Then
									GoTo Label100
								ElseIf CadData(j, 1) >= (CadData(i, 1) - SakuzuGosa) And CadData(j, 1) <= (CadData(i, 3) + SakuzuGosa) And CadData(j, 3) >= (CadData(i, 1) - SakuzuGosa) And CadData(j, 3) <= (CadData(i, 3) + SakuzuGosa) Then
									GoTo Label100
								End If

							ElseIf (CadData(i, 1) = CadData(i, 3)) And (CadData(j, 1) = CadData(j, 3)) And CadData(i, 1) >= (CadData(j, 1) - SakuzuGosa) And CadData(i, 1) <= (CadData(j, 1) + SakuzuGosa) Then 'P1(X1)=P2(X2)　&　P1(X1)=P2(X2)　縦線
								'1
								If CadData(i, 2) >= (CadData(j, 2) + SakuzuGosa) And CadData(i, 2) <= (CadData(j, 4) - SakuzuGosa) Then
									GoTo Label100
								ElseIf CadData(i, 4) >= (CadData(j, 2) + SakuzuGosa) And CadData(i, 4) <= (CadData(j, 4) - SakuzuGosa) Then
									GoTo Label100
								ElseIf CadData(i, 2) >= (CadData(j, 2) - SakuzuGosa) And CadData(i, 2) <= (CadData(j, 4) + SakuzuGosa) And CadData(i, 4) >= (CadData(j, 2) - SakuzuGosa) And CadData(i, 4) <= (CadData(j, 4) + SakuzuGosa) Then
									GoTo Label100
								ElseIf CadData(j, 2) >= (CadData(i, 2) - SakuzuGosa) And CadData(j, 2) <= (CadData(i, 4) + SakuzuGosa) And CadData(j, 4) >= (CadData(i, 2) - SakuzuGosa) And CadData(j, 4) <= (CadData(i, 4) + SakuzuGosa) Then
									GoTo Label100
								End If
							ElseIf (CadData(i, 1) <> CadData(i, 3)) And (CadData(i, 2) <> CadData(i, 4)) And (CadData(j, 1) <> CadData(j, 3)) And (CadData(j, 2) <> CadData(j, 4)) Then	'斜め
								Dim tsuki1, tsuki2
								If CadData(i, 1) < CadData(i, 3) Then
									tsuki1 = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))
								Else
									tsuki1 = (CadData(i, 2) - CadData(i, 4)) / (CadData(i, 1) - CadData(i, 3))
								End If

								If CadData(j, 1) < CadData(j, 3) Then
									tsuki2 = (CadData(j, 4) - CadData(j, 2)) / (CadData(j, 3) - CadData(j, 1))
								Else
									tsuki2 = (CadData(j, 2) - CadData(j, 4)) / (CadData(j, 1) - CadData(j, 3))
								End If

								If tsuki1 >= (tsuki2 - 0.001) And tsuki1 <= (tsuki2 + 0.001) Then
									' Example with a small SakuzuGosa: j runs from (0,0) to
									' (10,10) and i from (5,5) to (20,20), both with slope 1. i's
									' X of 5 lies inside j's range, and j's line gives 0+(5-0)*1 =
									' 5 there, so i is cleared.
									If CadData(i, 1) >= (CadData(j, 1) + SakuzuGosa) And CadData(i, 1) <= (CadData(j, 3) - SakuzuGosa) Then
										If CadData(i, 2) >= (((CadData(i, 1) - CadData(j, 1)) * tsuki2 + CadData(j, 2)) - SakuzuGosa) And CadData(i, 2) <= ((CadData(i, 1) - CadData(j, 1)) * tsuki2 + CadData(j, 2) + SakuzuGosa) Then
											GoTo Label100
										Else
											' When the point is off the line, the loop moves to
											' the next j without trying the later range tests.
											Continue For
										End If
									ElseIf CadData(i, 3) >= (CadData(j, 1) + SakuzuGosa) And CadData(i, 3) <= (CadData(j, 3) - SakuzuGosa) Then
										If CadData(i, 4) >= (((CadData(i, 3) - CadData(j, 1)) * tsuki2 + CadData(j, 2)) - SakuzuGosa) And CadData(i, 4) <= ((CadData(i, 3) - CadData(j, 1)) * tsuki2 + CadData(j, 2) + SakuzuGosa) Then
											GoTo Label100
										Else
											Continue For
										End If
									ElseIf CadData(j, 1) >= (CadData(i, 1) - SakuzuGosa) And CadData(j, 1) <= (CadData(i, 3) + SakuzuGosa) And CadData(j, 3) >= (CadData(i, 1) - SakuzuGosa) And CadData(j, 3) <= (CadData(i, 3) + SakuzuGosa) Then
										If CadData(j, 2) >= (((CadData(j, 1) - CadData(i, 1)) * tsuki1 + CadData(i, 2)) - SakuzuGosa) And CadData(j, 2) <= ((CadData(j, 1) - CadData(i, 1)) * tsuki1 + CadData(i, 2) + SakuzuGosa) Then
											GoTo Label100
										Else
											Continue For
										End If
									Else
										Continue For
									End If
								End If
							End If
						End If
					End If
					' A pair that does not match skips the clearing below.
					Continue For
Label100:
					' All 39 columns of row i are zeroed, including its type, so the type test
					' fails for every remaining j. j doubles as the column counter, and the For
					' loop then continues from the value it holds.
					j = 0
					Do
						CadData(i, j) = 0
						j += 1
					Loop While j <= 38
				Next
			Next
		End If

	End Sub

	Private Sub ToriSinSeiri()
		Dim i, j As Integer
		If SinCount = 0 Then
			Exit Sub
		End If

		'火打座標をすべてlistbox2へ入れる
		ListBox2.Items.Clear()
		' Values are stored as value*10+500000 and decoded as (item-500000)/10. An entry's number
		' is its item position plus one.
		For i = 1 To SinCount
			If SinData(i, 0) = 1 Then
				ListBox2.Items.Add(SinData(i, 1) * 10 + 500000)
			End If
		Next

		If ListBox2.Items.Count <> 0 Then
			' SinGenten 0 or 1 numbers from the first item, and 2 or 3 from the last. Any other
			' value leaves column 9 unchanged.
			If SinGenten = 0 Or SinGenten = 1 Then '進行方向－座標／端部－座標
				For j = 0 To ListBox2.Items.Count - 1
					For i = 1 To SinCount
						If SinData(i, 0) = 1 Then
							If (SinData(i, 1) - SakuzuGosa) <= (Val(ListBox2.Items(j).ToString) - 500000) / 10 And (SinData(i, 1) + SakuzuGosa) >= (Val(ListBox2.Items(j).ToString) - 500000) / 10 Then
								' An entry that matches several items keeps the last number. For
								' example, two entries at 100 add items at positions 0 and 1, and
								' both end up with 2.
								SinData(i, 9) = j + 1
							End If
						End If
					Next
				Next
			ElseIf SinGenten = 2 Or SinGenten = 3 Then '進行方向逆－座標／　端部逆－座標
				For j = 0 To ListBox2.Items.Count - 1
					For i = 1 To SinCount
						If SinData(i, 0) = 1 Then
							If (SinData(i, 1) - SakuzuGosa) <= (Val(ListBox2.Items(ListBox2.Items.Count - 1 - j).ToString) - 500000) / 10 And (SinData(i, 1) + SakuzuGosa) >= (Val(ListBox2.Items(ListBox2.Items.Count - 1 - j).ToString) - 500000) / 10 Then
								SinData(i, 9) = j + 1
							End If
						End If
					Next
				Next
			End If
		End If

		'listbox2をクリア
		ListBox2.Items.Clear()
		' Type 2 entries are numbered by column 2. Here SinGenten 0 or 3 runs forward and 1 or 2
		' runs reversed.
		For i = 1 To SinCount
			If SinData(i, 0) = 2 Then
				ListBox2.Items.Add(SinData(i, 2) * 10 + 500000)
			End If
		Next

		If ListBox2.Items.Count = 0 Then
			Exit Sub
		End If

		If SinGenten = 0 Or SinGenten = 3 Then '進行方向－座標／逆進行方向－座標
			For j = 0 To ListBox2.Items.Count - 1
				For i = 1 To SinCount
					If SinData(i, 0) = 2 Then
						If (SinData(i, 2) - SakuzuGosa) <= (Val(ListBox2.Items(j).ToString) - 500000) / 10 And (SinData(i, 2) + SakuzuGosa) >= (Val(ListBox2.Items(j).ToString) - 500000) / 10 Then
							SinData(i, 9) = j + 1
						End If
					End If
				Next
			Next
		ElseIf SinGenten = 1 Or SinGenten = 2 Then '進行方向逆－座標　 / 逆進行方向逆－座標
			For j = 0 To ListBox2.Items.Count - 1
				For i = 1 To SinCount
					If SinData(i, 0) = 2 Then
						If (SinData(i, 2) - SakuzuGosa) <= (Val(ListBox2.Items(ListBox2.Items.Count - 1 - j).ToString) - 500000) / 10 And (SinData(i, 2) + SakuzuGosa) >= (Val(ListBox2.Items(ListBox2.Items.Count - 1 - j).ToString) - 500000) / 10 Then
							SinData(i, 9) = j + 1
						End If
					End If
				Next
			Next
		End If
	End Sub

	''' <summary>
	''' Turns off the menus, both group boxes, the tool strip and main_bord, so input is limited to
	''' whatever stays enabled during the selection.
	''' </summary>
	Private Sub HiuchiSettei()
		ファイルToolStripMenuItem.Enabled = False
		読込履歴ToolStripMenuItem.Enabled = False
		編集ToolStripMenuItem.Enabled = False
		表示ToolStripMenuItem.Enabled = False
		印刷ToolStripMenuItem.Enabled = False
		環境設定ToolStripMenuItem.Enabled = False
		ヘルプToolStripMenuItem.Enabled = False
		GroupBox1.Enabled = False
		GroupBox2.Enabled = False
		ToolStrip1.Enabled = False
		main_bord.Enabled = False

		ToolStripStatusLabel1.Text = "　火打選択後「ＯＫ」をクリック、終了する場合は「キャンセル」"

	End Sub
End Class
