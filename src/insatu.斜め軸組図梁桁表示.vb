' Draws, for printing, the beam and girder outlines and the axis-line labels of one oblique
' framing elevation onto a supplied Graphics. It reads the form's shared layout arrays rather than
' parameters. NanameSinData(NTori, 0) picks the direction: 3 uses the X spans XWidth1/XWidth2 and
' the X axis lines, and 4 uses the Y equivalents. Any other value draws nothing but still runs the
' closing transform steps. Rectangles are drawn in the caller's coordinates, then y is flipped so
' the labels read upright. Further scale and translate calls follow, so the Graphics transform is
' left changed for whatever the caller draws next.
Option Strict Off
Option Explicit On
Imports System.Threading
Imports System.Drawing
Imports System.Drawing.Drawing2D
Partial Public Class insatu
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Each beam rectangle runs from 50 units left of a start coordinate to 50 units right of an
	''' end coordinate. For example, XWidth1 = (1000, 4000) gives X = 950 and Width = |950 − 4050| =
	''' 3100.
	''' </summary>
	Private Sub 斜め軸組図梁桁表示(ByVal g As System.Drawing.Graphics)
		Dim i As Integer, Font大きさ As Single
		Dim Font As System.Drawing.Font
		Dim 斜め軸組図文字用ブラシ As System.Drawing.SolidBrush
		Dim 梁桁ペン As System.Drawing.Pen
		Dim 斜め軸組図文字用ポイント(2) As System.Drawing.Point
		Dim 梁桁枠 As System.Drawing.Rectangle
		Dim fx() As Single
		梁桁ペン = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
		斜め軸組図文字用ブラシ = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
		Font大きさ = 9
		Font = New System.Drawing.Font(InsatuFont, Font大きさ, System.Drawing.FontStyle.Regular)
		Dim SizeX, SizeY As Single
		Dim drawFormat As New System.Drawing.StringFormat()
		Dim textSize As System.Drawing.SizeF
		Dim Moji As String
		' DAN is fixed at 0, so the direction comes from column 0 of NanameSinData and the axis
		' positions from SinData columns 1 (X) and 2 (Y).
		Const DAN As Integer = 0
		斜め軸組図文字用ポイント(0) = New System.Drawing.Point(-3000, -3000)
		斜め軸組図文字用ポイント(1) = New System.Drawing.Point(-1000, -3000)
		斜め軸組図文字用ポイント(2) = New System.Drawing.Point(-2500, -500)
		Dim P() As System.Drawing.Point = 斜め軸組図文字用ポイント
		ReDim fx(4)
		Moji = ""
		梁桁ペン.Dispose()
		' In each branch the pen is blue for colour printing and black otherwise, and 20 units
		' wide.
		If NanameSinData(NTori, DAN) = 3 Then
			If Checkカラー印刷.Checked = True Then
				梁桁ペン = New System.Drawing.Pen(Brushes.Blue)
			Else
				梁桁ペン = New System.Drawing.Pen(Brushes.Black)
			End If
			梁桁ペン.Width = 20
			' Nothing is drawn when both ends coincide. Otherwise a thin band at y 400 (height
			' 100) always comes with the 300-high band at y 3000.
			If XWidth1(0) <> XWidth1(1) Then
				梁桁枠.X = Int(XWidth1(0) - 50)
				梁桁枠.Y = 400
				梁桁枠.Width = Int(Math.Abs(XWidth1(0) - 50 - (XWidth1(1) + 50)))
				梁桁枠.Height = 100
				g.DrawRectangle(梁桁ペン, 梁桁枠)
				' Kaidate 0 is handled as a single storey, so the 3000-level band uses only the
				' first-floor span.
				If Kaidate = 0 Then
					梁桁枠.X = Int(XWidth1(0) - 50)
					梁桁枠.Y = 3000
					梁桁枠.Width = Int(Math.Abs(XWidth1(0) - 50 - (XWidth1(1) + 50)))
					梁桁枠.Height = 300
					g.DrawRectangle(梁桁ペン, 梁桁枠)
				Else '二階建ての場合
					If XWidth2(0) <> XWidth2(1) Then
						' The four tests run in order and the first match wins. Together they make
						' the band cover the outer extent of both floors, taking each end from
						' whichever floor reaches farther. SakuzuGosa acts as a tolerance, so
						' near-equal ends use the lower floor's value. If no test matches, no band
						' is drawn at this height.
						If (XWidth1(0) < (XWidth2(0) + SakuzuGosa)) And (XWidth1(1) > (XWidth2(1) - SakuzuGosa)) Then
							'上階より広い場合
							梁桁枠.X = Int(XWidth1(0) - 50)
							梁桁枠.Y = 3000
							梁桁枠.Width = Int(Math.Abs(XWidth1(0) - 50 - (XWidth1(1) + 50)))
							梁桁枠.Height = 300
							g.DrawRectangle(梁桁ペン, 梁桁枠)
						ElseIf (XWidth2(0) < (XWidth1(0) + SakuzuGosa)) And (XWidth1(1) > (XWidth2(1) - SakuzuGosa)) Then
							'上階より狭い場合
							梁桁枠.X = Int(XWidth2(0) - 50)
							梁桁枠.Y = 3000
							梁桁枠.Width = Int(Math.Abs(XWidth2(0) - 50 - (XWidth1(1) + 50)))
							梁桁枠.Height = 300
							g.DrawRectangle(梁桁ペン, 梁桁枠)
						ElseIf (XWidth1(0) < (XWidth2(0) + SakuzuGosa)) And (XWidth2(1) > (XWidth1(1) - SakuzuGosa)) Then
							'上階より広い場合
							梁桁枠.X = Int(XWidth1(0) - 50)
							梁桁枠.Y = 3000
							梁桁枠.Width = Int(Math.Abs(XWidth1(0) - 50 - (XWidth2(1) + 50))) 'XWidth2(1)まで
							梁桁枠.Height = 300
							g.DrawRectangle(梁桁ペン, 梁桁枠)
						ElseIf (XWidth2(0) < (XWidth1(0) + SakuzuGosa)) And (XWidth2(1) > (XWidth1(1) - SakuzuGosa)) Then
							'上階より狭い場合
							梁桁枠.X = Int(XWidth2(0) - 50)
							梁桁枠.Y = 3000
							梁桁枠.Width = Int(Math.Abs(XWidth2(0) - 50 - (XWidth2(1) + 50))) 'XWidth2(1)まで
							梁桁枠.Height = 300
							g.DrawRectangle(梁桁ペン, 梁桁枠)
						End If
					Else '二階の間口２がない場合
						梁桁枠.X = Int(XWidth1(0) - 50)
						梁桁枠.Y = 3000
						梁桁枠.Width = Int(Math.Abs(XWidth1(0) - 50 - (XWidth1(1) + 50)))
						梁桁枠.Height = 300
						g.DrawRectangle(梁桁ペン, 梁桁枠)
					End If
				End If
			Else
			End If
		ElseIf NanameSinData(NTori, DAN) = 4 Then
			If Checkカラー印刷.Checked = True Then
				梁桁ペン = New System.Drawing.Pen(Brushes.Blue)
			Else
				梁桁ペン = New System.Drawing.Pen(Brushes.Black)
			End If
			梁桁ペン.Width = 20
			' Same layout as the X branch, but with the YWidth1/YWidth2 spans.
			If YWidth1(0) <> YWidth1(1) Then
				梁桁枠.X = Int(YWidth1(0) - 50)
				梁桁枠.Y = 400
				梁桁枠.Width = Int(Math.Abs(YWidth1(0) - 50 - (YWidth1(1) + 50)))
				梁桁枠.Height = 100
				g.DrawRectangle(梁桁ペン, 梁桁枠)
				If Kaidate = 0 Then
					梁桁枠.X = Int(YWidth1(0) - 50)
					梁桁枠.Y = 3000
					梁桁枠.Width = Int(Math.Abs(YWidth1(0) - 50 - (YWidth1(1) + 50)))
					梁桁枠.Height = 300
					g.DrawRectangle(梁桁ペン, 梁桁枠)
				Else '二階建ての場合
					If YWidth2(0) <> YWidth2(1) Then
						If (YWidth1(0) < (YWidth2(0) + SakuzuGosa)) And (YWidth1(1) > (YWidth2(1) - SakuzuGosa)) Then
							'上階より広い場合
							梁桁枠.X = Int(YWidth1(0) - 50)
							梁桁枠.Y = 3000
							梁桁枠.Width = Int(Math.Abs(YWidth1(0) - 50 - (YWidth1(1) + 50)))
							梁桁枠.Height = 300
							g.DrawRectangle(梁桁ペン, 梁桁枠)
						ElseIf (YWidth2(0) < (YWidth1(0) + SakuzuGosa)) And (YWidth1(1) > (YWidth2(1) - SakuzuGosa)) Then
							'上階より狭い場合
							梁桁枠.X = Int(YWidth2(0) - 50)
							梁桁枠.Y = 3000
							梁桁枠.Width = Int(Math.Abs(YWidth2(0) - 50 - (YWidth1(1) + 50)))
							梁桁枠.Height = 300
							g.DrawRectangle(梁桁ペン, 梁桁枠)
						ElseIf (YWidth1(0) < (YWidth2(0) + SakuzuGosa)) And (YWidth2(1) > (YWidth1(1) - SakuzuGosa)) Then
							'上階より広い場合
							梁桁枠.X = Int(YWidth1(0) - 50)
							梁桁枠.Y = 3000
							梁桁枠.Width = Int(Math.Abs(YWidth1(0) - 50 - (YWidth2(1) + 50))) 'YWidth2(1)まで
							梁桁枠.Height = 300
							g.DrawRectangle(梁桁ペン, 梁桁枠)
						ElseIf (YWidth2(0) < (YWidth1(0) + SakuzuGosa)) And (YWidth2(1) > (YWidth1(1) - SakuzuGosa)) Then
							'上階より狭い場合
							梁桁枠.X = Int(YWidth2(0) - 50)
							梁桁枠.Y = 3000
							梁桁枠.Width = Int(Math.Abs(YWidth2(0) - 50 - (YWidth2(1) + 50))) 'YWidth2(1)まで
							梁桁枠.Height = 300
							g.DrawRectangle(梁桁ペン, 梁桁枠)
						End If
					Else
						梁桁枠.X = Int(YWidth1(0) - 50)
						梁桁枠.Y = 3000
						梁桁枠.Width = Int(Math.Abs(YWidth1(0) - 50 - (YWidth1(1) + 50)))
						梁桁枠.Height = 300
						g.DrawRectangle(梁桁ペン, 梁桁枠)
					End If
				End If
			Else
			End If
		End If
		梁桁ペン.Dispose()
		' For two storeys, another band at y 6000 shows the second floor's own span, drawn only
		' when its two ends differ.
		If Kaidate = 0 Then
		ElseIf NanameSinData(NTori, DAN) = 3 Then
			If Checkカラー印刷.Checked = True Then
				梁桁ペン = New System.Drawing.Pen(Brushes.Blue)
			Else
				梁桁ペン = New System.Drawing.Pen(Brushes.Black)
			End If
			梁桁ペン.Width = 20
			If XWidth2(0) <> XWidth2(1) Then
				梁桁枠.X = Int(XWidth2(0) - 50)
				梁桁枠.Y = 3000 + 3000
				梁桁枠.Width = Int(Math.Abs(XWidth2(0) - 50 - (XWidth2(1) + 50))) 'XWidth2(1)まで
				梁桁枠.Height = 300
				g.DrawRectangle(梁桁ペン, 梁桁枠)
			End If
		ElseIf NanameSinData(NTori, DAN) = 4 Then
			If Checkカラー印刷.Checked = True Then
				梁桁ペン = New System.Drawing.Pen(Brushes.Blue)
			Else
				梁桁ペン = New System.Drawing.Pen(Brushes.Black)
			End If
			梁桁ペン.Width = 20
			If YWidth2(0) <> YWidth2(1) Then
				梁桁枠.X = Int(YWidth2(0) - 50)
				梁桁枠.Y = 3000 + 3000
				梁桁枠.Width = Int(Math.Abs(YWidth2(0) - 50 - (YWidth2(1) + 50))) 'YWidth2(1)まで
				梁桁枠.Height = 300
				g.DrawRectangle(梁桁ペン, 梁桁枠)
			End If
		End If
		' Size 1000 suits the large world coordinates used above.
		Font大きさ = 1000
		Font.Dispose()
		' Only this exact font name maps to the proportional gothic; any other font falls back to
		' the proportional mincho.
		If InsatuFont = "ＭＳ ゴシック" Then
			Font = New System.Drawing.Font("ＭＳ Ｐゴシック", Font大きさ, System.Drawing.FontStyle.Regular)
		Else
			Font = New System.Drawing.Font("ＭＳ Ｐ明朝", Font大きさ, System.Drawing.FontStyle.Regular)
		End If
		' Flips y so the labels come out upright. The flip after the labels must stay paired with this one.
		g.ScaleTransform(1, -1)
		'軸名文字
		If NanameSinData(NTori, DAN) = 3 Then
			' Only lines whose SinData column 0 is 1 (X lines) are labelled here.
			For i = 1 To SinCount Step 1
				If SinData(i, 0) = 1 Then
					If Checkカラー印刷.Checked = True Then
						' With colour printing, type 9 in column 7 gives green and type 2 gives
						' red. Any other type keeps the colour the previous label left, starting
						' from black.
						If SinData(i, 7) = 9 Then
							斜め軸組図文字用ブラシ.Dispose()
							斜め軸組図文字用ブラシ = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 125, 0)))
						End If
						If SinData(i, 7) = 2 Then
							斜め軸組図文字用ブラシ.Dispose()
							斜め軸組図文字用ブラシ = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
						End If
					Else
						斜め軸組図文字用ブラシ.Dispose()
						斜め軸組図文字用ブラシ = New System.Drawing.SolidBrush(Color.Black)
					End If
					' With free-form names on, column 18 is used and "0" means no label. The
					' default menu gives "X" plus the number in column 9. Otherwise XJikumei
					' selects the prefixed form, the bare number, or a converted name.
					If maincad.任意軸名ToolStripMenuItem.Checked Then
						If SinData(i, 18) = "0" Then '0はない
							W = ""
						Else
							W = SinData(i, 18)
						End If
					ElseIf maincad.デフォルトToolStripMenuItem.Checked Then
						W = "X" & SinData(i, 9)
					Else
						If XJikumei = 0 Then
							W = "X" & SinData(i, 9)
						ElseIf XJikumei = 3 Then
							W = SinData(i, 9)
						Else
							' The conversion works through shared fields: the direction and number
							' are set before JikumeiHenko, and the result is read from JikuNameHen
							' afterwards.
							JikumeiHoko = 1
							JikumeiSuji = SinData(i, 9)
							JikumeiHenko()
							W = JikuNameHen
						End If
					End If
					' Text is measured against a 2000-unit layout width.
					textSize = g.MeasureString(W, Font, 2000, drawFormat)
					' Centres the text on the axis position plus 30. For example, position 2000
					' with a measured width of 600 gives SizeX = 2030 − 300 = 1730. The y value
					' depends only on GridBairitu, so all labels share one row.
					SizeX = Int(Val(SinData(i, DAN + 1)) + 30) - System.Math.Round(textSize.Width / 2, 0) 'センタリング
					SizeY = 2 / GridBairitu
					g.DrawString(W, Font, 斜め軸組図文字用ブラシ, SizeX, SizeY)
				End If
			Next
		ElseIf NanameSinData(NTori, DAN) = 4 Then
			' Mirrors the X labelling, using lines with column 0 equal to 2, positions from column
			' 2 and a "Y" prefix.
			For i = 1 To SinCount Step 1
				If SinData(i, 0) = 2 Then
					If Checkカラー印刷.Checked = True Then
						If SinData(i, 7) = 9 Then
							斜め軸組図文字用ブラシ.Dispose()
							斜め軸組図文字用ブラシ = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 125, 0)))
						End If
						If SinData(i, 7) = 2 Then
							斜め軸組図文字用ブラシ.Dispose()
							斜め軸組図文字用ブラシ = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
						End If
					Else
						斜め軸組図文字用ブラシ.Dispose()
						斜め軸組図文字用ブラシ = New System.Drawing.SolidBrush(Color.Black)
					End If
					If maincad.任意軸名ToolStripMenuItem.Checked Then
						If SinData(i, 18) = "0" Then '0はない
							W = ""
						Else
							W = SinData(i, 18)
						End If
					ElseIf maincad.デフォルトToolStripMenuItem.Checked Then
						W = "Y" & SinData(i, 9)
					Else
						If YJikumei = 0 Then
							W = "Y" & SinData(i, 9)
						ElseIf YJikumei = 3 Then
							W = SinData(i, 9)
						Else
							JikumeiHoko = 2
							JikumeiSuji = SinData(i, 9)
							JikumeiHenko()
							W = JikuNameHen
						End If
					End If
					textSize = g.MeasureString(W, Font, 2000, drawFormat)
					SizeX = Int(Val(SinData(i, DAN + 2)) + 30) - System.Math.Round(textSize.Width / 2, 0) 'センタリング
					SizeY = 2 / GridBairitu
					g.DrawString(W, Font, 斜め軸組図文字用ブラシ, SizeX, SizeY)
				End If
			Next
		End If
		' This second flip returns y to the orientation used for the rectangles. The following
		' calls then scale by 1/GridBairitu with another y flip and shift left by half of PrWidth.
		g.ScaleTransform(1, -1)
		g.ScaleTransform(1 / GridBairitu, -1 / GridBairitu)
		' The vertical shift depends on print mode. Small printing uses 50 or 185 plus PTop
		' depending on SyuturyokuHoko; otherwise it uses 85 plus PTop.
		If SmollPrint = 1 Then
			If SyuturyokuHoko = 1 Then
				g.TranslateTransform(-PrWidth / 2, -50 - PTop)
			Else
				g.TranslateTransform(-PrWidth / 2, -185 - PTop)
			End If
		Else
			g.TranslateTransform(-PrWidth / 2, -85 - PTop)
		End If
		梁桁ペン.Dispose()
		斜め軸組図文字用ブラシ.Dispose()
		' The pen, brush and font created here are released before returning, while the Graphics
		' stays with the caller.
		Font.Dispose()
		Thread.Sleep(100) '印刷待たない場合暴走する
		System.Windows.Forms.Application.DoEvents() '暴走対策
	End Sub
End Class
