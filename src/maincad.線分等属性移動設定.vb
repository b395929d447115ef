' Applies the offset or target coordinate typed into the attribute-move panel to the drawing rows
' in CadData, choosing what to change from WorkStyle and WorkSentakuSyile. Vertex editing
' (WorkStyle 110) moves row endpoints that lie within one unit of the points collected in
' SankakuData. Line and wall styles append a new row ending at PX1,PY1 plus the offset. WorkStyle
' 6 shifts whole selected groups, and any other case appends the ItijiData buffer shifted by the
' offset. The edit branches test column 8 against Kaisu to stay on the current floor, and the
' method ends by clearing SetugoKekkaKeisanCHK, redrawing through GamenSaihyoji and hiding
' Panel属性移動.
Partial Public Class maincad
	Inherits Form

#Region " メソッド "

	Private Sub 線分等属性移動設定()

		WX = 0 : WY = 0
		Dim i As Integer
		Dim j As Integer
		' WPX and WPY hold the absolute target coordinate, used only when exactly one point is
		' selected in the vertex-editing branches. They are declared Object, so the comparisons
		' and sums that use them are late-bound.
		Dim WPX As Object = 0
		Dim WPY As Object = 0

		' Val turns the text into a number, giving 0 for blank or non-numeric text, and
		' Fix(x*10)/10 truncates toward zero at one decimal: "12.37" gives 12.3 and "-12.37" gives
		' -12.3.
		WX = Fix(Val(Text属性移動Ｘ.Text) * 10) / 10
		WY = Fix(Val(Text属性移動Ｙ.Text) * 10) / 10

		WPX = Fix(Val(Text属性移動座標Ｘ.Text) * 10) / 10
		WPY = Fix(Val(Text属性移動座標Ｙ.Text) * 10) / 10

		' With all four inputs zero there is nothing to apply, so the method returns before
		' TempCad保存. It also skips the redraw and leaves the panel visible.
		If WX = 0 And WY = 0 And WPX = 0 And WPY = 0 Then
			Exit Sub
		End If

		' Called once, before any branch modifies CadData, LineCount or ItijiData.
		TempCad保存()

		' Vertex editing on type-5 rows. With SentakuZumiChk set, only rows whose column 7 is 5
		' are eligible; otherwise type-1 rows are also matched while the 補助線表示 menu item is
		' checked.
		If WorkSentakuSyile = 0 And WorkStyle = 110 Then

			If SankakuDataCount > 0 Then
				' A single selected point is moved to the absolute position WPX+WX, WPY+WY.
				' Several points are each shifted by WX, WY instead, so the coordinate boxes only
				' matter in the single-point case.
				If SankakuDataCount = 1 Then
					If SentakuZumiChk = True Then
						For j = 1 To LineCount
							' A row end matches when both of its coordinates lie within ±1 of the
							' selected point; e.g. point (100,200) matches an endpoint at
							' (100.5,199.2). Because of the ElseIf, a row whose start matches
							' never has its end tested, so at most one end of a row moves per
							' selected point.
							If CadData(j, 8) = Kaisu And CadData(j, 0) = 5 And CadData(j, 7) = 5 And SankakuData(1, 1) - 1 <= Val(CadData(j, 1)) And SankakuData(1, 1) + 1 >= Val(CadData(j, 1)) And SankakuData(1, 2) - 1 <= Val(CadData(j, 2)) And SankakuData(1, 2) + 1 >= Val(CadData(j, 2)) Then
								CadData(j, 1) = WPX + WX
								CadData(j, 2) = WPY + WY
							ElseIf CadData(j, 8) = Kaisu And CadData(j, 0) = 5 And CadData(j, 7) = 5 And SankakuData(1, 1) - 1 <= Val(CadData(j, 3)) And SankakuData(1, 1) + 1 >= Val(CadData(j, 3)) And SankakuData(1, 2) - 1 <= Val(CadData(j, 4)) And SankakuData(1, 2) + 1 >= Val(CadData(j, 4)) Then
								CadData(j, 3) = WPX + WX
								CadData(j, 4) = WPY + WY
							End If
						Next
					Else
						For j = 1 To LineCount
							If CadData(j, 8) = Kaisu And (CadData(j, 0) = 5 Or (補助線表示ToolStripMenuItem.Checked = True And CadData(j, 0) = 1)) And SankakuData(1, 1) - 1 <= Val(CadData(j, 1)) And SankakuData(1, 1) + 1 >= Val(CadData(j, 1)) And SankakuData(1, 2) - 1 <= Val(CadData(j, 2)) And SankakuData(1, 2) + 1 >= Val(CadData(j, 2)) Then
								CadData(j, 1) = WPX + WX
								CadData(j, 2) = WPY + WY
							ElseIf CadData(j, 8) = Kaisu And (CadData(j, 0) = 5 Or (補助線表示ToolStripMenuItem.Checked = True And CadData(j, 0) = 1)) And SankakuData(1, 1) - 1 <= Val(CadData(j, 3)) And SankakuData(1, 1) + 1 >= Val(CadData(j, 3)) And SankakuData(1, 2) - 1 <= Val(CadData(j, 4)) And SankakuData(1, 2) + 1 >= Val(CadData(j, 4)) Then
								CadData(j, 3) = WPX + WX
								CadData(j, 4) = WPY + WY
							End If
						Next
					End If
				Else
					If SentakuZumiChk = True Then
						' The outer loop runs over the selected points and the inner loop over all
						' rows. Each match adds the offset rather than setting a position; e.g.
						' WX=30 moves an endpoint at x=120 to x=150.
						For i = 1 To SankakuDataCount
							For j = 1 To LineCount
								If CadData(j, 8) = Kaisu And CadData(j, 0) = 5 And CadData(j, 7) = 5 And SankakuData(i, 1) - 1 <= Val(CadData(j, 1)) And SankakuData(i, 1) + 1 >= Val(CadData(j, 1)) And SankakuData(i, 2) - 1 <= Val(CadData(j, 2)) And SankakuData(i, 2) + 1 >= Val(CadData(j, 2)) Then
									CadData(j, 1) = CadData(j, 1) + WX
									CadData(j, 2) = CadData(j, 2) + WY
								ElseIf CadData(j, 8) = Kaisu And CadData(j, 0) = 5 And CadData(j, 7) = 5 And SankakuData(i, 1) - 1 <= Val(CadData(j, 3)) And SankakuData(i, 1) + 1 >= Val(CadData(j, 3)) And SankakuData(i, 2) - 1 <= Val(CadData(j, 4)) And SankakuData(i, 2) + 1 >= Val(CadData(j, 4)) Then
									CadData(j, 3) = CadData(j, 3) + WX
									CadData(j, 4) = CadData(j, 4) + WY
								End If
							Next j
						Next i
					Else
						For i = 1 To SankakuDataCount
							For j = 1 To LineCount
								If CadData(j, 8) = Kaisu And (CadData(j, 0) = 5 Or (補助線表示ToolStripMenuItem.Checked = True And CadData(j, 0) = 1)) And SankakuData(i, 1) - 1 <= Val(CadData(j, 1)) And SankakuData(i, 1) + 1 >= Val(CadData(j, 1)) And SankakuData(i, 2) - 1 <= Val(CadData(j, 2)) And SankakuData(i, 2) + 1 >= Val(CadData(j, 2)) Then
									CadData(j, 1) = CadData(j, 1) + WX
									CadData(j, 2) = CadData(j, 2) + WY
								ElseIf CadData(j, 8) = Kaisu And (CadData(j, 0) = 5 Or (補助線表示ToolStripMenuItem.Checked = True And CadData(j, 0) = 1)) And SankakuData(i, 1) - 1 <= Val(CadData(j, 3)) And SankakuData(i, 1) + 1 >= Val(CadData(j, 3)) And SankakuData(i, 2) - 1 <= Val(CadData(j, 4)) And SankakuData(i, 2) + 1 >= Val(CadData(j, 4)) Then
									CadData(j, 3) = CadData(j, 3) + WX
									CadData(j, 4) = CadData(j, 4) + WY
								End If
							Next j
						Next i
					End If
				End If
			End If

			戻るToolStripMenuItem.Enabled = True
			' After the edit, the return controls and toolbar are re-enabled, HozonCHK marks the
			' drawing as changed, and drawFlag and IdoHukusyaChk are cleared before prompting for
			' the next area.
			ToolStrip戻る.Enabled = True
			ToolStrip1.Enabled = True
			HozonCHK = True
			drawFlag = False
			IdoHukusyaChk = False

			ToolStripStatusLabel1.Text = "　編集する頂点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"

		ElseIf WorkSentakuSyile = 1 And WorkStyle = 110 Then

			' Wall rows (type 4) are edited here, plus type-1 rows while the menu item is checked.
			' Unlike the other vertex modes, there is no SentakuZumiChk filter.
			If SankakuDataCount > 0 Then
				If SankakuDataCount = 1 Then
					For j = 1 To LineCount
						If CadData(j, 8) = Kaisu And (CadData(j, 0) = 4 Or (補助線表示ToolStripMenuItem.Checked = True And CadData(j, 0) = 1)) And SankakuData(1, 1) - 1 <= Val(CadData(j, 1)) And SankakuData(1, 1) + 1 >= Val(CadData(j, 1)) And SankakuData(1, 2) - 1 <= Val(CadData(j, 2)) And SankakuData(1, 2) + 1 >= Val(CadData(j, 2)) Then
							CadData(j, 1) = WPX + WX
							CadData(j, 2) = WPY + WY
						ElseIf CadData(j, 8) = Kaisu And (CadData(j, 0) = 4 Or (補助線表示ToolStripMenuItem.Checked = True And CadData(j, 0) = 1)) And SankakuData(1, 1) - 1 <= Val(CadData(j, 3)) And SankakuData(1, 1) + 1 >= Val(CadData(j, 3)) And SankakuData(1, 2) - 1 <= Val(CadData(j, 4)) And SankakuData(1, 2) + 1 >= Val(CadData(j, 4)) Then
							CadData(j, 3) = WPX + WX
							CadData(j, 4) = WPY + WY
						End If

						' Column 12 holds an orientation code recomputed after the move: 1 when
						' the y values are equal, 2 when the x values are equal, otherwise 3 if
						' the x span is at least the y span, else 4. E.g. (0,0)-(10,3) gives 3.
						' Equality here is exact, and column 8 is not tested, so type-4 rows on
						' any floor are reclassified.
						If CadData(j, 0) = 4 Then
							If CadData(j, 2) = CadData(j, 4) Then
								CadData(j, 12) = 1
							ElseIf CadData(j, 1) = CadData(j, 3) Then
								CadData(j, 12) = 2
							Else
								If Math.Abs(CadData(j, 1) - CadData(j, 3)) >= Math.Abs(CadData(j, 2) - CadData(j, 4)) Then
									CadData(j, 12) = 3
								Else
									CadData(j, 12) = 4
								End If
							End If
						End If
					Next
				Else
					For i = 1 To SankakuDataCount
						For j = 1 To LineCount
							If CadData(j, 8) = Kaisu And (CadData(j, 0) = 4 Or (補助線表示ToolStripMenuItem.Checked = True And CadData(j, 0) = 1)) And SankakuData(i, 1) - 1 <= Val(CadData(j, 1)) And SankakuData(i, 1) + 1 >= Val(CadData(j, 1)) And SankakuData(i, 2) - 1 <= Val(CadData(j, 2)) And SankakuData(i, 2) + 1 >= Val(CadData(j, 2)) Then
								CadData(j, 1) = CadData(j, 1) + WX
								CadData(j, 2) = CadData(j, 2) + WY
							ElseIf CadData(j, 8) = Kaisu And (CadData(j, 0) = 4 Or (補助線表示ToolStripMenuItem.Checked = True And CadData(j, 0) = 1)) And SankakuData(i, 1) - 1 <= Val(CadData(j, 3)) And SankakuData(i, 1) + 1 >= Val(CadData(j, 3)) And SankakuData(i, 2) - 1 <= Val(CadData(j, 4)) And SankakuData(i, 2) + 1 >= Val(CadData(j, 4)) Then
								CadData(j, 3) = CadData(j, 3) + WX
								CadData(j, 4) = CadData(j, 4) + WY
							End If

							' The same reclassification runs for every type-4 row on each pass of
							' the outer loop, so it also covers rows moved by an earlier selected
							' point.
							If CadData(j, 0) = 4 Then
								If CadData(j, 2) = CadData(j, 4) Then
									CadData(j, 12) = 1
								ElseIf CadData(j, 1) = CadData(j, 3) Then
									CadData(j, 12) = 2
								Else
									If Math.Abs(CadData(j, 1) - CadData(j, 3)) >= Math.Abs(CadData(j, 2) - CadData(j, 4)) Then
										CadData(j, 12) = 3
									Else
										CadData(j, 12) = 4
									End If
								End If
							End If
						Next j
					Next i
				End If
			End If

			戻るToolStripMenuItem.Enabled = True
			ToolStrip戻る.Enabled = True
			ToolStrip1.Enabled = True
			HozonCHK = True
			drawFlag = False
			IdoHukusyaChk = False

			ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"

		ElseIf (WorkSentakuSyile = 3 Or WorkSentakuSyile = 4 Or WorkSentakuSyile = 6) And WorkStyle = 110 Then

			' In modes 3, 4 and 6, only auxiliary type-1 rows can move, and only while 補助線表示 is
			' checked; with it unchecked, CadData is left unchanged.
			If SankakuDataCount > 0 Then
				If SankakuDataCount = 1 Then
					For j = 1 To LineCount
						If CadData(j, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked = True And CadData(j, 0) = 1) And SankakuData(1, 1) - 1 <= Val(CadData(j, 1)) And SankakuData(1, 1) + 1 >= Val(CadData(j, 1)) And SankakuData(1, 2) - 1 <= Val(CadData(j, 2)) And SankakuData(1, 2) + 1 >= Val(CadData(j, 2)) Then
							CadData(j, 1) = WPX + WX
							CadData(j, 2) = WPY + WY
						ElseIf CadData(j, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked = True And CadData(j, 0) = 1) And SankakuData(1, 1) - 1 <= Val(CadData(j, 3)) And SankakuData(1, 1) + 1 >= Val(CadData(j, 3)) And SankakuData(1, 2) - 1 <= Val(CadData(j, 4)) And SankakuData(1, 2) + 1 >= Val(CadData(j, 4)) Then
							CadData(j, 3) = WPX + WX
							CadData(j, 4) = WPY + WY
						End If
					Next
				Else
					For i = 1 To SankakuDataCount
						For j = 1 To LineCount
							If CadData(j, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked = True And CadData(j, 0) = 1) And SankakuData(i, 1) - 1 <= Val(CadData(j, 1)) And SankakuData(i, 1) + 1 >= Val(CadData(j, 1)) And SankakuData(i, 2) - 1 <= Val(CadData(j, 2)) And SankakuData(i, 2) + 1 >= Val(CadData(j, 2)) Then
								CadData(j, 1) = CadData(j, 1) + WX
								CadData(j, 2) = CadData(j, 2) + WY
							ElseIf CadData(j, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked = True And CadData(j, 0) = 1) And SankakuData(i, 1) - 1 <= Val(CadData(j, 3)) And SankakuData(i, 1) + 1 >= Val(CadData(j, 3)) And SankakuData(i, 2) - 1 <= Val(CadData(j, 4)) And SankakuData(i, 2) + 1 >= Val(CadData(j, 4)) Then
								CadData(j, 3) = CadData(j, 3) + WX
								CadData(j, 4) = CadData(j, 4) + WY
							End If
						Next j
					Next i
				End If
			End If

			戻るToolStripMenuItem.Enabled = True
			ToolStrip戻る.Enabled = True
			ToolStrip1.Enabled = True
			HozonCHK = True
			drawFlag = False
			IdoHukusyaChk = False

			ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
		ElseIf WorkSentakuSyile = 11 And WorkStyle = 110 Then

			If SankakuDataCount > 0 Then
				' For type-13 rows with a prior selection, the column 7 = 5 filter applies.
				' Afterwards the selection is released through TansenSentakuKaijo, SentakuZumiChk
				' is cleared and KabeNumber is reset to 0.
				If SentakuZumiChk = True Then
					If SankakuDataCount = 1 Then
						For j = 1 To LineCount
							If CadData(j, 8) = Kaisu And CadData(j, 0) = 13 And CadData(j, 7) = 5 And SankakuData(1, 1) - 1 <= Val(CadData(j, 1)) And SankakuData(1, 1) + 1 >= Val(CadData(j, 1)) And SankakuData(1, 2) - 1 <= Val(CadData(j, 2)) And SankakuData(1, 2) + 1 >= Val(CadData(j, 2)) Then
								CadData(j, 1) = WPX + WX
								CadData(j, 2) = WPY + WY
							ElseIf CadData(j, 8) = Kaisu And CadData(j, 0) = 13 And CadData(j, 7) = 5 And SankakuData(1, 1) - 1 <= Val(CadData(j, 3)) And SankakuData(1, 1) + 1 >= Val(CadData(j, 3)) And SankakuData(1, 2) - 1 <= Val(CadData(j, 4)) And SankakuData(1, 2) + 1 >= Val(CadData(j, 4)) Then
								CadData(j, 3) = WPX + WX
								CadData(j, 4) = WPY + WY
							End If
						Next
					Else
						For i = 1 To SankakuDataCount
							For j = 1 To LineCount
								If CadData(j, 8) = Kaisu And CadData(j, 0) = 13 And CadData(j, 7) = 5 And SankakuData(i, 1) - 1 <= Val(CadData(j, 1)) And SankakuData(i, 1) + 1 >= Val(CadData(j, 1)) And SankakuData(i, 2) - 1 <= Val(CadData(j, 2)) And SankakuData(i, 2) + 1 >= Val(CadData(j, 2)) Then
									CadData(j, 1) = CadData(j, 1) + WX
									CadData(j, 2) = CadData(j, 2) + WY
								ElseIf CadData(j, 8) = Kaisu And CadData(j, 0) = 13 And CadData(j, 7) = 5 And SankakuData(i, 1) - 1 <= Val(CadData(j, 3)) And SankakuData(i, 1) + 1 >= Val(CadData(j, 3)) And SankakuData(i, 2) - 1 <= Val(CadData(j, 4)) And SankakuData(i, 2) + 1 >= Val(CadData(j, 4)) Then
									CadData(j, 3) = CadData(j, 3) + WX
									CadData(j, 4) = CadData(j, 4) + WY
								End If
							Next j
						Next i
					End If
					Call TansenSentakuKaijo()
					SentakuZumiChk = False
					KabeNumber = 0
				Else
					' Without a prior selection, type-13 rows, and type-1 rows when the menu item
					' is checked, are matched with the same ±1 rule.
					If SankakuDataCount = 1 Then
						For j = 1 To LineCount
							If CadData(j, 8) = Kaisu And ((補助線表示ToolStripMenuItem.Checked = True And CadData(j, 0) = 1) Or CadData(j, 0) = 13) And SankakuData(1, 1) - 1 <= Val(CadData(j, 1)) And SankakuData(1, 1) + 1 >= Val(CadData(j, 1)) And SankakuData(1, 2) - 1 <= Val(CadData(j, 2)) And SankakuData(1, 2) + 1 >= Val(CadData(j, 2)) Then
								CadData(j, 1) = WPX + WX
								CadData(j, 2) = WPY + WY
							ElseIf CadData(j, 8) = Kaisu And ((補助線表示ToolStripMenuItem.Checked = True And CadData(j, 0) = 1) Or CadData(j, 0) = 13) And SankakuData(1, 1) - 1 <= Val(CadData(j, 3)) And SankakuData(1, 1) + 1 >= Val(CadData(j, 3)) And SankakuData(1, 2) - 1 <= Val(CadData(j, 4)) And SankakuData(1, 2) + 1 >= Val(CadData(j, 4)) Then
								CadData(j, 3) = WPX + WX
								CadData(j, 4) = WPY + WY
							End If
						Next
					Else
						For i = 1 To SankakuDataCount
							For j = 1 To LineCount
								If CadData(j, 8) = Kaisu And ((補助線表示ToolStripMenuItem.Checked = True And CadData(j, 0) = 1) Or CadData(j, 0) = 13) And SankakuData(i, 1) - 1 <= Val(CadData(j, 1)) And SankakuData(i, 1) + 1 >= Val(CadData(j, 1)) And SankakuData(i, 2) - 1 <= Val(CadData(j, 2)) And SankakuData(i, 2) + 1 >= Val(CadData(j, 2)) Then
									CadData(j, 1) = CadData(j, 1) + WX
									CadData(j, 2) = CadData(j, 2) + WY
								ElseIf CadData(j, 8) = Kaisu And ((補助線表示ToolStripMenuItem.Checked = True And CadData(j, 0) = 1) Or CadData(j, 0) = 13) And SankakuData(i, 1) - 1 <= Val(CadData(j, 3)) And SankakuData(i, 1) + 1 >= Val(CadData(j, 3)) And SankakuData(i, 2) - 1 <= Val(CadData(j, 4)) And SankakuData(i, 2) + 1 >= Val(CadData(j, 4)) Then
									CadData(j, 3) = CadData(j, 3) + WX
									CadData(j, 4) = CadData(j, 4) + WY
								End If
							Next j
						Next i
					End If
				End If
			End If

			戻るToolStripMenuItem.Enabled = True
			ToolStrip戻る.Enabled = True
			ToolStrip1.Enabled = True
			HozonCHK = True
			drawFlag = False
			IdoHukusyaChk = False

			ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"

		ElseIf (WorkSentakuSyile = 0 Or WorkSentakuSyile = 1) And WorkStyle = 0 Then

			' A ptEnd.X of -500000 means there is no rubber-band end point, so DrawRubberLine is
			' only called when one exists.
			If ptEnd.X = -500000 Then
			Else
				DrawRubberLine(ptStart, ptEnd)
			End If

			' The end point PX3,PY3 is the start PX1,PY1 plus the typed offset; e.g. start
			' (100,50) with WX=20 and WY=0 gives (120,50).
			PX3 = PX1 + WX
			PY3 = PY1 + WY

			' CadData is capped at 1000 rows. At the limit a message is shown, the panel is hidden
			' and the screen redrawn, and the method returns, skipping the common cleanup at the
			' end.
			If LineCount = 1000 Then
				MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				Panel属性移動.Visible = False
				drawFlag = False
				Call GamenSaihyoji()
				Exit Sub
			End If
			' LineCount is incremented first, so the new type-1 row is the one addressed by column
			' 0, by LineNyuryoku and by the column assignments that follow it.
			LineCount = LineCount + 1
			CadData(LineCount, 0) = 1 ' ｺｰﾄﾞ
			LineNyuryoku()
			CadData(LineCount, 5) = 0
			CadData(LineCount, 6) = 1
			CadData(LineCount, 7) = 6
			CadData(LineCount, 8) = Kaisu

			ToolStripStatusLabel1.Text = "　始点を左クリック"

			HozonCHK = True
			ToolStrip戻る.Enabled = True
			戻るToolStripMenuItem.Enabled = True
			ToolStrip1.Enabled = True
			drawFlag = False
			Text属性移動Ｘ.Text = ""
			Text属性移動Ｙ.Text = ""

		ElseIf WorkSentakuSyile = 1 And (WorkStyle > 7 And WorkStyle < 18 Or WorkStyle > 37 And WorkStyle < 48 Or WorkStyle > 48 And WorkStyle < 69) Then

			' Wall input, where WorkStyle 8–17, 38–47 or 49–68 selects the wall type. VB's And
			' binds tighter than Or, so each pair of bounds is tested together.
			If ptEnd.X = -500000 Then
			Else
				DrawRubberLine(ptStart, ptEnd)
			End If
			PX3 = PX1 + WX
			PY3 = PY1 + WY

			If LineCount = 1000 Then
				MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				Panel属性移動.Visible = False
				drawFlag = False
				Call GamenSaihyoji()
				Exit Sub
			End If

			' A first-floor wall is refused when Check非木造割増 is ticked. The message is shown, but
			' execution still continues through the menu reset and the KabeSeiri, GamenSaihyoji
			' and KabeRyoSantei calls below, and the text boxes keep their values.
			If Check非木造割増.Checked = True And Kaisu = 1 Then
				MessageBox.Show("１階が非木造の場合、１階に壁は、入力できません。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			Else

				' Both the row count and KabeCount grow; the new KabeCount value is stored in
				' column 11 below.
				LineCount = LineCount + 1
				KabeCount = KabeCount + 1
				CadData(LineCount, 0) = 4
				LineNyuryoku()
				' Coordinates that are equal after truncation to one decimal count as aligned.
				' SujikaiHoko is 1 when the wall runs toward increasing x (or increasing y for
				' vertical or steeper walls) and 2 otherwise. E.g. (100,50)-(80,52) is mostly
				' horizontal with PX1>PX3, giving code 3 and SujikaiHoko 2.
				If Fix(PY1 * 10) / 10 = Fix(PY3 * 10) / 10 Then
					If PX1 < PX3 Then
						SujikaiHoko = 1
					Else
						SujikaiHoko = 2
					End If
					CadData(LineCount, 12) = 1
				ElseIf Fix(PX1 * 10) / 10 = Fix(PX3 * 10) / 10 Then
					If PY1 < PY3 Then
						SujikaiHoko = 1
					Else
						SujikaiHoko = 2
					End If
					CadData(LineCount, 12) = 2
				Else
					If Math.Abs(PX1 - PX3) >= Math.Abs(PY1 - PY3) Then
						If PX1 < PX3 Then
							SujikaiHoko = 1
						Else
							SujikaiHoko = 2
						End If
						CadData(LineCount, 12) = 3
					Else
						If PY1 < PY3 Then
							SujikaiHoko = 1
						Else
							SujikaiHoko = 2
						End If
						CadData(LineCount, 12) = 4
					End If
				End If
				CadData(LineCount, 5) = 0
				' Column 6 is 2 for walls, against 1 for the line rows added in the branch above.
				CadData(LineCount, 6) = 2
				CadData(LineCount, 8) = Kaisu
				CadData(LineCount, 5) = 0
				CadData(LineCount, 6) = 2
				CadData(LineCount, 8) = Kaisu
				CadData(LineCount, 11) = KabeCount
				CadData(LineCount, 32) = UtinoriKabeTaka(Kaisu)
				' The KabeYoso row and the codes in columns 7 and 9 depend on the WorkStyle range.
				' For 8–17: row WorkStyle-8 (0–9), col 7 = WorkStyle+2, col 9 = WorkStyle-7. For
				' 38–47: row WorkStyle-28 (10–19), col 7 = WorkStyle+12, col 9 = WorkStyle-27. For
				' 49–68: row WorkStyle-29 (20–39), col 7 = 20, col 9 = WorkStyle-28. E.g.
				' WorkStyle 40 gives row 12, col 7 = 52, col 9 = 13.
				If WorkStyle < 38 Then
					CadData(LineCount, 7) = WorkStyle + 2
					CadData(LineCount, 9) = WorkStyle - 7
					CadData(LineCount, 14) = KabeYoso(WorkStyle - 8, 6)
					CadData(LineCount, 15) = KabeYoso(WorkStyle - 8, 11)
					CadData(LineCount, 10) = KabeYoso(WorkStyle - 8, 16)
					CadData(LineCount, 13) = KabeYoso(WorkStyle - 8, 17)
					' For a wall drawn in the reverse direction (SujikaiHoko 2), a column-13 code
					' of 1, 4 or 7 becomes 2, 5 or 8; other codes are kept.
					If SujikaiHoko = 2 And (KabeYoso(WorkStyle - 8, 17) = 1 Or KabeYoso(WorkStyle - 8, 17) = 4 Or KabeYoso(WorkStyle - 8, 17) = 7) Then
						CadData(LineCount, 13) = KabeYoso(WorkStyle - 8, 17) + 1
					End If
					CadData(LineCount, 30) = KabeYoso(WorkStyle - 8, 13)
					CadData(LineCount, 31) = KabeYoso(WorkStyle - 8, 15)
				ElseIf WorkStyle < 48 Then
					CadData(LineCount, 7) = WorkStyle + 12
					CadData(LineCount, 9) = WorkStyle - 27
					CadData(LineCount, 14) = KabeYoso(WorkStyle - 28, 6)
					CadData(LineCount, 15) = KabeYoso(WorkStyle - 28, 11)
					CadData(LineCount, 10) = KabeYoso(WorkStyle - 28, 16)
					CadData(LineCount, 13) = KabeYoso(WorkStyle - 28, 17)
					If SujikaiHoko = 2 And (KabeYoso(WorkStyle - 28, 17) = 1 Or KabeYoso(WorkStyle - 28, 17) = 4 Or KabeYoso(WorkStyle - 28, 17) = 7) Then
						CadData(LineCount, 13) = KabeYoso(WorkStyle - 28, 17) + 1
					End If
					CadData(LineCount, 30) = KabeYoso(WorkStyle - 28, 13)
					CadData(LineCount, 31) = KabeYoso(WorkStyle - 28, 15)
				Else
					CadData(LineCount, 7) = 20
					CadData(LineCount, 9) = WorkStyle - 28
					CadData(LineCount, 14) = KabeYoso(WorkStyle - 29, 6)
					CadData(LineCount, 15) = KabeYoso(WorkStyle - 29, 11)
					CadData(LineCount, 10) = KabeYoso(WorkStyle - 29, 16)
					CadData(LineCount, 13) = KabeYoso(WorkStyle - 29, 17)
					If SujikaiHoko = 2 And (KabeYoso(WorkStyle - 29, 17) = 1 Or KabeYoso(WorkStyle - 29, 17) = 4 Or KabeYoso(WorkStyle - 29, 17) = 7) Then
						CadData(LineCount, 13) = KabeYoso(WorkStyle - 29, 17) + 1
					End If
					CadData(LineCount, 30) = KabeYoso(WorkStyle - 29, 13)
					CadData(LineCount, 31) = KabeYoso(WorkStyle - 29, 15)
				End If

				' Each radio group writes its column only when one of its buttons is checked; with
				' none checked, the column keeps the value it already had.
				If Radio精密接合1.Checked = True Then CadData(LineCount, 16) = 1
				If Radio精密接合2.Checked = True Then CadData(LineCount, 16) = 2
				If Radio精密接合3.Checked = True Then CadData(LineCount, 16) = 3
				If Radio精密接合4.Checked = True Then CadData(LineCount, 16) = 4

				If Radio精密劣化1.Checked = True Then CadData(LineCount, 18) = 1
				If Radio精密劣化2.Checked = True Then CadData(LineCount, 18) = 2
				If Radio精密劣化3.Checked = True Then CadData(LineCount, 18) = 3

				' The foundation choice only applies on the first floor; walls on upper floors
				' always get 1 in column 23.
				If Kaisu = 1 Then
					If Radio精密基礎1.Checked = True Then CadData(LineCount, 23) = 1
					If Radio精密基礎2.Checked = True Then CadData(LineCount, 23) = 2
					If Radio精密基礎3.Checked = True Then CadData(LineCount, 23) = 3
				Else
					CadData(LineCount, 23) = 1
				End If

				' 精密開口無 clears both opening columns. Otherwise column 20 is set by 精密開口有, and
				' column 21 is 1 for 精密開口窓 or 2 for 精密開口掃出.
				If Radio精密開口無.Checked = True Then
					CadData(LineCount, 20) = 0
					CadData(LineCount, 21) = 0
				Else
					If Radio精密開口有.Checked = True Then CadData(LineCount, 20) = 1
					If Radio精密開口窓.Checked = True Then
						CadData(LineCount, 21) = 1
					End If
					If Radio精密開口掃出.Checked = True Then
						CadData(LineCount, 21) = 2
					End If
				End If
				Text属性移動Ｘ.Text = ""
				Text属性移動Ｙ.Text = ""
			End If

			ToolStripStatusLabel1.Text = "　始点を左クリック"

			' When joint results had been calculated, the flag is cleared, KanaHyojiCHK is set to
			' 3, and the hardware-display menu items are unchecked and disabled.
			If SetugoKekkaKeisanCHK = True Then
				SetugoKekkaKeisanCHK = False
				KanaHyojiCHK = 3
				金物平面表示ToolStripMenuItem.Checked = False
				金物Ｎ値平面表示ToolStripMenuItem.Checked = False
				金物い平面表示無ToolStripMenuItem.Checked = False
				金物平面表示ToolStripMenuItem.Enabled = False
				金物Ｎ値平面表示ToolStripMenuItem.Enabled = False
				金物い平面表示無ToolStripMenuItem.Enabled = False
				金物数量一覧ToolStripMenuItem.Enabled = False
				接合部仕様ToolStripMenuItem.Enabled = False
			End If

			' KabeSeiri runs before the redraw and KabeRyoSantei after it. This order holds even
			' when the wall was refused above.
			Call KabeSeiri()
			Call GamenSaihyoji()
			Call KabeRyoSantei()
			ToolStrip戻る.Enabled = True
			戻るToolStripMenuItem.Enabled = True
			ToolStrip1.Enabled = True
			HozonCHK = True
			drawFlag = False

		ElseIf WorkStyle = 6 Then
			' Moves whole selected groups, shifting both endpoints of each row, and only when
			' SentakuZumiChk is set. Column 9 identifies the group: in mode 0 it is compared with
			' SentakuKaku4Count for type 2 and SentakuKaku3Count for type 5, and in mode 6 with
			' SentakuKaku4Count for type 10.
			If WorkSentakuSyile = 0 Then
				If SentakuZumiChk = True Then
					For j = 1 To LineCount
						If CadData(j, 8) = Kaisu And CadData(j, 0) = 2 And CadData(j, 9) = SentakuKaku4Count Then
							CadData(j, 1) = CadData(j, 1) + WX
							CadData(j, 2) = CadData(j, 2) + WY
							CadData(j, 3) = CadData(j, 3) + WX
							CadData(j, 4) = CadData(j, 4) + WY
						ElseIf CadData(j, 8) = Kaisu And CadData(j, 0) = 5 And CadData(j, 9) = SentakuKaku3Count Then
							CadData(j, 1) = CadData(j, 1) + WX
							CadData(j, 2) = CadData(j, 2) + WY
							CadData(j, 3) = CadData(j, 3) + WX
							CadData(j, 4) = CadData(j, 4) + WY
						End If
					Next j
				End If
			ElseIf WorkSentakuSyile = 6 Then
				If SentakuZumiChk = True Then
					For j = 1 To LineCount
						If CadData(j, 8) = Kaisu And CadData(j, 0) = 10 And CadData(j, 9) = SentakuKaku4Count Then
							CadData(j, 1) = CadData(j, 1) + WX
							CadData(j, 2) = CadData(j, 2) + WY
							CadData(j, 3) = CadData(j, 3) + WX
							CadData(j, 4) = CadData(j, 4) + WY
						End If
					Next j
				End If
			End If
			' Only HozonCHK is set here; drawFlag, IdoHukusyaChk and the toolbar states are left
			' as they were.
			HozonCHK = True
		Else

			' For WorkStyle 5 on a first run (ReHukusyaChk false), the unshifted buffer is
			' appended first, so the shifted rows added below are an extra copy. In other cases
			' this branch appends only the shifted rows.
			If WorkStyle = 5 And ReHukusyaChk = False Then
				For i = 1 To ItijiDataCount
					For j = 0 To 38
						CadData(LineCount + i, j) = ItijiData(i, j)
					Next
				Next
				LineCount = LineCount + ItijiDataCount
			End If
			' The buffer is shifted in place, so a later call adds its offset on top of this one;
			' e.g. two moves with WX=10 put the rows 20 further along x.
			For i = 1 To ItijiDataCount
				ItijiData(i, 1) = ItijiData(i, 1) + WX
				ItijiData(i, 3) = ItijiData(i, 3) + WX
				ItijiData(i, 2) = ItijiData(i, 2) + WY
				ItijiData(i, 4) = ItijiData(i, 4) + WY


				' Under WorkStyle 5 in floor modes 0, 6 and 10, the new rows get fresh group ids
				' in column 9: Kaku4Count for types 2, 10 and 21, and Kaku3Count for type 5.
				If (WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10) And WorkStyle = 5 Then
					If ItijiData(i, 0) = 2 Or ItijiData(i, 0) = 10 Or ItijiData(i, 0) = 21 Then
						ItijiData(i, 9) = Kaku4Count
					ElseIf ItijiData(i, 0) = 5 Then
						ItijiData(i, 9) = Kaku3Count
					End If

				End If
				' Columns 0 to 38 are copied into the rows after the current LineCount, and
				' LineCount is advanced once, after the loop.
				For j = 0 To 38
					CadData(LineCount + i, j) = ItijiData(i, j)
				Next
			Next
			LineCount = LineCount + ItijiDataCount

			戻るToolStripMenuItem.Enabled = True
			ToolStrip戻る.Enabled = True
			ToolStrip1.Enabled = True
			HozonCHK = True
			drawFlag = False
			IdoHukusyaChk = False
			' Floor modes 0, 6 and 10 prompt for a floor; the others prompt for a line.
			If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10 Then
				ToolStripStatusLabel1.Text = "床を指定"
			Else
				ToolStripStatusLabel1.Text = "線分を指定"
			End If

			' Appended wall rows are processed by DataSeiri with KabeJuhukuChk set only for the
			' duration of that call.
			If WorkSentakuSyile = 1 Then
				KabeJuhukuChk = True
				DataSeiri()
				KabeJuhukuChk = False
			End If
		End If

		' Common exit for every branch that did not return early: the joint-result flag is
		' cleared, the screen is redrawn and the panel is hidden.
		SetugoKekkaKeisanCHK = False
		Call GamenSaihyoji()
		Panel属性移動.Visible = False
	End Sub


#End Region

End Class
