' Applies the values entered on the zokuseihensyu form to the shared drawing data when either of
' its two buttons is clicked, or closes the form when the button tagged 1 is clicked. One handler
' reads the global selection state (WorkSentakuSyile, WorkStyle, WWorkLine and the SentakuKaku
' counters) to choose a branch. It checks the form's text boxes, calls ZahyoHenko to turn the size
' fields into the WWork endpoints, and writes the results into rows of CadData, SutiNyurokuData or
' SinData. Branches that place a new shape fill ptSakuzu with scaled screen points, raise drawFlag
' and close the form. The batch edit also closes the form, while the other editing branches change
' rows in place and return with the form still open.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class zokuseihensyu
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "

	''' <summary>
	''' Both buttons share this handler and are told apart by their Tag: Tag 0 applies the edits,
	''' Tag 1 closes the form, and any other Tag does nothing. Because Option Strict is Off,
	''' sender.tag is resolved at run time and compared with the integer case labels.
	''' </summary>
	Private Sub Button属性設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button設定.Click, Button終了.Click
		Dim Kaiten As Single
		Dim i, t, j As Integer
		Dim JikuTuike As Double = 0
		' Kabeyuka holds reductions to the selected wall's stored values. Row 0 comes from the
		' outer facing height text and row 1 from the inner one. Column 0 is later subtracted from
		' CadData column 14 and column 1 from column 15. JikuTuike holds the height ratio that
		' scales them.
		Dim Kabeyuka(1, 1) As Double


		' Kaiten is the zoom multiplier applied to every ptSakuzu point: HyojiKakudairitu 1 to 5
		' maps to 1.0 to 2.0 in steps of 0.25, so level 3 gives 1.5. Any other level leaves it at
		' 0, which makes every computed screen point 0.
		Kaiten = 0.0
		If HyojiKakudairitu = 1 Then Kaiten = 1.0
		If HyojiKakudairitu = 2 Then Kaiten = 1.25
		If HyojiKakudairitu = 3 Then Kaiten = 1.5
		If HyojiKakudairitu = 4 Then Kaiten = 1.75
		If HyojiKakudairitu = 5 Then Kaiten = 2.0

		' Cleared on every click. Only the WorkSentakuSyile 3 branch sets it back to True, just
		' before it calls maincad.DokurituHashiraCHK.
		DokurituHenkoChk = False

		Select Case sender.tag
			Case 0
				' HozonCHK is raised as soon as the applying button is clicked, even if a check
				' below later exits early.
				HozonCHK = True

				' Batch edit. Every CadData row whose column 0 is 4 and column 7 is 5 receives
				' only the groups whose check boxes are ticked, so unticked attributes keep each
				' row's own values. This path skips the Exit Sub that ends the Else below and
				' reaches the WorkStyle 112 close at the end.
				If WorkSentakuSyile = 1 And WorkStyle = 112 Then
					For i = 1 To LineCount
						'屋根数量情報
						If CadData(i, 7) = 5 And CadData(i, 0) = 4 Then

							' The wall-type fields 9, 10, 13, 14 and 15 are copied from row
							' SentakukabeBango of KabeYoso. Column 9 stores the index plus one, so
							' index 0 is saved as 1.
							If Check壁番号.Checked = True Then
								CadData(i, 9) = SentakukabeBango + 1
								CadData(i, 10) = KabeYoso(SentakukabeBango, 16)

								CadData(i, 13) = KabeYoso(SentakukabeBango, 17)
								CadData(i, 14) = KabeYoso(SentakukabeBango, 6)
								CadData(i, 15) = KabeYoso(SentakukabeBango, 11)

							End If
							' Radio開口幅1 clears both columns 20 and 21 to 0. Otherwise column 20
							' gets 1 to 3 from the width radios and column 21 gets 1 or 2 from the
							' kind radios. If no radio of a set is checked, that column keeps its
							' old value.
							If Check開口低減の根拠.Checked = True Then
								If Radio開口幅1.Checked = True Then
									CadData(i, 20) = 0
									CadData(i, 21) = 0
								Else
									If Radio開口幅2.Checked = True Then
										CadData(i, 20) = 1
									ElseIf Radio開口幅3.Checked = True Then
										CadData(i, 20) = 2
									ElseIf Radio開口幅4.Checked = True Then
										CadData(i, 20) = 3
									End If
									If Radio開口種1.Checked = True Then
										CadData(i, 21) = 1
									ElseIf Radio開口種2.Checked = True Then
										CadData(i, 21) = 2
									End If
								End If
							End If
							' Column 16 takes the current W2SetugoNo, and column 25 records
							' Check接仕変改修 as 1 or 0.
							If Check接合部仕様.Checked = True Then
								CadData(i, 16) = W2SetugoNo
								If Check接仕変改修.Checked = True Then
									CadData(i, 25) = 1 '改修
								Else
									CadData(i, 25) = 0
								End If
							End If
							If Check基礎仕様.Checked = True Then
								' The radio choice counts only when Kaisu is 1. On any other
								' floor, column 23 is forced to 1 and column 26 to 0, whatever the
								' form shows.
								If Kaisu = 1 Then
									If Radio基仕変1.Checked = True Then
										CadData(i, 23) = 1
									ElseIf Radio基仕変2.Checked = True Then
										CadData(i, 23) = 2
									ElseIf Radio基仕変3.Checked = True Then
										CadData(i, 23) = 3
									End If

									If Check基仕変改修.Checked = True Then
										CadData(i, 26) = 1 '改修
									Else
										CadData(i, 26) = 0
									End If
								Else

									CadData(i, 23) = 1
									CadData(i, 26) = 0
								End If
							End If
							' The groups below are applied only when TaiShindan is 2. For other
							' values they are ignored even if ticked.
							If TaiShindan = 2 Then
								'劣化度
								If Check劣化程度.Checked = True Then
									If Radio劣変1.Checked = True Then
										CadData(i, 18) = 1
									ElseIf Radio劣変2.Checked = True Then
										CadData(i, 18) = 2
									ElseIf Radio劣変3.Checked = True Then
										CadData(i, 18) = 3
									End If

									If Check劣変改修.Checked = True Then
										CadData(i, 24) = 1 '改修
									Else
										CadData(i, 24) = 0
									End If
								End If

								If Check壁内法高.Checked = True Then
									' A height below 1, including blank text where Val returns 0,
									' is replaced by 3. The text box is rewritten as "3.000" so
									' the form shows what was stored, while a value such as 2.4 is
									' kept as entered.
									If Val(Text壁内法高.Text) < 1 Then
										CadData(i, 32) = 3
										Text壁内法高.Text = "3.000"
									Else
										CadData(i, 32) = Val(Text壁内法高.Text)
									End If
								End If

								If Check外面材要素高.Checked = True Then
									' Blank text stores 0. Any other text goes through Val, so
									' "2.4m" stores 2.4 and text starting with a letter stores 0.
									If Text外面材要素高.Text = "" Then
										CadData(i, 35) = 0
									Else
										CadData(i, 35) = Val(Text外面材要素高.Text)
									End If
								End If
								If Check内面材要素高.Checked = True Then
									If Text内面材要素高.Text = "" Then
										CadData(i, 36) = 0
									Else
										CadData(i, 36) = Val(Text内面材要素高.Text)
									End If
								End If
							End If
						End If
					Next i

				Else
					' Single-member edit of row WWorkLine. Before ZahyoHenko runs, the length plus
					' the change along the member's direction code (column 12) must be positive;
					' codes other than 1 and 2 skip this check. For example, an X length of 2.0
					' with a change of -2.0 sums to 0, and the click is refused with a warning.
					If WWorkLine <> 0 And WorkSentakuSyile = 1 And WorkStyle <> 35 Then
						'調査計画時、部材入力
						If CadData(WWorkLine, 12) = 1 Then
							'方向チェック
							If Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text) <= 0 Then
								MessageBox.Show("長さが、０以下なので、処理できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
								Exit Sub
							End If
						ElseIf CadData(WWorkLine, 12) = 2 Then
							If Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text) <= 0 Then
								MessageBox.Show("長さが、０以下なので、処理できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
								Exit Sub
							End If
						End If

						' ZahyoHenko leaves the new endpoints in WWork, ordered x1, x2, y1, y2.
						' Everything below reads them from there.
						ZahyoHenko()

						'筋かい方向チェック変更==============================================
						'壁部材
						If CadData(WWorkLine, 0) = 4 Then
							' CadData stores endpoints as x1, y1, x2, y2, so WWork's order is
							' rearranged here. Adding 0.1 to the tenths before truncating absorbs
							' floating error just below a tenth: 3.64 gives Int(36.5)/10 = 3.6,
							' and 3.69 gives Int(37.0)/10 = 3.7.
							CadData(WWorkLine, 1) = Int(WWork(0) * 10 + 0.1) / 10
							CadData(WWorkLine, 2) = Int(WWork(2) * 10 + 0.1) / 10
							CadData(WWorkLine, 3) = Int(WWork(1) * 10 + 0.1) / 10
							CadData(WWorkLine, 4) = Int(WWork(3) * 10 + 0.1) / 10

							' The direction code is taken from the unrounded endpoints. It is 1
							' when both y values are equal and 2 when both x values are equal.
							' Otherwise it is 3 if the x span is at least the y span, and 4 if
							' not. From (0,0) to (3,1) the spans are 3 and 1, giving 3.
							If WWork(2) = WWork(3) Then
								CadData(WWorkLine, 12) = 1
							ElseIf WWork(0) = WWork(1) Then
								CadData(WWorkLine, 12) = 2
							Else
								If Math.Abs(WWork(0) - WWork(1)) >= Math.Abs(WWork(2) - WWork(3)) Then
									CadData(WWorkLine, 12) = 3
								Else
									CadData(WWorkLine, 12) = 4
								End If
							End If

							KabeColor = CadData(WWorkLine, 7)

							' Column 9 holds the wall-type index plus one. The facing-height
							' reduction further down reads KabeYoso at column 9 minus one, which
							' is SentakukabeBango again. Columns 14 and 15 set just below are
							' later overwritten by the reduced values.
							CadData(WWorkLine, 9) = SentakukabeBango + 1
							CadData(WWorkLine, 14) = KabeYoso(SentakukabeBango, 6)
							CadData(WWorkLine, 15) = KabeYoso(SentakukabeBango, 11)

							CadData(WWorkLine, 16) = W2SetugoNo

							CadData(WWorkLine, 10) = KabeYoso(SentakukabeBango, 16)

							' When the row already holds 2, 5 or 8, a new KabeYoso value of 1, 4
							' or 7 is stored as 2, 5 or 8 instead, which keeps the row's variant.
							' Any other value is stored as is. For example, a row at 2 that
							' receives 4 becomes 5.
							If CadData(WWorkLine, 13) = 2 Or CadData(WWorkLine, 13) = 5 Or CadData(WWorkLine, 13) = 8 Then
								'正常なし　で、正常あり筋かいの場合、変更しない
								If (KabeYoso(SentakukabeBango, 17) = 1) Then
									CadData(WWorkLine, 13) = 2
								ElseIf (KabeYoso(SentakukabeBango, 17) = 4) Then
									CadData(WWorkLine, 13) = 5
								ElseIf (KabeYoso(SentakukabeBango, 17) = 7) Then
									CadData(WWorkLine, 13) = 8
								Else
									CadData(WWorkLine, 13) = KabeYoso(SentakukabeBango, 17)
								End If
							Else
								CadData(WWorkLine, 13) = KabeYoso(SentakukabeBango, 17)
							End If

							' Unlike the batch path, the single edit applies every group without
							' consulting check boxes. A set with no checked radio leaves its
							' column unchanged.
							If Radio劣変1.Checked = True Then
								CadData(WWorkLine, 18) = 1
							ElseIf Radio劣変2.Checked = True Then
								CadData(WWorkLine, 18) = 2
							ElseIf Radio劣変3.Checked = True Then
								CadData(WWorkLine, 18) = 3
							End If
							If Radio開口幅1.Checked = True Then
								CadData(WWorkLine, 20) = 0
								CadData(WWorkLine, 21) = 0
							Else
								If Radio開口幅2.Checked = True Then
									CadData(WWorkLine, 20) = 1
								ElseIf Radio開口幅3.Checked = True Then
									CadData(WWorkLine, 20) = 2
								ElseIf Radio開口幅4.Checked = True Then
									CadData(WWorkLine, 20) = 3
								End If


								If Radio開口種1.Checked = True Then
									CadData(WWorkLine, 21) = 1
								ElseIf Radio開口種2.Checked = True Then
									CadData(WWorkLine, 21) = 2
								End If
							End If

							' Columns 23 and 26 follow their radio and check box only on floor 1.
							' On other floors they are set to 1 and 0.
							If Kaisu = 1 Then
								If Radio基仕変1.Checked = True Then
									CadData(WWorkLine, 23) = 1
								ElseIf Radio基仕変2.Checked = True Then
									CadData(WWorkLine, 23) = 2
								ElseIf Radio基仕変3.Checked = True Then
									CadData(WWorkLine, 23) = 3
								End If
							Else
								CadData(WWorkLine, 23) = 1
							End If

							' Columns 24 and 25 take the current state of their check boxes as 1
							' or 0.
							If Check劣変改修.Checked = True Then
								CadData(WWorkLine, 24) = 1
							Else
								CadData(WWorkLine, 24) = 0
							End If
							If Check接仕変改修.Checked = True Then
								CadData(WWorkLine, 25) = 1
							Else
								CadData(WWorkLine, 25) = 0
							End If
							If Kaisu = 1 Then
								If Check基仕変改修.Checked = True Then
									CadData(WWorkLine, 26) = 1
								Else
									CadData(WWorkLine, 26) = 0
								End If
							Else
								CadData(WWorkLine, 26) = 0
							End If
							' The same height rule as in the batch path applies: a value below 1
							' becomes 3, and the text box is reset to "3.000".
							If Val(Text壁内法高.Text) < 1 Then
								CadData(WWorkLine, 32) = 3
								Text壁内法高.Text = "3.000"
							Else
								CadData(WWorkLine, 32) = Val(Text壁内法高.Text)
							End If
							'表示固定 外面材要素高などの処理==================
							Kabeyuka(0, 0) = 0
							' All four reductions start at 0, so a wall with blank or low facing
							' heights keeps its full KabeYoso values.
							Kabeyuka(0, 1) = 0
							Kabeyuka(1, 0) = 0
							Kabeyuka(1, 1) = 0
							If Text外面材要素高.Text = "" Then
								CadData(WWorkLine, 35) = 0
							Else
								CadData(WWorkLine, 35) = Val(Text外面材要素高.Text)
								' A reduction applies only when the inner height is at least 1,
								' the facing height is below it, and their ratio exceeds 0.7.
								' JikuTuike is that ratio times 0.9, truncated to three decimals:
								' 2.4 over 3.0 is 0.8, giving 0.72. Column 0 becomes KabeYoso
								' column 3 times 0.28, truncated to two decimals, so 2.5 gives
								' Fix(70.01)/100 = 0.7, where the added 0.01 absorbs floating
								' error. Column 1 becomes KabeYoso column 8 times 0.28, truncated
								' to a whole number.
								If Val(Text壁内法高.Text) >= 1 And Val(Text外面材要素高.Text) < Val(Text壁内法高.Text) Then
									If Val(Text外面材要素高.Text) / Val(Text壁内法高.Text) > 0.7 Then
										JikuTuike = Fix(Val(Text外面材要素高.Text) / Val(Text壁内法高.Text) * 0.9 * 1000) / 1000
										Kabeyuka(0, 0) = Fix(Val(KabeYoso(CadData(WWorkLine, 9) - 1, 3)) * (1 - JikuTuike) * 100 + 0.01) / 100
										Kabeyuka(0, 1) = Fix(Val(KabeYoso(CadData(WWorkLine, 9) - 1, 8)) * (1 - JikuTuike) + 0.01)
									End If
								End If
							End If

							If Text内面材要素高.Text = "" Then
								CadData(WWorkLine, 36) = 0
							Else
								CadData(WWorkLine, 36) = Val(Text内面材要素高.Text)
								' The inner facing height follows the same rule, using KabeYoso
								' columns 5 and 10, and fills row 1 of Kabeyuka. JikuTuike is
								' recomputed, so the outer result does not carry over.
								If Val(Text壁内法高.Text) >= 1 And Val(Text内面材要素高.Text) < Val(Text壁内法高.Text) Then
									If Val(Text内面材要素高.Text) / Val(Text壁内法高.Text) > 0.7 Then
										JikuTuike = Fix(Val(Text内面材要素高.Text) / Val(Text壁内法高.Text) * 0.9 * 1000) / 1000
										Kabeyuka(1, 0) = Fix(Val(KabeYoso(CadData(WWorkLine, 9) - 1, 5)) * (1 - JikuTuike) * 100 + 0.01) / 100
										Kabeyuka(1, 1) = Fix(Val(KabeYoso(CadData(WWorkLine, 9) - 1, 10)) * (1 - JikuTuike) + 0.01)
									End If
								End If
							End If
							' Columns 14 and 15 are rewritten as the KabeYoso value minus both
							' facing reductions; with no reductions they equal the values set
							' earlier. For example, a column 6 value of 5.0 with an outer
							' reduction of 0.7 and no inner one stores 4.3.
							CadData(WWorkLine, 14) = Val(KabeYoso(CadData(WWorkLine, 9) - 1, 6)) - Val(Kabeyuka(0, 0)) - Val(Kabeyuka(1, 0))
							CadData(WWorkLine, 15) = Val(KabeYoso(CadData(WWorkLine, 9) - 1, 11)) - Val(Kabeyuka(0, 1)) - Val(Kabeyuka(1, 1))

							' Columns 27 to 29 are written only while Panel耐震Con is enabled. A
							' blank combo stores -1; otherwise the text before the first space is
							' stored. Each non-empty entry needs that space: without it, InStr
							' returns 0 and Strings.Left rejects the length of -1 with an
							' exception.
							If Panel耐震Con.Enabled = True Then
								'耐震テーブルームの追加
								If Combo耐震Ｃｏｎ１.Text = "" Then
									CadData(WWorkLine, 27) = -1
								Else
									CadData(WWorkLine, 27) = Strings.Left(Combo耐震Ｃｏｎ１.Text, InStr(Combo耐震Ｃｏｎ１.Text, " ") - 1)
								End If
								If Combo耐震Ｃｏｎ２.Text = "" Then
									CadData(WWorkLine, 28) = -1
								ElseIf Strings.Left(Combo耐震Ｃｏｎ２.Text, InStr(Combo耐震Ｃｏｎ２.Text, " ") - 1) = "6W" Then
									CadData(WWorkLine, 28) = 51
								ElseIf Strings.Left(Combo耐震Ｃｏｎ２.Text, InStr(Combo耐震Ｃｏｎ２.Text, " ") - 1) = "7W" Then
									CadData(WWorkLine, 28) = 52
								ElseIf Strings.Left(Combo耐震Ｃｏｎ２.Text, InStr(Combo耐震Ｃｏｎ２.Text, " ") - 1) = "8W" Then
									CadData(WWorkLine, 28) = 53
								ElseIf Strings.Left(Combo耐震Ｃｏｎ２.Text, InStr(Combo耐震Ｃｏｎ２.Text, " ") - 1) = "9W" Then
									CadData(WWorkLine, 28) = 54
								ElseIf Strings.Left(Combo耐震Ｃｏｎ２.Text, InStr(Combo耐震Ｃｏｎ２.Text, " ") - 1) = "10W" Then
									CadData(WWorkLine, 28) = 55
								ElseIf Strings.Left(Combo耐震Ｃｏｎ２.Text, InStr(Combo耐震Ｃｏｎ２.Text, " ") - 1) = "11W" Then
									CadData(WWorkLine, 28) = 56
								ElseIf Strings.Left(Combo耐震Ｃｏｎ２.Text, InStr(Combo耐震Ｃｏｎ２.Text, " ") - 1) = "12W" Then
									CadData(WWorkLine, 28) = 57
								ElseIf Strings.Left(Combo耐震Ｃｏｎ２.Text, InStr(Combo耐震Ｃｏｎ２.Text, " ") - 1) = "13W" Then
									CadData(WWorkLine, 28) = 58
								ElseIf Strings.Left(Combo耐震Ｃｏｎ２.Text, InStr(Combo耐震Ｃｏｎ２.Text, " ") - 1) = "14W" Then
									CadData(WWorkLine, 28) = 59
								Else
									CadData(WWorkLine, 28) = Strings.Left(Combo耐震Ｃｏｎ２.Text, InStr(Combo耐震Ｃｏｎ２.Text, " ") - 1)

								End If

								If Combo耐震Ｃｏｎ３.Text = "" Then
									CadData(WWorkLine, 29) = -1
								Else
									CadData(WWorkLine, 29) = Strings.Left(Combo耐震Ｃｏｎ３.Text, InStr(Combo耐震Ｃｏｎ３.Text, " ") - 1)
								End If
							End If
							'制震金具を金具配置情報に書き込みする
							For t = 1 To LineCount
								If CadData(t, 0) = 201 And CadData(t, 25) = CadData(WWorkLine, 11) Then
									CadData(t, 5) = Text制震金具1.Text
									CadData(t, 14) = Val(Text制震金具2.Text)
									If TaiShindan = 2 Then
										CadData(t, 15) = Val(Text制震金具3.Text)
									End If
									Exit For
								End If
							Next

						Else

							' Members other than walls only receive their rounded endpoints; their
							' attribute columns stay as they were.
							CadData(WWorkLine, 1) = Int(WWork(0) * 10 + 0.1) / 10
							CadData(WWorkLine, 2) = Int(WWork(2) * 10 + 0.1) / 10
							CadData(WWorkLine, 3) = Int(WWork(1) * 10 + 0.1) / 10
							CadData(WWorkLine, 4) = Int(WWork(3) * 10 + 0.1) / 10
						End If

						' With Radio筋かい変更有 chosen, column 13 swaps within the pairs 1 and 2, 4 and
						' 5, and 7 and 8; other values stay. For walls this runs after the
						' wall-type assignment, so a wall just set to 4 ends at 5.
						If Radio筋かい変更有.Checked = True Then
							If CadData(WWorkLine, 13) = 1 Then
								CadData(WWorkLine, 13) = 2
							ElseIf CadData(WWorkLine, 13) = 2 Then
								CadData(WWorkLine, 13) = 1
							ElseIf CadData(WWorkLine, 13) = 4 Then
								CadData(WWorkLine, 13) = 5
							ElseIf CadData(WWorkLine, 13) = 5 Then
								CadData(WWorkLine, 13) = 4
							ElseIf CadData(WWorkLine, 13) = 7 Then
								CadData(WWorkLine, 13) = 8
							ElseIf CadData(WWorkLine, 13) = 8 Then
								CadData(WWorkLine, 13) = 7
							End If
						End If

						' Resetting to Radio筋かい変更無 means a second click does not swap the
						' direction back.
						Radio筋かい変更無.Checked = True
						ZokuHenkoChk = True

						' The shared WWxx1, WWxx2, WWyy1 and WWyy2 fields take the new unrounded
						' endpoints, in WWork's x1, x2, y1, y2 order.
						WWxx1 = WWork(0)
						WWxx2 = WWork(1)
						WWyy1 = WWork(2)
						WWyy2 = WWork(3)

						Group大きさ.Visible = True
						Group基準座標.Visible = True

						耐力壁文字列検索2()

						' KabeMojiChk2 is read right after 耐力壁文字列検索2 returns. It decides whether
						' the direction group and its two radios stay usable for the next edit.
						If KabeMojiChk2 = True Then
							Group筋かい方向.Enabled = True
							Radio筋かい変更無.Enabled = True
							Radio筋かい変更有.Enabled = True
						Else
							Group筋かい方向.Enabled = False
						End If

					Else
						' Placing a new wall in WorkStyle 35. The length along the chosen
						' direction must be positive before anything is stored: SutiNyurokuData(0)
						' of 0 means X and 1 means Y.
						If WorkSentakuSyile = 1 And WorkStyle = 35 Then
							'スーパーフィルタリング のとき=========================================================================================

							If SutiNyurokuData(0) = 0 Then
								'チェック
								If Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text) <= 0 Then
									MessageBox.Show("長さが、０以下なので、処理できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
									Exit Sub
								End If
							ElseIf SutiNyurokuData(0) = 1 Then
								'チェック
								If Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text) <= 0 Then
									MessageBox.Show("長さが、０以下なので、処理できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
									Exit Sub
								End If
							End If

							' The changes are stored before ZahyoHenko runs and the lengths only
							' after it returns. The stored lengths are therefore the text box
							' values as they stand once ZahyoHenko has run.
							SutiNyurokuData(21) = Val(TextＸ方向増減.Text)
							SutiNyurokuData(22) = Val(TextＹ方向増減.Text)
							ZahyoHenko()
							SutiNyurokuData(3) = Val(TextＸ方向長.Text)
							SutiNyurokuData(4) = Val(TextＹ方向長.Text)
							' The index order differs from the CadData columns 24, 25 and 26:
							' Check劣変改修 goes to entry 25, Check接仕変改修 to entry 23, and Check基仕変改修
							' to entry 24.
							If Check劣変改修.Checked = True Then
								SutiNyurokuData(25) = 1
							Else
								SutiNyurokuData(25) = 0
							End If
							If Check接仕変改修.Checked = True Then
								SutiNyurokuData(23) = 1
							Else
								SutiNyurokuData(23) = 0
							End If
							If Check基仕変改修.Checked = True Then
								SutiNyurokuData(24) = 1
							Else
								SutiNyurokuData(24) = 0
							End If

							'壁内法高
							SutiNyurokuData(26) = Val(Text壁内法高.Text)
							SutiNyurokuData(27) = Val(Text外面材要素高.Text)
							SutiNyurokuData(28) = Val(Text内面材要素高.Text)

							' A wall of zero length along the selected direction is refused only
							' after the entries above have been written, so SutiNyurokuData keeps
							' those new values.
							If (RadioButtonＸ方向.Checked = True And WWork(0) = WWork(1)) Or (RadioButtonＹ方向.Checked = True And WWork(2) = WWork(3)) Then
								MessageBox.Show("壁の長さが　０　なので、入力できません。" & vbCr & vbCr & "確認してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
								Exit Sub
							End If
							' With rotation ticked, 回転値算定 runs first and the endpoints are read
							' from KaitenKeisan row 0 in the order x1, y1, x2, y2. This differs
							' from the WWork order used when rotation is off.
							If Check回転.Checked = True Then
								SutiNyurokuData(20) = 1
								'2016/12/19
								回転値算定()
								WWxx1 = KaitenKeisan(0, 0)
								WWyy1 = KaitenKeisan(0, 1)
								WWxx2 = KaitenKeisan(0, 2)
								WWyy2 = KaitenKeisan(0, 3)

							Else
								SutiNyurokuData(20) = 0
								WWxx1 = WWork(0)
								WWxx2 = WWork(1)
								WWyy1 = WWork(2)
								WWyy2 = WWork(3)
							End If

							' KabeColor is derived from the wall-type index. Below 10 it adds 10,
							' so index 3 gives 13; from 10 up it adds 40, so index 12 gives 52.
							If SentakukabeBango < 10 Then
								KabeColor = SentakukabeBango + 10
							Else
								KabeColor = SentakukabeBango + 40
							End If

							' Two points are handed over. Each is scaled by scaleFactor and
							' Kaiten, truncated to an integer, and has its Y negated. With
							' scaleFactor 100, Kaiten 1.5 and the point (2.0, 1.0), the screen
							' point is (300, -150).
							SutiNyurokuDataCount = 2

							ptSakuzu(0).X = Int(WWxx1 * scaleFactor * Kaiten)
							ptSakuzu(0).Y = -(Int(WWyy1 * scaleFactor * Kaiten))
							ptSakuzu(1).X = Int(WWxx2 * scaleFactor * Kaiten)
							ptSakuzu(1).Y = -(Int(WWyy2 * scaleFactor * Kaiten))

							' Every path that hands points over ends with the same four steps:
							' raise drawFlag, set ptEnd to -500000 in both coordinates, clear
							' SyuryoChk, then call Me.Close(). Keep them together when changing
							' any one path.
							drawFlag = True
							ptEnd.X = -500000
							ptEnd.Y = -500000
							SyuryoChk = False
							Me.Close()

							Exit Sub
						End If


						' Floor or room branch, which first checks the room name against Kaidate
						' and Kaisu. With Kaidate 0, "Bal", "OH" and "吹抜" are refused. "Bal" and
						' "OH" are also refused on Kaisu 2 when Kaidate is 1 and on Kaisu 3 when
						' Kaidate is 2. "吹抜" is refused on Kaisu 1 when Kaidate is 1 or 2.
						If WorkSentakuSyile = 0 Then

							'再改造==============================
							'床のおく    スーパーフィルタリングのときは設定を変更する
							Situmei = Combo部屋名.Text
							If Kaidate = 0 And (Situmei = "Bal" Or Situmei = "OH" Or Situmei = "吹抜") Then
								MessageBox.Show("平家建の場合、該当の部屋名は、入力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
								Exit Sub
							End If
							If Kaidate = 1 And Kaisu = 2 And (Situmei = "Bal" Or Situmei = "OH") Then
								MessageBox.Show("２階建の２階では、該当の部屋名は、入力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
								Exit Sub
							End If
							If Kaidate = 1 And Kaisu = 1 And Situmei = "吹抜" Then
								MessageBox.Show("２階建の１階では、該当の部屋名は、入力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
								Exit Sub
							End If

							If Kaidate = 2 And Kaisu = 3 And (Situmei = "Bal" Or Situmei = "OH") Then
								MessageBox.Show("３階建の３階では、該当の部屋名は、入力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
								Exit Sub
							End If

							If Kaidate = 2 And Kaisu = 1 And Situmei = "吹抜" Then
								MessageBox.Show("３階建の１階では、該当の部屋名は、入力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
								Exit Sub
							End If

							' Rows of type 1 are only moved: ZahyoHenko runs, the rounded
							' endpoints and the shared endpoints are stored, and the handler
							' returns without touching names or attributes.
							If CadData(WWorkLine, 0) = 1 Then
								ZahyoHenko()
								CadData(WWorkLine, 1) = Int(WWork(0) * 10 + 0.1) / 10
								CadData(WWorkLine, 2) = Int(WWork(2) * 10 + 0.1) / 10
								CadData(WWorkLine, 3) = Int(WWork(1) * 10 + 0.1) / 10
								CadData(WWorkLine, 4) = Int(WWork(3) * 10 + 0.1) / 10
								WWxx1 = WWork(0)
								WWxx2 = WWork(1)
								WWyy1 = WWork(2)
								WWyy2 = WWork(3)
								Exit Sub
							ElseIf SentakuKaku3Count <> 0 Or SentakuKaku4Count <> 0 And KaitenChk = True Then
								'何もしない
							Else
								'大きさチェック
								If Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text) <= 0 Or Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text) <= 0 Then
									MessageBox.Show("大きさが、０以下なので、処理できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
									Exit Sub
								End If

								If WorkStyle = 35 Then
									SutiNyurokuData(21) = Val(TextＸ方向増減.Text)
									SutiNyurokuData(22) = Val(TextＹ方向増減.Text)
								End If

								ZahyoHenko()
							End If

							' YukaZokuSei is set to 0, 1 or 2 from three radios; if none is
							' checked, it keeps its previous value.
							If WorkStyle <> 35 Then
								If Radio面積重心考慮有.Checked = True Then
									YukaZokuSei = 0
								End If
								If Radio面積考慮有重心考慮無.Checked = True Then
									YukaZokuSei = 1
								End If
								If Radio面積重心考慮無.Checked = True Then
									YukaZokuSei = 2
								End If

								i = 0

								' Unrotated rectangle. Its type-2 rows in group SentakuKaku4Count
								' on this floor, with column 11 equal to 0, are numbered in the
								' order found. The first becomes the vertical edge at x1, the
								' second the vertical edge at x2, the third the horizontal edge at
								' y1, and the fourth the horizontal edge at y2. A fifth match has
								' no case and reuses the fourth's endpoints. For WWork (0, 4, 0,
								' 3), the second match runs from (4, 0) to (4, 3).
								If SentakuKaku4Count > 0 And SentakuKaku3Count = 0 And Not KaitenChk Then
									For t = 1 To LineCount
										If CadData(t, 9) = SentakuKaku4Count And CadData(t, 0) = 2 And CadData(t, 8) = Kaisu And CadData(t, 11) = 0 Then
											i = i + 1
											Select Case i
												Case 1
													WWxx1 = WWork(0)
													WWxx2 = WWork(0)
													WWyy1 = WWork(2)
													WWyy2 = WWork(3)
												Case 2
													WWxx1 = WWork(1)
													WWxx2 = WWork(1)
													WWyy1 = WWork(2)
													WWyy2 = WWork(3)
												Case 3
													WWxx1 = WWork(0)
													WWxx2 = WWork(1)
													WWyy1 = WWork(2)
													WWyy2 = WWork(2)
												Case 4
													WWxx1 = WWork(0)
													WWxx2 = WWork(1)
													WWyy1 = WWork(3)
													WWyy2 = WWork(3)
											End Select
											CadData(t, 1) = Int(WWxx1 * 10 + 0.1) / 10
											CadData(t, 2) = Int(WWyy1 * 10 + 0.1) / 10
											CadData(t, 3) = Int(WWxx2 * 10 + 0.1) / 10
											CadData(t, 4) = Int(WWyy2 * 10 + 0.1) / 10
											' Column 5 takes the room name, column 14 the hide
											' flag as 1 or 0 (also copied to SitumeiHyoji), and
											' column 15 takes YukaZokuSei. The same three writes
											' repeat in each branch below.
											CadData(t, 5) = Combo部屋名.Text
											If Check部屋名非表示.Checked = True Then
												CadData(t, 14) = 1
												SitumeiHyoji = 1
											Else
												CadData(t, 14) = 0
												SitumeiHyoji = 0
											End If

											CadData(t, 15) = YukaZokuSei
										End If
									Next
									' The edge loop leaves WWxx and WWyy on the last edge written,
									' so they are reset here to the whole rectangle.
									WWxx1 = WWork(0)
									WWxx2 = WWork(1)
									WWyy1 = WWork(2)
									WWyy2 = WWork(3)

								ElseIf SentakuKaku4Count > 0 And SentakuKaku3Count = 0 And KaitenChk Then
									For t = 1 To LineCount
										If CadData(t, 9) = SentakuKaku4Count And CadData(t, 0) = 2 And CadData(t, 8) = Kaisu And CadData(t, 11) <> 0 Then
											CadData(t, 5) = Combo部屋名.Text
											If Check部屋名非表示.Checked = True Then
												CadData(t, 14) = 1
												SitumeiHyoji = 1
											Else
												CadData(t, 14) = 0
												SitumeiHyoji = 0
											End If

											CadData(t, 15) = YukaZokuSei
										End If
									Next
								ElseIf SentakuKaku4Count = 0 And SentakuKaku3Count > 0 Then
									For t = 1 To LineCount
										If CadData(t, 9) = SentakuKaku3Count And CadData(t, 0) = 5 And CadData(t, 8) = Kaisu Then
											CadData(t, 5) = Combo部屋名.Text
											If Check部屋名非表示.Checked = True Then
												CadData(t, 14) = 1
												SitumeiHyoji = 1
											Else
												CadData(t, 14) = 0
												SitumeiHyoji = 0
											End If

											CadData(t, 15) = YukaZokuSei
										End If
									Next
								End If
								Situmei = Combo部屋名.Text

							Else    'スーパーフィルタ所定部屋
								'同一面チェック
								If WWork(0) = WWork(1) Or WWork(2) = WWork(3) Then
									MessageBox.Show("床の大きさが　０　なので、入力できません。" & vbCr & vbCr & "確認してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

									Exit Sub
								End If
								' 回転値算定 runs before the rotation flag is stored, and only when
								' Check回転 is ticked.
								If Check回転.Checked = True Then
									回転値算定()
								End If
								If Check回転.Checked = True Then
									SutiNyurokuData(20) = 1
								Else
									SutiNyurokuData(20) = 0
								End If

								' RadioButton9 to RadioButton13 give SutiNyurokuData(16) the
								' values 0 to 4. That value decides below how many points are
								' handed over and which corners they are. With none checked, the
								' earlier value stays.
								If RadioButton9.Checked = True Then
									SutiNyurokuData(16) = 0
								End If
								If RadioButton10.Checked = True Then
									SutiNyurokuData(16) = 1
								End If
								If RadioButton11.Checked = True Then
									SutiNyurokuData(16) = 2
								End If
								If RadioButton12.Checked = True Then
									SutiNyurokuData(16) = 3
								End If
								If RadioButton13.Checked = True Then
									SutiNyurokuData(16) = 4
								End If

								SutiNyurokuData(7) = Val(TextＸ方向長.Text)
								SutiNyurokuData(8) = Val(TextＹ方向長.Text)
								SutiNyurokuData(9) = Combo部屋名.Text
								WWxx1 = WWork(0)
								WWxx2 = WWork(1)
								WWyy1 = WWork(2)
								WWyy2 = WWork(3)

								Situmei = Combo部屋名.Text
								If Check部屋名非表示.Checked = True Then
									SitumeiHyoji1 = 1
								Else
									SitumeiHyoji1 = 0
								End If
								' With SutiNyurokuData(17) nonzero, the points come from
								' SutiNyurokuZahyo rows. Value 0 hands over all four rows; 1 hands
								' over rows 0, 1 and 3; 2 hands over rows 0, 2 and 3; 3 hands over
								' rows 0 to 2; and 4 hands over rows 1 to 3.
								If SutiNyurokuData(17) <> 0 Then
									If SutiNyurokuData(16) = 0 Then
										SutiNyurokuDataCount = 4
										'中心線
										ptSakuzu(0).X = Int(SutiNyurokuZahyo(0, 0) * scaleFactor * Kaiten)
										ptSakuzu(0).Y = -(Int(SutiNyurokuZahyo(0, 1) * scaleFactor * Kaiten))
										ptSakuzu(1).X = Int(SutiNyurokuZahyo(1, 0) * scaleFactor * Kaiten)
										ptSakuzu(1).Y = -(Int(SutiNyurokuZahyo(1, 1) * scaleFactor * Kaiten))
										ptSakuzu(2).X = Int(SutiNyurokuZahyo(2, 0) * scaleFactor * Kaiten)
										ptSakuzu(2).Y = -(Int(SutiNyurokuZahyo(2, 1) * scaleFactor * Kaiten))
										ptSakuzu(3).X = Int(SutiNyurokuZahyo(3, 0) * scaleFactor * Kaiten)
										ptSakuzu(3).Y = -(Int(SutiNyurokuZahyo(3, 1) * scaleFactor * Kaiten))
									ElseIf SutiNyurokuData(16) = 1 Then
										'Y方向中央 
										SutiNyurokuDataCount = 3
										ptSakuzu(0).X = Int(SutiNyurokuZahyo(0, 0) * scaleFactor * Kaiten)
										ptSakuzu(0).Y = -(Int(SutiNyurokuZahyo(0, 1) * scaleFactor * Kaiten))
										ptSakuzu(1).X = Int(SutiNyurokuZahyo(1, 0) * scaleFactor * Kaiten)
										ptSakuzu(1).Y = -(Int(SutiNyurokuZahyo(1, 1) * scaleFactor * Kaiten))
										ptSakuzu(2).X = Int(SutiNyurokuZahyo(3, 0) * scaleFactor * Kaiten)
										ptSakuzu(2).Y = -(Int(SutiNyurokuZahyo(3, 1) * scaleFactor * Kaiten))
									ElseIf SutiNyurokuData(16) = 2 Then
										'Y方向オフセット（相対値）
										SutiNyurokuDataCount = 3
										ptSakuzu(0).X = Int(SutiNyurokuZahyo(0, 0) * scaleFactor * Kaiten)
										ptSakuzu(0).Y = -(Int(SutiNyurokuZahyo(0, 1) * scaleFactor * Kaiten))
										ptSakuzu(1).X = Int(SutiNyurokuZahyo(2, 0) * scaleFactor * Kaiten)
										ptSakuzu(1).Y = -(Int(SutiNyurokuZahyo(2, 1) * scaleFactor * Kaiten))
										ptSakuzu(2).X = Int(SutiNyurokuZahyo(3, 0) * scaleFactor * Kaiten)
										ptSakuzu(2).Y = -(Int(SutiNyurokuZahyo(3, 1) * scaleFactor * Kaiten))
									ElseIf SutiNyurokuData(16) = 3 Then
										'Y方向芯寄せアウトサイド
										SutiNyurokuDataCount = 3
										ptSakuzu(0).X = Int(SutiNyurokuZahyo(0, 0) * scaleFactor * Kaiten)
										ptSakuzu(0).Y = -(Int(SutiNyurokuZahyo(0, 1) * scaleFactor * Kaiten))
										ptSakuzu(1).X = Int(SutiNyurokuZahyo(1, 0) * scaleFactor * Kaiten)
										ptSakuzu(1).Y = -(Int(SutiNyurokuZahyo(1, 1) * scaleFactor * Kaiten))
										ptSakuzu(2).X = Int(SutiNyurokuZahyo(2, 0) * scaleFactor * Kaiten)
										ptSakuzu(2).Y = -(Int(SutiNyurokuZahyo(2, 1) * scaleFactor * Kaiten))
									ElseIf SutiNyurokuData(16) = 4 Then
										'Y方向オフセット
										SutiNyurokuDataCount = 3
										ptSakuzu(0).X = Int(SutiNyurokuZahyo(1, 0) * scaleFactor * Kaiten)
										ptSakuzu(0).Y = -(Int(SutiNyurokuZahyo(1, 1) * scaleFactor * Kaiten))
										ptSakuzu(1).X = Int(SutiNyurokuZahyo(2, 0) * scaleFactor * Kaiten)
										ptSakuzu(1).Y = -(Int(SutiNyurokuZahyo(2, 1) * scaleFactor * Kaiten))
										ptSakuzu(2).X = Int(SutiNyurokuZahyo(3, 0) * scaleFactor * Kaiten)
										ptSakuzu(2).Y = -(Int(SutiNyurokuZahyo(3, 1) * scaleFactor * Kaiten))
									End If

								Else
									' Otherwise the corners are built from WWxx and WWyy, and the
									' checked Radio基準 group (ending Ｕ, Ｍ or Ｄ) decides how one Y
									' edge is placed. Where a Y value is the edge minus twice
									' TextＹ座標基準 instead of a negation, it equals the negated
									' mirror of that edge about the reference: WWyy2 of 3 with a
									' reference of 2 gives 3 - 4 = -1. If no Radio基準 radio is
									' checked, ptSakuzu and the count stay unchanged, but the form
									' still closes.
									If SutiNyurokuData(16) = 0 Then
										If Radio基準ＬＵ.Checked Or Radio基準ＣＵ.Checked Or Radio基準ＲＵ.Checked Then
											' In the Ｕ group, the y2 edge is mirrored about the Y
											' reference and the y1 edge is negated.
											SutiNyurokuDataCount = 4
											'中心線
											ptSakuzu(0).X = Int(WWxx1 * scaleFactor * Kaiten)
											ptSakuzu(0).Y = -(Int(WWyy1 * scaleFactor * Kaiten))
											ptSakuzu(1).X = Int(WWxx1 * scaleFactor * Kaiten)
											ptSakuzu(1).Y = Int((WWyy2 - Val(TextＹ座標基準.Text) * 2) * scaleFactor * Kaiten)

											ptSakuzu(2).X = Int(WWxx2 * scaleFactor * Kaiten)
											ptSakuzu(2).Y = Int((WWyy2 - Val(TextＹ座標基準.Text) * 2) * scaleFactor * Kaiten)
											ptSakuzu(3).X = Int(WWxx2 * scaleFactor * Kaiten)
											ptSakuzu(3).Y = -(Int(WWyy1 * scaleFactor * Kaiten))
										ElseIf Radio基準ＬＭ.Checked Or Radio基準ＣＭ.Checked Or Radio基準ＲＭ.Checked Then
											SutiNyurokuDataCount = 4
											'中心線
											ptSakuzu(0).X = Int(WWxx1 * scaleFactor * Kaiten)
											ptSakuzu(0).Y = -(Int(WWyy1 * scaleFactor * Kaiten))
											ptSakuzu(1).X = Int(WWxx1 * scaleFactor * Kaiten)
											ptSakuzu(1).Y = -(Int(WWyy2 * scaleFactor * Kaiten))

											ptSakuzu(2).X = Int(WWxx2 * scaleFactor * Kaiten)
											ptSakuzu(2).Y = -(Int(WWyy2 * scaleFactor * Kaiten))
											ptSakuzu(3).X = Int(WWxx2 * scaleFactor * Kaiten)
											ptSakuzu(3).Y = -(Int(WWyy1 * scaleFactor * Kaiten))
										ElseIf Radio基準ＬＤ.Checked Or Radio基準ＣＤ.Checked Or Radio基準ＲＤ.Checked Then
											' In the Ｄ group, it is the y1 edge that is mirrored,
											' while the y2 edge is negated.
											SutiNyurokuDataCount = 4
											'中心線
											ptSakuzu(0).X = Int(WWxx1 * scaleFactor * Kaiten)
											ptSakuzu(0).Y = Int((WWyy1 - Val(TextＹ座標基準.Text) * 2) * scaleFactor * Kaiten)
											ptSakuzu(1).X = Int(WWxx1 * scaleFactor * Kaiten)
											ptSakuzu(1).Y = -(Int(WWyy2 * scaleFactor * Kaiten))

											ptSakuzu(2).X = Int(WWxx2 * scaleFactor * Kaiten)
											ptSakuzu(2).Y = -(Int(WWyy2 * scaleFactor * Kaiten))
											ptSakuzu(3).X = Int(WWxx2 * scaleFactor * Kaiten)
											ptSakuzu(3).Y = Int((WWyy1 - Val(TextＹ座標基準.Text) * 2) * scaleFactor * Kaiten)
										End If
									ElseIf SutiNyurokuData(16) = 1 Then
										'Y方向中央 
										If Radio基準ＬＵ.Checked Or Radio基準ＣＵ.Checked Or Radio基準ＲＵ.Checked Then
											' Values 1 to 4 hand over three corners each. In every
											' value, the Ｕ group mirrors the y2 edge, the Ｄ group
											' mirrors the y1 edge, and the Ｍ group negates both.
											SutiNyurokuDataCount = 3
											'中心線
											ptSakuzu(0).X = Int(WWxx1 * scaleFactor * Kaiten)
											ptSakuzu(0).Y = Int((WWyy2 - Val(TextＹ座標基準.Text) * 2) * scaleFactor * Kaiten)
											ptSakuzu(1).X = Int(WWxx2 * scaleFactor * Kaiten)
											ptSakuzu(1).Y = Int((WWyy2 - Val(TextＹ座標基準.Text) * 2) * scaleFactor * Kaiten)
											ptSakuzu(2).X = Int(WWxx1 * scaleFactor * Kaiten)
											ptSakuzu(2).Y = -(Int(WWyy1 * scaleFactor * Kaiten))
										ElseIf Radio基準ＬＭ.Checked Or Radio基準ＣＭ.Checked Or Radio基準ＲＭ.Checked Then
											SutiNyurokuDataCount = 3
											'中心線
											ptSakuzu(0).X = Int(WWxx1 * scaleFactor * Kaiten)
											ptSakuzu(0).Y = -(Int(WWyy2 * scaleFactor * Kaiten))
											ptSakuzu(1).X = Int(WWxx2 * scaleFactor * Kaiten)
											ptSakuzu(1).Y = -(Int(WWyy2 * scaleFactor * Kaiten))
											ptSakuzu(2).X = Int(WWxx1 * scaleFactor * Kaiten)
											ptSakuzu(2).Y = -(Int(WWyy1 * scaleFactor * Kaiten))
										ElseIf Radio基準ＬＤ.Checked Or Radio基準ＣＤ.Checked Or Radio基準ＲＤ.Checked Then
											SutiNyurokuDataCount = 3
											'中心線
											ptSakuzu(0).X = Int(WWxx1 * scaleFactor * Kaiten)
											ptSakuzu(0).Y = -(Int(WWyy2 * scaleFactor * Kaiten))
											ptSakuzu(1).X = Int(WWxx2 * scaleFactor * Kaiten)
											ptSakuzu(1).Y = -(Int(WWyy2 * scaleFactor * Kaiten))
											ptSakuzu(2).X = Int(WWxx1 * scaleFactor * Kaiten)
											ptSakuzu(2).Y = Int((WWyy1 - Val(TextＹ座標基準.Text) * 2) * scaleFactor * Kaiten)
										End If
									ElseIf SutiNyurokuData(16) = 2 Then
										'Y方向オフセット（相対値）
										If Radio基準ＬＵ.Checked Or Radio基準ＣＵ.Checked Or Radio基準ＲＵ.Checked Then
											SutiNyurokuDataCount = 3
											'中心線
											ptSakuzu(0).X = Int(WWxx1 * scaleFactor * Kaiten)
											ptSakuzu(0).Y = Int((WWyy2 - Val(TextＹ座標基準.Text) * 2) * scaleFactor * Kaiten)
											ptSakuzu(1).X = Int(WWxx2 * scaleFactor * Kaiten)
											ptSakuzu(1).Y = -(Int(WWyy1 * scaleFactor * Kaiten))
											ptSakuzu(2).X = Int(WWxx1 * scaleFactor * Kaiten)
											ptSakuzu(2).Y = -(Int(WWyy1 * scaleFactor * Kaiten))

										ElseIf Radio基準ＬＭ.Checked Or Radio基準ＣＭ.Checked Or Radio基準ＲＭ.Checked Then
											SutiNyurokuDataCount = 3
											'中心線
											ptSakuzu(0).X = Int(WWxx1 * scaleFactor * Kaiten)
											ptSakuzu(0).Y = -(Int(WWyy2 * scaleFactor * Kaiten))
											ptSakuzu(1).X = Int(WWxx2 * scaleFactor * Kaiten)
											ptSakuzu(1).Y = -(Int(WWyy1 * scaleFactor * Kaiten))
											ptSakuzu(2).X = Int(WWxx1 * scaleFactor * Kaiten)
											ptSakuzu(2).Y = -(Int(WWyy1 * scaleFactor * Kaiten))
										ElseIf Radio基準ＬＤ.Checked Or Radio基準ＣＤ.Checked Or Radio基準ＲＤ.Checked Then
											SutiNyurokuDataCount = 3
											'中心線
											ptSakuzu(0).X = Int(WWxx1 * scaleFactor * Kaiten)
											ptSakuzu(0).Y = -(Int(WWyy2 * scaleFactor * Kaiten))
											ptSakuzu(1).X = Int(WWxx2 * scaleFactor * Kaiten)
											ptSakuzu(1).Y = Int((WWyy1 - Val(TextＹ座標基準.Text) * 2) * scaleFactor * Kaiten)
											ptSakuzu(2).X = Int(WWxx1 * scaleFactor * Kaiten)
											ptSakuzu(2).Y = Int((WWyy1 - Val(TextＹ座標基準.Text) * 2) * scaleFactor * Kaiten)
										End If
									ElseIf SutiNyurokuData(16) = 3 Then
										'Y方向芯寄せアウトサイド 
										If Radio基準ＬＵ.Checked Or Radio基準ＣＵ.Checked Or Radio基準ＲＵ.Checked Then
											SutiNyurokuDataCount = 3
											'中心線
											ptSakuzu(0).X = Int(WWxx2 * scaleFactor * Kaiten)
											ptSakuzu(0).Y = Int((WWyy2 - Val(TextＹ座標基準.Text) * 2) * scaleFactor * Kaiten)
											ptSakuzu(1).X = Int(WWxx2 * scaleFactor * Kaiten)
											ptSakuzu(1).Y = -(Int(WWyy1 * scaleFactor * Kaiten))
											ptSakuzu(2).X = Int(WWxx1 * scaleFactor * Kaiten)
											ptSakuzu(2).Y = Int((WWyy2 - Val(TextＹ座標基準.Text) * 2) * scaleFactor * Kaiten)

										ElseIf Radio基準ＬＭ.Checked Or Radio基準ＣＭ.Checked Or Radio基準ＲＭ.Checked Then
											SutiNyurokuDataCount = 3
											'中心線
											ptSakuzu(0).X = Int(WWxx2 * scaleFactor * Kaiten)
											ptSakuzu(0).Y = -(Int(WWyy2 * scaleFactor * Kaiten))
											ptSakuzu(1).X = Int(WWxx2 * scaleFactor * Kaiten)
											ptSakuzu(1).Y = -(Int(WWyy1 * scaleFactor * Kaiten))
											ptSakuzu(2).X = Int(WWxx1 * scaleFactor * Kaiten)
											ptSakuzu(2).Y = -(Int(WWyy2 * scaleFactor * Kaiten))
										ElseIf Radio基準ＬＤ.Checked Or Radio基準ＣＤ.Checked Or Radio基準ＲＤ.Checked Then
											SutiNyurokuDataCount = 3
											'中心線
											ptSakuzu(0).X = Int(WWxx2 * scaleFactor * Kaiten)
											ptSakuzu(0).Y = -(Int(WWyy2 * scaleFactor * Kaiten))
											ptSakuzu(1).X = Int(WWxx2 * scaleFactor * Kaiten)
											ptSakuzu(1).Y = Int((WWyy1 - Val(TextＹ座標基準.Text) * 2) * scaleFactor * Kaiten)
											ptSakuzu(2).X = Int(WWxx1 * scaleFactor * Kaiten)
											ptSakuzu(2).Y = -(Int(WWyy2 * scaleFactor * Kaiten))
										End If
									ElseIf SutiNyurokuData(16) = 4 Then
										'Y方向オフセット
										If Radio基準ＬＵ.Checked Or Radio基準ＣＵ.Checked Or Radio基準ＲＵ.Checked Then
											SutiNyurokuDataCount = 3
											'中心線
											ptSakuzu(0).X = Int(WWxx2 * scaleFactor * Kaiten)
											ptSakuzu(0).Y = Int((WWyy2 - Val(TextＹ座標基準.Text) * 2) * scaleFactor * Kaiten)
											ptSakuzu(1).X = Int(WWxx2 * scaleFactor * Kaiten)
											ptSakuzu(1).Y = -(Int(WWyy1 * scaleFactor * Kaiten))
											ptSakuzu(2).X = Int(WWxx1 * scaleFactor * Kaiten)
											ptSakuzu(2).Y = -(Int(WWyy1 * scaleFactor * Kaiten))

										ElseIf Radio基準ＬＭ.Checked Or Radio基準ＣＭ.Checked Or Radio基準ＲＭ.Checked Then
											SutiNyurokuDataCount = 3
											'中心線
											ptSakuzu(0).X = Int(WWxx2 * scaleFactor * Kaiten)
											ptSakuzu(0).Y = -(Int(WWyy2 * scaleFactor * Kaiten))
											ptSakuzu(1).X = Int(WWxx2 * scaleFactor * Kaiten)
											ptSakuzu(1).Y = -(Int(WWyy1 * scaleFactor * Kaiten))
											ptSakuzu(2).X = Int(WWxx1 * scaleFactor * Kaiten)
											ptSakuzu(2).Y = -(Int(WWyy1 * scaleFactor * Kaiten))
										ElseIf Radio基準ＬＤ.Checked Or Radio基準ＣＤ.Checked Or Radio基準ＲＤ.Checked Then
											SutiNyurokuDataCount = 3
											'中心線
											ptSakuzu(0).X = Int(WWxx2 * scaleFactor * Kaiten)
											ptSakuzu(0).Y = -(Int(WWyy2 * scaleFactor * Kaiten))
											ptSakuzu(1).X = Int(WWxx2 * scaleFactor * Kaiten)
											ptSakuzu(1).Y = Int((WWyy1 - Val(TextＹ座標基準.Text) * 2) * scaleFactor * Kaiten)
											ptSakuzu(2).X = Int(WWxx1 * scaleFactor * Kaiten)
											ptSakuzu(2).Y = Int((WWyy1 - Val(TextＹ座標基準.Text) * 2) * scaleFactor * Kaiten)
										End If
									End If
								End If

								' The form closes only for WorkStyle 35. In the other case the
								' rows were edited in place, and the handler returns with the form
								' still open.
								drawFlag = True
								ptEnd.X = -500000
								ptEnd.Y = -500000
								SyuryoChk = False
								Me.Close()
							End If

							Exit Sub
						End If

						' Branch 6 repeats the rectangle edit for rows of type 10 and also stores
						' a height. The Text物置高 value is capped at 2100, with the text box
						' rewritten, then truncated to a whole number and divided by 1000. So
						' 1850.7 becomes 1.85 and 2500 becomes 2.1.
						If WorkSentakuSyile = 6 Then
							If Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text) <= 0 Or Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text) <= 0 Then
								MessageBox.Show("大きさが、０以下なので、処理できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
								Exit Sub
							End If

							If WorkStyle = 35 Then
								SutiNyurokuData(21) = Val(TextＸ方向増減.Text)
								SutiNyurokuData(22) = Val(TextＹ方向増減.Text)
							End If

							ZahyoHenko()
							If WorkStyle <> 35 Then
								i = 0
								For t = 1 To LineCount
									' Unlike the floor branch, SentakuKaku3Count and KaitenChk are
									' not tested here. Matching rows whose column 11 is not 0 only
									' receive the height.
									If CadData(t, 9) = SentakuKaku4Count And CadData(t, 0) = 10 And CadData(t, 8) = Kaisu And CadData(t, 11) = 0 Then
										i = i + 1
										Select Case i
											Case 1
												WWxx1 = WWork(0)
												WWxx2 = WWork(0)
												WWyy1 = WWork(2)
												WWyy2 = WWork(3)
											Case 2
												WWxx1 = WWork(1)
												WWxx2 = WWork(1)
												WWyy1 = WWork(2)
												WWyy2 = WWork(3)
											Case 3
												WWxx1 = WWork(0)
												WWxx2 = WWork(1)
												WWyy1 = WWork(2)
												WWyy2 = WWork(2)
											Case 4
												WWxx1 = WWork(0)
												WWxx2 = WWork(1)
												WWyy1 = WWork(3)
												WWyy2 = WWork(3)
										End Select
										CadData(t, 1) = Int(WWxx1 * 10 + 0.1) / 10
										CadData(t, 2) = Int(WWyy1 * 10 + 0.1) / 10
										CadData(t, 3) = Int(WWxx2 * 10 + 0.1) / 10
										CadData(t, 4) = Int(WWyy2 * 10 + 0.1) / 10
										If Val(Text物置高.Text) > 2100 Then Text物置高.Text = "2100"
										CadData(t, 5) = Fix(Val(Text物置高.Text)) / 1000
									ElseIf CadData(t, 9) = SentakuKaku4Count And CadData(t, 0) = 10 And CadData(t, 8) = Kaisu And CadData(t, 11) <> 0 Then
										If Val(Text物置高.Text) > 2100 Then Text物置高.Text = "2100"
										CadData(t, 5) = Fix(Val(Text物置高.Text)) / 1000
									End If
								Next

								WWxx1 = WWork(0)
								WWxx2 = WWork(1)
								WWyy1 = WWork(2)
								WWyy2 = WWork(3)

								' KoyaTakasa takes the same value that column 5 of the matched
								' rows received.
								KoyaTakasa = Fix(Val(Text物置高.Text)) / 1000
							Else    'スーパーフィルタ所定部屋
								'同一面チェック
								If WWork(0) = WWork(1) Or WWork(2) = WWork(3) Then
									MessageBox.Show("床の大きさが　０　なので、入力できません。" & vbCr & vbCr & "確認してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
									Exit Sub
								ElseIf Val(Text物置高.Text) = 0 Then
									MessageBox.Show("物置高さが　０　なので、入力できません。" & vbCr & vbCr & "確認してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
									Exit Sub
								End If

								If Check回転.Checked = True Then
									回転値算定()
								End If
								If Check回転.Checked = True Then
									SutiNyurokuData(20) = 1
								Else
									SutiNyurokuData(20) = 0
								End If

								SutiNyurokuData(10) = Val(TextＸ方向長.Text)
								SutiNyurokuData(11) = Val(TextＹ方向長.Text)

								' SutiNyurokuData(16) is fixed at 0 here. Four points are handed
								' over: from SutiNyurokuZahyo when SutiNyurokuData(17) is nonzero,
								' and otherwise from WWxx and WWyy using the Radio基準 mirroring
								' rule.
								SutiNyurokuData(16) = 0
								WWxx1 = WWork(0)
								WWxx2 = WWork(1)
								WWyy1 = WWork(2)
								WWyy2 = WWork(3)
								KoyaTakasa = Fix(Val(Text物置高.Text)) / 1000

								'ここで座標変換
								If SutiNyurokuData(17) <> 0 Then
									SutiNyurokuDataCount = 4
									'中心線
									ptSakuzu(0).X = Int(SutiNyurokuZahyo(0, 0) * scaleFactor * Kaiten)
									ptSakuzu(0).Y = -(Int(SutiNyurokuZahyo(0, 1) * scaleFactor * Kaiten))
									ptSakuzu(1).X = Int(SutiNyurokuZahyo(1, 0) * scaleFactor * Kaiten)
									ptSakuzu(1).Y = -(Int(SutiNyurokuZahyo(1, 1) * scaleFactor * Kaiten))
									ptSakuzu(2).X = Int(SutiNyurokuZahyo(2, 0) * scaleFactor * Kaiten)
									ptSakuzu(2).Y = -(Int(SutiNyurokuZahyo(2, 1) * scaleFactor * Kaiten))
									ptSakuzu(3).X = Int(SutiNyurokuZahyo(3, 0) * scaleFactor * Kaiten)
									ptSakuzu(3).Y = -(Int(SutiNyurokuZahyo(3, 1) * scaleFactor * Kaiten))
								ElseIf Radio基準ＬＵ.Checked Or Radio基準ＣＵ.Checked Or Radio基準ＲＵ.Checked Then
									SutiNyurokuDataCount = 4
									'中心線
									ptSakuzu(0).X = Int(WWxx1 * scaleFactor * Kaiten)
									ptSakuzu(0).Y = -(Int(WWyy1 * scaleFactor * Kaiten))
									ptSakuzu(1).X = Int(WWxx1 * scaleFactor * Kaiten)
									ptSakuzu(1).Y = Int((WWyy2 - Val(TextＹ座標基準.Text) * 2) * scaleFactor * Kaiten)

									ptSakuzu(2).X = Int(WWxx2 * scaleFactor * Kaiten)
									ptSakuzu(2).Y = Int((WWyy2 - Val(TextＹ座標基準.Text) * 2) * scaleFactor * Kaiten)
									ptSakuzu(3).X = Int(WWxx2 * scaleFactor * Kaiten)
									ptSakuzu(3).Y = -(Int(WWyy1 * scaleFactor * Kaiten))
								ElseIf Radio基準ＬＭ.Checked Or Radio基準ＣＭ.Checked Or Radio基準ＲＭ.Checked Then
									SutiNyurokuDataCount = 4
									'中心線
									ptSakuzu(0).X = Int(WWxx1 * scaleFactor * Kaiten)
									ptSakuzu(0).Y = -(Int(WWyy1 * scaleFactor * Kaiten))
									ptSakuzu(1).X = Int(WWxx1 * scaleFactor * Kaiten)
									ptSakuzu(1).Y = -(Int(WWyy2 * scaleFactor * Kaiten))

									ptSakuzu(2).X = Int(WWxx2 * scaleFactor * Kaiten)
									ptSakuzu(2).Y = -(Int(WWyy2 * scaleFactor * Kaiten))
									ptSakuzu(3).X = Int(WWxx2 * scaleFactor * Kaiten)
									ptSakuzu(3).Y = -(Int(WWyy1 * scaleFactor * Kaiten))
								ElseIf Radio基準ＬＤ.Checked Or Radio基準ＣＤ.Checked Or Radio基準ＲＤ.Checked Then
									SutiNyurokuDataCount = 4
									'中心線
									ptSakuzu(0).X = Int(WWxx1 * scaleFactor * Kaiten)
									ptSakuzu(0).Y = Int((WWyy1 - Val(TextＹ座標基準.Text) * 2) * scaleFactor * Kaiten)
									ptSakuzu(1).X = Int(WWxx1 * scaleFactor * Kaiten)
									ptSakuzu(1).Y = -(Int(WWyy2 * scaleFactor * Kaiten))

									ptSakuzu(2).X = Int(WWxx2 * scaleFactor * Kaiten)
									ptSakuzu(2).Y = -(Int(WWyy2 * scaleFactor * Kaiten))
									ptSakuzu(3).X = Int(WWxx2 * scaleFactor * Kaiten)
									ptSakuzu(3).Y = Int((WWyy1 - Val(TextＹ座標基準.Text) * 2) * scaleFactor * Kaiten)
								End If

								drawFlag = True
								ptEnd.X = -500000
								ptEnd.Y = -500000
								SyuryoChk = False
								Me.Close()
							End If

							Exit Sub
						End If

						If WorkSentakuSyile = 3 Then
							' Branch 3 places row WWorkLine at the reference plus the offset from
							' the form; an X reference of 4.0 with an offset of 0.5 gives 4.5.
							' Zero W values fall back to 3 for column 9, 2 for column 10 and 1 for
							' column 11. The X and Y W values are copied without checks.
							CadData(WWorkLine, 1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
							CadData(WWorkLine, 2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
							WWxx1 = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
							WWyy1 = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
							If WHasiraHaba = 0 Then
								CadData(WWorkLine, 9) = 3
							Else
								CadData(WWorkLine, 9) = WHasiraHaba
							End If
							If WHasiraZaisyu = 0 Then
								CadData(WWorkLine, 10) = 2
							Else
								CadData(WWorkLine, 10) = WHasiraZaisyu
							End If
							'２号文化財 2016/8/16
							If W2RekaNo = 0 Then
								CadData(WWorkLine, 11) = 1
							Else
								CadData(WWorkLine, 11) = W2RekaNo
							End If

							CadData(WWorkLine, 15) = WSanteiX
							CadData(WWorkLine, 16) = WHutanHabaX
							CadData(WWorkLine, 17) = WKabeAtuX

							CadData(WWorkLine, 22) = WSanteiY
							CadData(WWorkLine, 23) = WHutanHabaY
							CadData(WWorkLine, 24) = WKabeAtuY

							' Offsets are reset to "0.0", so a repeated click stores the reference
							' without the offset. DokurituHenkoChk is raised before
							' maincad.DokurituHashiraCHK runs.
							TextＸ座標オフセット.Text = "0.0"
							TextＹ座標オフセット.Text = "0.0"
							DokurituHenkoChk = True
							maincad.DokurituHashiraCHK()

							Exit Sub
						End If
						'大壁もっとチェック
						If WorkSentakuSyile = 4 Then
							'チェック
							If CadData(WWorkLine, 2) = CadData(WWorkLine, 4) Then
								' Branch 4 chooses which length to check from the stored row.
								' Equal y values select the X fields and equal x values select the
								' Y fields; a sloped row skips the check.
								If Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text) <= 0 Then
									MessageBox.Show("長さが、０以下なので、処理できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
									Exit Sub
								End If
							ElseIf CadData(WWorkLine, 1) = CadData(WWorkLine, 3) Then
								If Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text) <= 0 Then
									MessageBox.Show("長さが、０以下なので、処理できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
									Exit Sub
								End If
							End If
							ZahyoHenko()


							' After ZahyoHenko, the endpoints are stored with the smaller x first
							' for a horizontal line and the smaller y first for a vertical one.
							' For example, x values 5 and 2 at y 1 store (2, 1) to (5, 1). A line
							' that is neither keeps its stored coordinates, though the shared
							' endpoints below are still updated.
							If WWork(2) = WWork(3) Then
								If WWork(0) <= WWork(1) Then
									CadData(WWorkLine, 1) = Int(WWork(0) * 10 + 0.1) / 10
									CadData(WWorkLine, 2) = Int(WWork(2) * 10 + 0.1) / 10
									CadData(WWorkLine, 3) = Int(WWork(1) * 10 + 0.1) / 10
									CadData(WWorkLine, 4) = Int(WWork(3) * 10 + 0.1) / 10

								Else
									CadData(WWorkLine, 1) = Int(WWork(1) * 10 + 0.1) / 10
									CadData(WWorkLine, 2) = Int(WWork(2) * 10 + 0.1) / 10
									CadData(WWorkLine, 3) = Int(WWork(0) * 10 + 0.1) / 10
									CadData(WWorkLine, 4) = Int(WWork(3) * 10 + 0.1) / 10
								End If
							ElseIf WWork(0) = WWork(1) Then
								If WWork(2) <= WWork(3) Then
									CadData(WWorkLine, 1) = Int(WWork(0) * 10 + 0.1) / 10
									CadData(WWorkLine, 2) = Int(WWork(2) * 10 + 0.1) / 10
									CadData(WWorkLine, 3) = Int(WWork(1) * 10 + 0.1) / 10
									CadData(WWorkLine, 4) = Int(WWork(3) * 10 + 0.1) / 10
								Else
									CadData(WWorkLine, 1) = Int(WWork(0) * 10 + 0.1) / 10
									CadData(WWorkLine, 2) = Int(WWork(3) * 10 + 0.1) / 10
									CadData(WWorkLine, 3) = Int(WWork(1) * 10 + 0.1) / 10
									CadData(WWorkLine, 4) = Int(WWork(2) * 10 + 0.1) / 10
								End If

							End If

							WWxx1 = WWork(0)
							WWxx2 = WWork(1)
							WWyy1 = WWork(2)
							WWyy2 = WWork(3)

							Exit Sub
						End If
						'筋かいを筋かい軸に変換
						If WorkSentakuSyile = 11 Then
							' Branch 11 leaves rows of type 12 unchanged. For type 13, every row
							' sharing column 9 with the working row gets YukaRitu in column 6 and
							' the Radio面材 index plus one in column 10. Radio面材０ maps to index 16
							' and is stored as 17, while Radio面材１６ stores 16. Rows of any other
							' type continue to the tests below.
							If CadData(WWorkLine, 0) = 12 Then
								Exit Sub
							ElseIf CadData(WWorkLine, 0) = 13 Then
								If Radio面材１.Checked = True Then
									i = 0
								End If
								If Radio面材２.Checked = True Then
									i = 1
								End If
								If Radio面材３.Checked = True Then
									i = 2
								End If
								If Radio面材４.Checked = True Then
									i = 3
								End If
								If Radio面材５.Checked = True Then
									i = 4
								End If
								If Radio面材６.Checked = True Then
									i = 5
								End If
								If Radio面材７.Checked = True Then
									i = 6
								End If
								If Radio面材８.Checked = True Then
									i = 7
								End If
								If Radio面材９.Checked = True Then
									i = 8
								End If
								If Radio面材１０.Checked = True Then
									i = 9
								End If
								If Radio面材１１.Checked = True Then
									i = 10
								End If
								If Radio面材１２.Checked = True Then
									i = 11
								End If
								If Radio面材１３.Checked = True Then
									i = 12
								End If
								If Radio面材１４.Checked = True Then
									i = 13
								End If
								If Radio面材１５.Checked = True Then
									i = 14
								End If
								If Radio面材１６.Checked = True Then
									i = 15
								End If
								If Radio面材０.Checked = True Then
									i = 16
								End If
								If Radio面材１７.Checked = True Then
									i = 17
								End If
								If Radio面材１８.Checked = True Then
									i = 18
								End If
								If Radio面材１９.Checked = True Then
									i = 19
								End If
								If Radio面材２０.Checked = True Then
									i = 20
								End If
								If Radio面材２１.Checked = True Then
									i = 21
								End If
								For t = 1 To LineCount
									If CadData(t, 0) = 13 And CadData(t, 9) = CadData(WWorkLine, 9) Then
										CadData(t, 6) = YukaRitu
										CadData(t, 10) = i + 1
									End If
								Next

								' The Radio火打 choice is stored as 17 to 26 in column 12, with
								' Radio火打17 giving 17 and Radio火打無 giving 26, and YukaRitu1 goes
								' into column 13. If no radio of a set is checked, i keeps its
								' last value, so this set would reuse the index from the Radio面材
								' set.
								If Radio火打17.Checked = True Then
									i = 0
								End If
								If Radio火打18.Checked = True Then
									i = 1
								End If
								If Radio火打19.Checked = True Then
									i = 2
								End If
								If Radio火打20.Checked = True Then
									i = 3
								End If
								If Radio火打21.Checked = True Then
									i = 4
								End If
								If Radio火打22.Checked = True Then
									i = 5
								End If
								If Radio火打23.Checked = True Then
									i = 6
								End If
								If Radio火打24.Checked = True Then
									i = 7
								End If
								If Radio火打25.Checked = True Then
									i = 8
								End If
								If Radio火打無.Checked = True Then
									i = 9
								End If
								For t = 1 To LineCount
									If CadData(t, 0) = 13 And CadData(t, 9) = CadData(WWorkLine, 9) Then
										CadData(t, 13) = YukaRitu1
										CadData(t, 12) = i + 17
									End If
								Next
								Exit Sub
							End If

						End If
						'柱２号文化財                                                                           
						If WorkSentakuSyile = 2 And WorkStyle = 6 Then
							' This branch writes to SinData row SinWorkLine rather than CadData.
							' Blank or whitespace-only text is stored as "0", and other text is
							' stored as typed, without trimming. SetugoKekkaKeisanCHK is cleared.
							If Trim(Text任意軸名.Text) = "" Then
								SinData(SinWorkLine, 18) = "0"
							Else
								SinData(SinWorkLine, 18) = Text任意軸名.Text
							End If
							SetugoKekkaKeisanCHK = False
							'部材のないんぐ情報

							Exit Sub
						End If

					End If
					' The single-member edit returns here, and so does any selection state no
					' branch handled, without changes. Only the batch path continues to the close
					' below.
					Exit Sub
				End If
				' Reached only from the batch path, where WorkStyle is already 112, so the form
				' closes after every batch edit.
				If WorkStyle = 112 Then
					Me.Close()
				End If

			Case 1
				' For the button tagged 1, SyuryoChk is raised rather than cleared, and the change
				' values held in SutiNyurokuData(21) and (22) are reset to 0. The form then closes
				' without storing anything else.
				SyuryoChk = True
				SutiNyurokuData(21) = 0
				SutiNyurokuData(22) = 0
				Me.Close()

			Case Else
		End Select

	End Sub

#End Region
End Class
