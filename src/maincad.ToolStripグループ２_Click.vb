' Handles the drawing window's toolbar buttons for opening a file, redisplay, undo, standard zoom,
' zoom steps, area zoom and panning, choosing the action by the button's Tag. Zoom and pan change
' the shared view state scaleFactor and GentenX/GentenY. From these come w, h and the view's left
' and top edges ShiftX/ShiftY in drawing units, so a drawing point x,y lands at pixel ((x -
' ShiftX)*scale, (ShiftY - y)*scale). When drawFlag is set, the preview points ptStart, ptTotyu,
' ptHukusya1/2 and ptSakuzu are recomputed or shifted so they stay on the same drawing positions.
' View-changing cases fall through to a common tail that clears ptEnd and redraws, while open,
' undo, area zoom, out-of-range steps and unknown tags return early.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class maincad
	Inherits System.Windows.Forms.Form
#Region "ツールバーと戻る様式"
	''' <summary>
	''' The action comes from sender.Tag, compared late-bound because Option Strict is Off, so each
	''' button's Tag must hold one of the numbers in the Select Case below.
	''' </summary>
	Private Sub ToolStripグループ２_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip開く.Click, ToolStrip再表示.Click, ToolStrip標準.Click, ToolStrip戻る.Click, ToolStrip拡大２.Click, ToolStrip縮小.Click, ToolStrip拡大１.Click, ToolStrip上移動.Click, ToolStrip下移動.Click, ToolStrip左移動.Click, ToolStrip右移動.Click
		Dim i As Integer
		Dim j As Integer
		Dim k As Integer
		Dim m As Integer
		Dim o As Integer
		Dim p, q As Integer
		Dim WorkX, WorkY As Single
		Dim sTYPE As Integer
		Dim noval As Integer
		Dim WorkScale As Double
		Dim ShiftX As Integer
		Dim ShiftY As Integer
		
		' The scale before this click; zoom cases restore it when a step leaves the allowed range,
		' and WorkStyle 35 divides by it to remove the old scale.
		WorkScale = scaleFactor
		WorkX = 0
		WorkY = 0
		
		' Left and top edges of the current view in drawing units, from the w and h left by the
		' last view change. Example: a board 600 px wide at scale 0.03 gives w 20000, so with
		' GentenX 0 the left edge is -10000 and drawing x 0 sits at (0+10000)*0.03 = 300 px, the
		' board centre.
		ShiftX = Int(-w / 2 - w * GentenX)
		ShiftY = Int(h / 2 + h * GentenY)
		' Converts ptStart back to drawing units under the old view, before any case changes scale
		' or origin, so the zoom cases can place it again at the same drawing position; this
		' inverts pixel = (x - ShiftX)*scale and pixel = (ShiftY - y)*scale.
		WorkX = (ptStart.X / scaleFactor) + ShiftX 'x
		WorkY = (-ptStart.Y / scaleFactor) + ShiftY 'Y
		' For WorkStyle 35, cases 7, 8 and 9 divide the construction points by the old scale,
		' WorkScale, and multiply them by the new scale. CInt rounds to whole drawing units, e.g.
		' 20 px at 0.03 becomes 667.
		' A count of 2 means only points 0 and 1 are in use, and 3 means points 0 to 2. Any
		' other count treats all four as live.
		
		Select Case sender.tag
			Case 2 '開く 
				' Opening is refused while HojoHensyu is above zero. Timer2 is stopped across the
				' load and restarted afterward only when JidoHozonChk is True, and TimerHozonChk
				' and HozonTime are reset to False and 0.
				If HojoHensyu > 0 Then Exit Sub
				Timer2.Enabled = False
				ListBox7.Visible = False
				FileChk = 1
				読込操作()
				If JidoHozonChk = True Then
					Timer2.Enabled = True
				Else
					Timer2.Enabled = False
				End If
				TimerHozonChk = False
				HozonTime = 0
				' Returns without the common redraw at the end.
				Exit Sub
			Case 5 ' 再表示
				
				Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
				' Changes no scale or origin; this case only falls through to the common redraw
				' below.
				IdoHyojiChk = True
				
			Case 6 ' 戻る
				前に戻る()
				Exit Sub
				
			Case 7 '標準
				Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
				' Standard scale depends on HyojunBairitu: 1 gives 0.005 + 0.023 = 0.028, and 0
				' gives 0.023. Resetting both origin offsets to 0 puts drawing (0,0) at the board
				' centre.
				scaleFactor = (HyojunBairitu * 0.005) + 0.023
				GentenX = 0
				GentenY = 0
				' Preview points hold pixel values for the old view, so each WorkStyle rebuilds
				' its own points from stored drawing coordinates. w and h are recomputed first
				' because ShiftX and ShiftY depend on them.
				If drawFlag = True Then
					w = main_bord.Width
					h = main_bord.Height
					w = Int(w / scaleFactor)
					h = Int(h / scaleFactor)
					ShiftX = Int(-w / 2 - w * GentenX)
					ShiftY = Int(h / 2 + h * GentenY)
					If WorkStyle = 7 Then
						' With Sankaku 0, ptStart and ptTotyu both sit on vertex 0; with 1,
						' ptTotyu stays on vertex 0 and ptStart moves to vertex 1; other values
						' leave both unchanged. ptTotyu is held in screen coordinates via
						' PointToScreen, ptStart in board client coordinates.
						If Sankaku = 0 Then
							ptStart.X = (SankakuX(0) - ShiftX) * scaleFactor
							ptStart.Y = (ShiftY - SankakuY(0)) * scaleFactor
							ptTotyu.X = (SankakuX(0) - ShiftX) * scaleFactor
							ptTotyu.Y = (ShiftY - SankakuY(0)) * scaleFactor
							ptTotyu = main_bord.PointToScreen(ptTotyu)
						ElseIf Sankaku = 1 Then 
							ptTotyu.X = (SankakuX(0) - ShiftX) * scaleFactor
							ptTotyu.Y = (ShiftY - SankakuY(0)) * scaleFactor
							ptTotyu = main_bord.PointToScreen(ptTotyu)
							ptStart.X = (SankakuX(1) - ShiftX) * scaleFactor
							ptStart.Y = (ShiftY - SankakuY(1)) * scaleFactor
						End If
					ElseIf WorkStyle = 5 Or WorkStyle = 6 Then 
						
						' Each ItijiData row holds a segment, columns 1-2 one end and 3-4 the
						' other, written to ptSakuzu(2r-2) and (2r-1), so row 3 fills indices 4
						' and 5. These are offsets from PX1/PY1 times the scale with Y negated,
						' not board positions. Val turns non-numeric text into 0.
						If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
							' For WorkSentakuSyile 0 or 6 the row count is fixed: 4 rows (ptSakuzu
							' 0 to 7) when SutiNyurokuData(16) is 0, otherwise 3 rows (0 to 5).
							If SutiNyurokuData(16) = 0 Then
								For i = 1 To 4
									ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
									ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
									ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
									ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
								Next i
							Else
								For j = 1 To 3
									ptSakuzu(j * 2 - 2).X = Int((Val(ItijiData(j, 1)) - PX1) * scaleFactor)
									ptSakuzu(j * 2 - 2).Y = -Int((Val(ItijiData(j, 2)) - PY1) * scaleFactor)
									ptSakuzu(j * 2 - 1).X = Int((Val(ItijiData(j, 3)) - PX1) * scaleFactor)
									ptSakuzu(j * 2 - 1).Y = -Int((Val(ItijiData(j, 4)) - PY1) * scaleFactor)
								Next j
							End If
						Else
							' Other selections use ItijiDataCount rows; with 0 the loop does
							' nothing and ptSakuzu keeps its old values. ptSakuzu needs at least
							' 2*ItijiDataCount elements.
							For k = 1 To ItijiDataCount
								ptSakuzu(k * 2 - 2).X = Int((Val(ItijiData(k, 1)) - PX1) * scaleFactor)
								ptSakuzu(k * 2 - 2).Y = -Int((Val(ItijiData(k, 2)) - PY1) * scaleFactor)
								ptSakuzu(k * 2 - 1).X = Int((Val(ItijiData(k, 3)) - PX1) * scaleFactor)
								ptSakuzu(k * 2 - 1).Y = -Int((Val(ItijiData(k, 4)) - PY1) * scaleFactor)
							Next 
						End If
						' The anchor comes from the drawing position saved in WorkX/WorkY before
						' the scale changed.
						ptStart.X = (WorkX - ShiftX) * scaleFactor
						ptStart.Y = (ShiftY - WorkY) * scaleFactor
					ElseIf WorkStyle = 18 Then 
						' Places both ends of CadData row WorkLine, columns 1-4 as x1, y1, x2, y2,
						' and converts each to screen coordinates.
						ptHukusya1.X = Int((Val(CadData(WorkLine, 1)) - ShiftX) * scaleFactor)
						ptHukusya1.Y = Int((ShiftY - Val(CadData(WorkLine, 2))) * scaleFactor)
						ptHukusya1 = main_bord.PointToScreen(ptHukusya1)
						
						ptHukusya2.X = Int((Val(CadData(WorkLine, 3)) - ShiftX) * scaleFactor)
						ptHukusya2.Y = Int((ShiftY - Val(CadData(WorkLine, 4))) * scaleFactor)
						ptHukusya2 = main_bord.PointToScreen(ptHukusya2)
					ElseIf WorkStyle = 31 Then 
						' ptTotyu stays on polygon vertex 1 and ptStart on the last vertex, index
						' TakakuCount - 1, so TakakuCount must be at least 1 here.
						ptTotyu.X = (TakakuX(1) - ShiftX) * scaleFactor
						ptTotyu.Y = (ShiftY - TakakuY(1)) * scaleFactor
						ptTotyu = main_bord.PointToScreen(ptTotyu)
						ptStart.X = (TakakuX(TakakuCount - 1) - ShiftX) * scaleFactor
						ptStart.Y = (ShiftY - TakakuY(TakakuCount - 1)) * scaleFactor
					ElseIf WorkStyle = 35 Then 
						ptSakuzu(0).X = CInt(ptSakuzu(0).X / WorkScale) * scaleFactor
						ptSakuzu(0).Y = CInt(ptSakuzu(0).Y / WorkScale) * scaleFactor
						ptSakuzu(1).X = CInt(ptSakuzu(1).X / WorkScale) * scaleFactor
						ptSakuzu(1).Y = CInt(ptSakuzu(1).Y / WorkScale) * scaleFactor
						If SutiNyurokuDataCount <> 2 Then
							ptSakuzu(2).X = CInt(ptSakuzu(2).X / WorkScale) * scaleFactor
							ptSakuzu(2).Y = CInt(ptSakuzu(2).Y / WorkScale) * scaleFactor
							If SutiNyurokuDataCount <> 3 Then
								ptSakuzu(3).X = CInt(ptSakuzu(3).X / WorkScale) * scaleFactor
								ptSakuzu(3).Y = CInt(ptSakuzu(3).Y / WorkScale) * scaleFactor
							End If
						End If
					Else
						' Every other WorkStyle only needs ptStart.
						ptStart.X = (WorkX - ShiftX) * scaleFactor
						ptStart.Y = (ShiftY - WorkY) * scaleFactor
					End If
				End If
				' Only the standard view re-enables the area zoom button.
				ToolStrip拡大２.Enabled = True
				
				IdoHyojiChk = True
			Case 8 ' +
				
				Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
				' IdoKakuninCHK reverses both zoom buttons: when True, "+" raises the scale by
				' 0.005 and "-" lowers it; when False they swap. A step above 0.08 or below 0.01
				' restores WorkScale and returns without redraw. Example: 0.028 becomes 0.033.
				If IdoKakuninCHK = True Then
					scaleFactor = scaleFactor + 0.005F
					If scaleFactor > 0.08 Then
						scaleFactor = WorkScale
						Exit Sub
					End If
				Else
					scaleFactor = scaleFactor - 0.005F
					If scaleFactor < 0.01 Then
						scaleFactor = WorkScale
						Exit Sub
					End If
				End If
				' Same recomputation as the standard view, but GentenX/GentenY are kept, so the
				' view zooms about its current centre rather than drawing (0,0).
				If drawFlag = True Then
					w = main_bord.Width
					h = main_bord.Height
					w = Int(w / scaleFactor)
					h = Int(h / scaleFactor)
					ShiftX = Int(-w / 2 - w * GentenX)
					ShiftY = Int(h / 2 + h * GentenY)
					If WorkStyle = 7 Then
						If Sankaku = 0 Then
							ptStart.X = (SankakuX(0) - ShiftX) * scaleFactor
							ptStart.Y = (ShiftY - SankakuY(0)) * scaleFactor
							ptTotyu.X = (SankakuX(0) - ShiftX) * scaleFactor
							ptTotyu.Y = (ShiftY - SankakuY(0)) * scaleFactor
							ptTotyu = main_bord.PointToScreen(ptTotyu)
						ElseIf Sankaku = 1 Then 
							ptTotyu.X = (SankakuX(0) - ShiftX) * scaleFactor
							ptTotyu.Y = (ShiftY - SankakuY(0)) * scaleFactor
							ptTotyu = main_bord.PointToScreen(ptTotyu)
							ptStart.X = (SankakuX(1) - ShiftX) * scaleFactor
							ptStart.Y = (ShiftY - SankakuY(1)) * scaleFactor
						End If
					ElseIf WorkStyle = 5 Or WorkStyle = 6 Then 
						
						If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
							If SutiNyurokuData(16) = 0 Then
								For m = 1 To 4
									ptSakuzu(m * 2 - 2).X = Int((Val(ItijiData(m, 1)) - PX1) * scaleFactor)
									ptSakuzu(m * 2 - 2).Y = -Int((Val(ItijiData(m, 2)) - PY1) * scaleFactor)
									ptSakuzu(m * 2 - 1).X = Int((Val(ItijiData(m, 3)) - PX1) * scaleFactor)
									ptSakuzu(m * 2 - 1).Y = -Int((Val(ItijiData(m, 4)) - PY1) * scaleFactor)
								Next m
							Else
								For o = 1 To 3
									ptSakuzu(o * 2 - 2).X = Int((Val(ItijiData(o, 1)) - PX1) * scaleFactor)
									ptSakuzu(o * 2 - 2).Y = -Int((Val(ItijiData(o, 2)) - PY1) * scaleFactor)
									ptSakuzu(o * 2 - 1).X = Int((Val(ItijiData(o, 3)) - PX1) * scaleFactor)
									ptSakuzu(o * 2 - 1).Y = -Int((Val(ItijiData(o, 4)) - PY1) * scaleFactor)
								Next o
							End If
						Else
							For p = 1 To ItijiDataCount
								ptSakuzu(p * 2 - 2).X = Int((Val(ItijiData(p, 1)) - PX1) * scaleFactor)
								ptSakuzu(p * 2 - 2).Y = -Int((Val(ItijiData(p, 2)) - PY1) * scaleFactor)
								ptSakuzu(p * 2 - 1).X = Int((Val(ItijiData(p, 3)) - PX1) * scaleFactor)
								ptSakuzu(p * 2 - 1).Y = -Int((Val(ItijiData(p, 4)) - PY1) * scaleFactor)
							Next p
						End If
						ptStart.X = (WorkX - ShiftX) * scaleFactor
						ptStart.Y = (ShiftY - WorkY) * scaleFactor
					ElseIf WorkStyle = 18 Then 
						ptHukusya1.X = Int((Val(CadData(WorkLine, 1)) - ShiftX) * scaleFactor)
						ptHukusya1.Y = Int((ShiftY - Val(CadData(WorkLine, 2))) * scaleFactor)
						ptHukusya1 = main_bord.PointToScreen(ptHukusya1)
						
						ptHukusya2.X = Int((Val(CadData(WorkLine, 3)) - ShiftX) * scaleFactor)
						ptHukusya2.Y = Int((ShiftY - Val(CadData(WorkLine, 4))) * scaleFactor)
						ptHukusya2 = main_bord.PointToScreen(ptHukusya2)
					ElseIf WorkStyle = 31 Then 
						ptTotyu.X = (TakakuX(1) - ShiftX) * scaleFactor
						ptTotyu.Y = (ShiftY - TakakuY(1)) * scaleFactor
						ptTotyu = main_bord.PointToScreen(ptTotyu)
						ptStart.X = (TakakuX(TakakuCount - 1) - ShiftX) * scaleFactor
						ptStart.Y = (ShiftY - TakakuY(TakakuCount - 1)) * scaleFactor
					ElseIf WorkStyle = 35 Then 
						ptSakuzu(0).X = CInt(ptSakuzu(0).X / WorkScale) * scaleFactor
						ptSakuzu(0).Y = CInt(ptSakuzu(0).Y / WorkScale) * scaleFactor
						ptSakuzu(1).X = CInt(ptSakuzu(1).X / WorkScale) * scaleFactor
						ptSakuzu(1).Y = CInt(ptSakuzu(1).Y / WorkScale) * scaleFactor
						If SutiNyurokuDataCount <> 2 Then
							ptSakuzu(2).X = CInt(ptSakuzu(2).X / WorkScale) * scaleFactor
							ptSakuzu(2).Y = CInt(ptSakuzu(2).Y / WorkScale) * scaleFactor
							If SutiNyurokuDataCount <> 3 Then
								ptSakuzu(3).X = CInt(ptSakuzu(3).X / WorkScale) * scaleFactor
								ptSakuzu(3).Y = CInt(ptSakuzu(3).Y / WorkScale) * scaleFactor
							End If
						End If
					Else
						ptStart.X = (WorkX - ShiftX) * scaleFactor
						ptStart.Y = (ShiftY - WorkY) * scaleFactor
					End If
				End If
				IdoHyojiChk = True
				
				
			Case 9 ' - 
				
				Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
				
				' Mirror of case 8: with IdoKakuninCHK True this lowers the scale.
				If IdoKakuninCHK = True Then
					scaleFactor = scaleFactor - 0.005F
					If scaleFactor < 0.01 Then
						scaleFactor = WorkScale
						Exit Sub
					End If
				Else
					scaleFactor = scaleFactor + 0.005F
					If scaleFactor > 0.08 Then
						scaleFactor = WorkScale
						Exit Sub
					End If
				End If
				' Same per-WorkStyle recomputation as cases 7 and 8; a change to one copy must be
				' made in all three.
				If drawFlag = True Then
					w = main_bord.Width
					h = main_bord.Height
					w = Int(w / scaleFactor)
					h = Int(h / scaleFactor)
					
					ShiftX = Int(-w / 2 - w * GentenX)
					ShiftY = Int(h / 2 + h * GentenY)
					
					
					If WorkStyle = 7 Then
						If Sankaku = 0 Then
							ptStart.X = (SankakuX(0) - ShiftX) * scaleFactor
							ptStart.Y = (ShiftY - SankakuY(0)) * scaleFactor
							ptTotyu.X = (SankakuX(0) - ShiftX) * scaleFactor
							ptTotyu.Y = (ShiftY - SankakuY(0)) * scaleFactor
							ptTotyu = main_bord.PointToScreen(ptTotyu)
						ElseIf Sankaku = 1 Then 
							ptTotyu.X = (SankakuX(0) - ShiftX) * scaleFactor
							ptTotyu.Y = (ShiftY - SankakuY(0)) * scaleFactor
							ptTotyu = main_bord.PointToScreen(ptTotyu)
							ptStart.X = (SankakuX(1) - ShiftX) * scaleFactor
							ptStart.Y = (ShiftY - SankakuY(1)) * scaleFactor
						End If
					ElseIf WorkStyle = 5 Or WorkStyle = 6 Then 
						
						If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
							If SutiNyurokuData(16) = 0 Then
								For q = 1 To 4
									ptSakuzu(q * 2 - 2).X = Int((Val(ItijiData(q, 1)) - PX1) * scaleFactor)
									ptSakuzu(q * 2 - 2).Y = -Int((Val(ItijiData(q, 2)) - PY1) * scaleFactor)
									ptSakuzu(q * 2 - 1).X = Int((Val(ItijiData(q, 3)) - PX1) * scaleFactor)
									ptSakuzu(q * 2 - 1).Y = -Int((Val(ItijiData(q, 4)) - PY1) * scaleFactor)
								Next q
							Else
								For sTYPE = 1 To 3
									ptSakuzu(sTYPE * 2 - 2).X = Int((Val(ItijiData(sTYPE, 1)) - PX1) * scaleFactor)
									ptSakuzu(sTYPE * 2 - 2).Y = -Int((Val(ItijiData(sTYPE, 2)) - PY1) * scaleFactor)
									ptSakuzu(sTYPE * 2 - 1).X = Int((Val(ItijiData(sTYPE, 3)) - PX1) * scaleFactor)
									ptSakuzu(sTYPE * 2 - 1).Y = -Int((Val(ItijiData(sTYPE, 4)) - PY1) * scaleFactor)
								Next sTYPE
							End If
						Else
							For noval = 1 To ItijiDataCount
								ptSakuzu(noval * 2 - 2).X = Int((Val(ItijiData(noval, 1)) - PX1) * scaleFactor)
								ptSakuzu(noval * 2 - 2).Y = -Int((Val(ItijiData(noval, 2)) - PY1) * scaleFactor)
								ptSakuzu(noval * 2 - 1).X = Int((Val(ItijiData(noval, 3)) - PX1) * scaleFactor)
								ptSakuzu(noval * 2 - 1).Y = -Int((Val(ItijiData(noval, 4)) - PY1) * scaleFactor)
							Next noval
						End If
						ptStart.X = (WorkX - ShiftX) * scaleFactor
						ptStart.Y = (ShiftY - WorkY) * scaleFactor
					ElseIf WorkStyle = 18 Then 
						ptHukusya1.X = Int((Val(CadData(WorkLine, 1)) - ShiftX) * scaleFactor)
						ptHukusya1.Y = Int((ShiftY - Val(CadData(WorkLine, 2))) * scaleFactor)
						ptHukusya1 = main_bord.PointToScreen(ptHukusya1)
						
						ptHukusya2.X = Int((Val(CadData(WorkLine, 3)) - ShiftX) * scaleFactor)
						ptHukusya2.Y = Int((ShiftY - Val(CadData(WorkLine, 4))) * scaleFactor)
						ptHukusya2 = main_bord.PointToScreen(ptHukusya2)
					ElseIf WorkStyle = 31 Then 
						ptTotyu.X = (TakakuX(1) - ShiftX) * scaleFactor
						ptTotyu.Y = (ShiftY - TakakuY(1)) * scaleFactor
						ptTotyu = main_bord.PointToScreen(ptTotyu)
						ptStart.X = (TakakuX(TakakuCount - 1) - ShiftX) * scaleFactor
						ptStart.Y = (ShiftY - TakakuY(TakakuCount - 1)) * scaleFactor
					ElseIf WorkStyle = 35 Then 
						ptSakuzu(0).X = CInt(ptSakuzu(0).X / WorkScale) * scaleFactor
						ptSakuzu(0).Y = CInt(ptSakuzu(0).Y / WorkScale) * scaleFactor
						ptSakuzu(1).X = CInt(ptSakuzu(1).X / WorkScale) * scaleFactor
						ptSakuzu(1).Y = CInt(ptSakuzu(1).Y / WorkScale) * scaleFactor
						If SutiNyurokuDataCount <> 2 Then
							ptSakuzu(2).X = CInt(ptSakuzu(2).X / WorkScale) * scaleFactor
							ptSakuzu(2).Y = CInt(ptSakuzu(2).Y / WorkScale) * scaleFactor
							If SutiNyurokuDataCount <> 3 Then
								ptSakuzu(3).X = CInt(ptSakuzu(3).X / WorkScale) * scaleFactor
								ptSakuzu(3).Y = CInt(ptSakuzu(3).Y / WorkScale) * scaleFactor
							End If
						End If
					Else
						ptStart.X = (WorkX - ShiftX) * scaleFactor
						ptStart.Y = (ShiftY - WorkY) * scaleFactor
					End If
				End If
				
				IdoHyojiChk = True
				
			Case 10 ' 拡大ボタン
				' Arms area zoom by checking the button and disabling GroupBox1, GroupBox2,
				' List室名一覧 and ToolStrip1, then returns without redraw; this method never
				' re-enables those four.
				ToolStrip拡大２.Checked = True
				GroupBox1.Enabled = False
				GroupBox2.Enabled = False
				List室名一覧.Enabled = False
				ToolStrip1.Enabled = False
				Exit Sub
			Case 11 ' 上移動
				
				Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
				' Each pan step moves the origin by a tenth of the view: 0.1 on GentenY changes
				' ShiftY by 0.1*h drawing units, which moves every pixel Y by about
				' 0.1*main_bord.Height, so preview points are shifted by that pixel amount instead
				' of being recomputed.
				If IdoKakuninCHK = True Then
					GentenY = GentenY + 0.1
					h = Int(main_bord.Height / scaleFactor)
					' Keeps the top edge ShiftY at or below 60000 drawing units; a step past it is
					' undone with no redraw. Example: height 600 at 0.03 gives h 20000, so the top
					' edge 10000 + 20000*GentenY passes 60000 once GentenY exceeds 2.5.
					If Int(h / 2 + h * GentenY) > 60000 Then
						GentenY = GentenY - 0.1
						Exit Sub
					End If
					If drawFlag = True Then
						' ptTotyu and the ptHukusya points are in screen coordinates and ptStart
						' in client coordinates, but a pure translation moves both by the same
						' pixel count.
						ptStart.Y = ptStart.Y + (main_bord.Height * 0.1)
						ptTotyu.Y = ptTotyu.Y + (main_bord.Height * 0.1)
						ptHukusya1.Y = ptHukusya1.Y + (main_bord.Height * 0.1)
						ptHukusya2.Y = ptHukusya2.Y + (main_bord.Height * 0.1)
					End If
				Else
					GentenY = GentenY - 0.1
					h = Int(main_bord.Height / scaleFactor)
					' The bottom edge, ShiftY - h, must stay at or above -60000.
					If Int(-h / 2 + h * GentenY) < -60000 Then
						GentenY = GentenY + 0.1
						Exit Sub
					End If
					If drawFlag = True Then
						ptStart.Y = ptStart.Y - (main_bord.Height * 0.1)
						ptTotyu.Y = ptTotyu.Y - (main_bord.Height * 0.1)
						ptHukusya1.Y = ptHukusya1.Y - (main_bord.Height * 0.1)
						ptHukusya2.Y = ptHukusya2.Y - (main_bord.Height * 0.1)
					End If
				End If
				
				IdoHyojiChk = True
			Case 12 ' 下移動
				
				Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
				' Opposite of case 11 for each IdoKakuninCHK value, with the same limits on top
				' and bottom edges.
				If IdoKakuninCHK = True Then
					GentenY = GentenY - 0.1
					h = Int(main_bord.Height / scaleFactor)
					If Int(-h / 2 + h * GentenY) < -60000 Then
						GentenY = GentenY + 0.1
						Exit Sub
					End If
					If drawFlag = True Then
						ptStart.Y = ptStart.Y - (main_bord.Height * 0.1)
						ptTotyu.Y = ptTotyu.Y - (main_bord.Height * 0.1)
						ptHukusya1.Y = ptHukusya1.Y - (main_bord.Height * 0.1)
						ptHukusya2.Y = ptHukusya2.Y - (main_bord.Height * 0.1)
					End If
				Else
					GentenY = GentenY + 0.1
					h = Int(main_bord.Height / scaleFactor)
					If Int(h / 2 + h * GentenY) > 60000 Then
						GentenY = GentenY - 0.1
						Exit Sub
					End If
					If drawFlag = True Then
						ptStart.Y = ptStart.Y + (main_bord.Height * 0.1)
						ptTotyu.Y = ptTotyu.Y + (main_bord.Height * 0.1)
						ptHukusya1.Y = ptHukusya1.Y + (main_bord.Height * 0.1)
						ptHukusya2.Y = ptHukusya2.Y + (main_bord.Height * 0.1)
					End If
				End If
				
				IdoHyojiChk = True
			Case 13 ' 左移動
				
				Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
				' Adding 0.1 to GentenX lowers ShiftX by 0.1*w, moving content right by about a
				' tenth of the board width. The left edge ShiftX must stay at or above -60000 and
				' the right edge, ShiftX + w, at or below 60000.
				If IdoKakuninCHK = True Then
					GentenX = GentenX + 0.1
					w = Int(main_bord.Width / scaleFactor)
					If Int(-w / 2 - w * GentenX) < -60000 Then
						GentenX = GentenX - 0.1
						Exit Sub
					End If
					If drawFlag = True Then
						ptStart.X = ptStart.X + (main_bord.Width * 0.1)
						ptTotyu.X = ptTotyu.X + (main_bord.Width * 0.1)
						ptHukusya1.X = ptHukusya1.X + (main_bord.Width * 0.1)
						ptHukusya2.X = ptHukusya2.X + (main_bord.Width * 0.1)
					End If
				Else
					GentenX = GentenX - 0.1
					w = Int(main_bord.Width / scaleFactor)
					If Int(w / 2 - w * GentenX) > 60000 Then
						GentenX = GentenX + 0.1
						Exit Sub
					End If
					If drawFlag = True Then
						ptStart.X = ptStart.X - (main_bord.Width * 0.1)
						ptTotyu.X = ptTotyu.X - (main_bord.Width * 0.1)
						ptHukusya1.X = ptHukusya1.X - (main_bord.Width * 0.1)
						ptHukusya2.X = ptHukusya2.X - (main_bord.Width * 0.1)
					End If
				End If
				
				IdoHyojiChk = True
			Case 14 ' 右移動
				
				Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
				' Opposite of case 13 for each IdoKakuninCHK value.
				If IdoKakuninCHK = True Then
					GentenX = GentenX - 0.1
					w = Int(main_bord.Width / scaleFactor)
					If Int(w / 2 - w * GentenX) > 60000 Then
						GentenX = GentenX + 0.1
						Exit Sub
					End If
					If drawFlag = True Then
						ptStart.X = ptStart.X - (main_bord.Width * 0.1)
						ptTotyu.X = ptTotyu.X - (main_bord.Width * 0.1)
						ptHukusya1.X = ptHukusya1.X - (main_bord.Width * 0.1)
						ptHukusya2.X = ptHukusya2.X - (main_bord.Width * 0.1)
					End If
				Else
					GentenX = GentenX + 0.1
					w = Int(main_bord.Width / scaleFactor)
					If Int(-w / 2 - w * GentenX) < -60000 Then
						GentenX = GentenX - 0.1
						Exit Sub
					End If
					If drawFlag = True Then
						ptStart.X = ptStart.X + (main_bord.Width * 0.1)
						ptTotyu.X = ptTotyu.X + (main_bord.Width * 0.1)
						ptHukusya1.X = ptHukusya1.X + (main_bord.Width * 0.1)
						ptHukusya2.X = ptHukusya2.X + (main_bord.Width * 0.1)
					End If
				End If
				
				IdoHyojiChk = True
			' Any other Tag value, including an unset one, does nothing.
			Case Else
				Exit Sub
		End Select
		
		' The previous end point was in pixels of the old view; setting it to -500000 puts it far
		' outside the board until it is set again.
		ptEnd.X = -500000
		ptEnd.Y = -500000
		
		' With JikuHyoji 0 the normal redraw runs first, then TakakuLine for WorkStyle 31, or
		' SankakuLine for WorkStyle 7 with Sankaku 1, draws over the refreshed screen; any other
		' JikuHyoji uses JikuGamenHyoji alone.
		If JikuHyoji = 0 Then
			GamenSaihyoji()
			If WorkStyle = 31 Then
				TakakuLine()
			ElseIf WorkStyle = 7 Then 
				If Sankaku = 1 Then
					SankakuLine()
				End If
			End If
		Else
			JikuGamenHyoji()
		End If
		
		
		' IdoHyojiChk stays True only while the redraw calls above run; clearing it and restoring
		' the default cursor ends the operation.
		IdoHyojiChk = False
		Cursor.Current = System.Windows.Forms.Cursors.Default
		
	End Sub
#End Region
End Class
