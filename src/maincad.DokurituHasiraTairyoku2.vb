Option Strict Off
Option Explicit On

Partial Public Class maincad
	Inherits System.Windows.Forms.Form
#Region "ウィンドウサイズ変更処理"
#End Region
#Region "ボタン作成"
#End Region
#Region "コンボボックスの初期値設定"
#End Region
#Region "土台大引き断面性能算出処理2"
	
	''' <summary>
	''' Fills ZKijunTairyoku, ZSanteiTairyoku, ZKijunGosei and ZSanteiGosei from TaiShindan,
	''' ZHutanHaba, ZHasiraHaba, ZKabeAtu, ZHasiraZaisyu and WRekaNo. It takes no arguments and
	''' returns nothing. Every path writes all four results, so none keeps a value from an earlier
	''' call.
	''' </summary>
	Private Sub DokurituHasiraTairyoku2()
		
		' With TaiShindan = 1 the Gosei values are not looked up but forced to 0, and no grade
		' reduction applies: the table strength becomes both the rated and the calculated
		' strength. ZHasiraZaisyu is not read in this branch, and neither WRekaNo nor WRekaTeigen
		' is read; both are only overwritten.
		If TaiShindan = 1 Then
			' TaiShindan is compared with 1 and nothing else, so 0, 2 or any other value runs the
			' graded branch further down. Writing 0 into both Gosei fields here means this branch
			' never leaves behind Gosei values that an earlier graded run produced.
			ZKijunGosei = 0
			ZSanteiGosei = 0
			' This overwrites the shared WRekaNo and WRekaTeigen, so anything that reads them
			' after this call sees 1, whatever grade was entered before.
			WRekaNo = 1
			' Setting WRekaTeigen to 1 scales nothing in this branch. The truncating reduction
			' sits in the Else branch, and each leaf below assigns its literal directly to both
			' ZKijunTairyoku and ZSanteiTairyoku.
			WRekaTeigen = 1
			' Every table set first tests whether ZHutanHaba is 1. Any other value, including 0,
			' uses the second set below, which is keyed only on ZHasiraHaba and ZKabeAtu.
			If ZHutanHaba = 1 Then
				' Within the ZHutanHaba = 1 set, ZHasiraHaba 2, 3, 4 and 5 each have a table. Any
				' other value, such as 0, 1 or 6, reaches the final Else table of the set, whose
				' values run from 0.61 to 3.4.
				If ZHasiraHaba = 2 Then
					' In every table the last Else catches any ZKabeAtu outside 1 to 5, 0
					' included, so an out-of-range thickness still gets the sixth-column value
					' rather than an error.
					If ZKabeAtu = 1 Then
						' Worked case: TaiShindan = 1, ZHutanHaba = 1, ZHasiraHaba = 2 and
						' ZKabeAtu = 1 end here with 0.51 in both strength fields and 0 in both
						' Gosei fields. Each leaf repeats its literal on two lines, so a changed
						' cell needs both lines edited.
						ZKijunTairyoku = 0.51
						ZSanteiTairyoku = 0.51
					ElseIf ZKabeAtu = 2 Then 
						ZKijunTairyoku = 0.9
						ZSanteiTairyoku = 0.9
					ElseIf ZKabeAtu = 3 Then 
						ZKijunTairyoku = 1.26
						ZSanteiTairyoku = 1.26
					ElseIf ZKabeAtu = 4 Then 
						ZKijunTairyoku = 1.59
						ZSanteiTairyoku = 1.59
					ElseIf ZKabeAtu = 5 Then 
						ZKijunTairyoku = 1.53
						ZSanteiTairyoku = 1.53
					Else
						ZKijunTairyoku = 0.66
						ZSanteiTairyoku = 0.66
					End If
				ElseIf ZHasiraHaba = 3 Then 
					' For ZHasiraHaba = 3 the row is 0.54, 0.98, 1.37, 1.73, 2.08 and 2.42 across
					' ZKabeAtu 1 to 5 and the catch-all. For example, ZKabeAtu = 4 gives 1.73 for
					' both strengths.
					If ZKabeAtu = 1 Then
						ZKijunTairyoku = 0.54
						ZSanteiTairyoku = 0.54
					ElseIf ZKabeAtu = 2 Then 
						ZKijunTairyoku = 0.98
						ZSanteiTairyoku = 0.98
					ElseIf ZKabeAtu = 3 Then 
						ZKijunTairyoku = 1.37
						ZSanteiTairyoku = 1.37
					ElseIf ZKabeAtu = 4 Then 
						ZKijunTairyoku = 1.73
						ZSanteiTairyoku = 1.73
					ElseIf ZKabeAtu = 5 Then 
						ZKijunTairyoku = 2.08
						ZSanteiTairyoku = 2.08
					Else
						ZKijunTairyoku = 2.42
						ZSanteiTairyoku = 2.42
					End If
				ElseIf ZHasiraHaba = 4 Then 
					' In this row the values for ZKabeAtu 2, ZKabeAtu 4 and the catch-all (1.05,
					' 1.87, 2.61) are repeated as ZKabeAtu 1, 2 and 3 in the ZHasiraHaba = 4 table
					' for ZHutanHaba other than 1. Editing one of them here means editing its copy
					' there.
					If ZKabeAtu = 1 Then
						ZKijunTairyoku = 0.56
						ZSanteiTairyoku = 0.56
					ElseIf ZKabeAtu = 2 Then 
						ZKijunTairyoku = 1.05
						ZSanteiTairyoku = 1.05
					ElseIf ZKabeAtu = 3 Then 
						ZKijunTairyoku = 1.48
						ZSanteiTairyoku = 1.48
					ElseIf ZKabeAtu = 4 Then 
						ZKijunTairyoku = 1.87
						ZSanteiTairyoku = 1.87
					ElseIf ZKabeAtu = 5 Then 
						ZKijunTairyoku = 2.25
						ZSanteiTairyoku = 2.25
					Else
						ZKijunTairyoku = 2.61
						ZSanteiTairyoku = 2.61
					End If
				ElseIf ZHasiraHaba = 5 Then 
					' Likewise, 1.13, 2.11 and 2.98 from this row are the first three values of
					' the second set's ZHasiraHaba = 5 table.
					If ZKabeAtu = 1 Then
						ZKijunTairyoku = 0.59
						ZSanteiTairyoku = 0.59
					ElseIf ZKabeAtu = 2 Then 
						ZKijunTairyoku = 1.13
						ZSanteiTairyoku = 1.13
					ElseIf ZKabeAtu = 3 Then 
						ZKijunTairyoku = 1.64
						ZSanteiTairyoku = 1.64
					ElseIf ZKabeAtu = 4 Then 
						ZKijunTairyoku = 2.11
						ZSanteiTairyoku = 2.11
					ElseIf ZKabeAtu = 5 Then 
						ZKijunTairyoku = 2.56
						ZSanteiTairyoku = 2.56
					Else
						ZKijunTairyoku = 2.98
						ZSanteiTairyoku = 2.98
					End If
				Else
					' Reached with ZHutanHaba = 1 and any ZHasiraHaba outside 2 to 5. For example,
					' ZHasiraHaba = 6 with ZKabeAtu = 3 gives 1.77. The values 1.2, 2.33 and 3.4
					' reappear as ZKabeAtu 1, 2 and 3 of the second set's final Else table.
					If ZKabeAtu = 1 Then
						ZKijunTairyoku = 0.61
						ZSanteiTairyoku = 0.61
					ElseIf ZKabeAtu = 2 Then 
						ZKijunTairyoku = 1.2
						ZSanteiTairyoku = 1.2
					ElseIf ZKabeAtu = 3 Then 
						ZKijunTairyoku = 1.77
						ZSanteiTairyoku = 1.77
					ElseIf ZKabeAtu = 4 Then 
						ZKijunTairyoku = 2.33
						ZSanteiTairyoku = 2.33
					ElseIf ZKabeAtu = 5 Then 
						ZKijunTairyoku = 2.87
						ZSanteiTairyoku = 2.87
					Else
						ZKijunTairyoku = 3.4
						ZSanteiTairyoku = 3.4
					End If
				End If
			ElseIf ZHasiraHaba = 2 Then 
				' For ZHutanHaba other than 1, each row is the row for ZHutanHaba = 1 shifted:
				' ZKabeAtu 1 here takes the value of ZKabeAtu 2 above, and so on. The last columns
				' break from that pattern, so both tables must be edited together and checked cell
				' by cell.
				If ZKabeAtu = 1 Then
					' The second set reuses every other column of the first. Its ZKabeAtu k, for k
					' = 1, 2 and 3, equals the first set's ZKabeAtu 2k, with the first set's
					' catch-all standing as column 6. Here 0.9, 1.59 and 0.66 are the first set's
					' ZKabeAtu 2, ZKabeAtu 4 and catch-all values for ZHasiraHaba = 2.
					ZKijunTairyoku = 0.9
					ZSanteiTairyoku = 0.9
				ElseIf ZKabeAtu = 2 Then 
					ZKijunTairyoku = 1.59
					ZSanteiTairyoku = 1.59
				ElseIf ZKabeAtu = 3 Then 
					ZKijunTairyoku = 0.66
					ZSanteiTairyoku = 0.66
				ElseIf ZKabeAtu = 4 Then 
					' In the second set, ZKabeAtu 4, ZKabeAtu 5 and the catch-all (here 0.53, 0.5
					' and 0.48) have no counterpart in the first set. They can be changed without
					' touching it.
					ZKijunTairyoku = 0.53
					ZSanteiTairyoku = 0.53
				ElseIf ZKabeAtu = 5 Then 
					ZKijunTairyoku = 0.5
					ZSanteiTairyoku = 0.5
				Else
					ZKijunTairyoku = 0.48
					ZSanteiTairyoku = 0.48
				End If
			ElseIf ZHasiraHaba = 3 Then 
				' Reached for ZHasiraHaba = 3 with any ZHutanHaba but 1. For example, ZHutanHaba =
				' 2 with ZKabeAtu = 3 gives 2.42, the same figure as the first set's catch-all for
				' ZHasiraHaba = 3.
				If ZKabeAtu = 1 Then
					ZKijunTairyoku = 0.98
					ZSanteiTairyoku = 0.98
				ElseIf ZKabeAtu = 2 Then 
					ZKijunTairyoku = 1.73
					ZSanteiTairyoku = 1.73
				ElseIf ZKabeAtu = 3 Then 
					ZKijunTairyoku = 2.42
					ZSanteiTairyoku = 2.42
				ElseIf ZKabeAtu = 4 Then 
					ZKijunTairyoku = 1.08
					ZSanteiTairyoku = 1.08
				ElseIf ZKabeAtu = 5 Then 
					ZKijunTairyoku = 0.85
					ZSanteiTairyoku = 0.85
				Else
					ZKijunTairyoku = 0.76
					ZSanteiTairyoku = 0.76
				End If
			ElseIf ZHasiraHaba = 4 Then 
				If ZKabeAtu = 1 Then
					ZKijunTairyoku = 1.05
					ZSanteiTairyoku = 1.05
				ElseIf ZKabeAtu = 2 Then 
					ZKijunTairyoku = 1.87
					ZSanteiTairyoku = 1.87
				ElseIf ZKabeAtu = 3 Then 
					ZKijunTairyoku = 2.61
					ZSanteiTairyoku = 2.61
				ElseIf ZKabeAtu = 4 Then 
					ZKijunTairyoku = 3.31
					ZSanteiTairyoku = 3.31
				ElseIf ZKabeAtu = 5 Then 
					ZKijunTairyoku = 3.97
					ZSanteiTairyoku = 3.97
				Else
					ZKijunTairyoku = 1.38
					ZSanteiTairyoku = 1.38
				End If
			ElseIf ZHasiraHaba = 5 Then 
				' For ZHasiraHaba = 5 with ZHutanHaba other than 1, the row climbs from 1.13 to
				' 5.25. A ZKabeAtu of 0 or 7 lands on the catch-all and gives 5.25.
				If ZKabeAtu = 1 Then
					ZKijunTairyoku = 1.13
					ZSanteiTairyoku = 1.13
				ElseIf ZKabeAtu = 2 Then 
					ZKijunTairyoku = 2.11
					ZSanteiTairyoku = 2.11
				ElseIf ZKabeAtu = 3 Then 
					ZKijunTairyoku = 2.98
					ZSanteiTairyoku = 2.98
				ElseIf ZKabeAtu = 4 Then 
					ZKijunTairyoku = 3.77
					ZSanteiTairyoku = 3.77
				ElseIf ZKabeAtu = 5 Then 
					ZKijunTairyoku = 4.52
					ZSanteiTairyoku = 4.52
				Else
					ZKijunTairyoku = 5.25
					ZSanteiTairyoku = 5.25
				End If
			Else
				' Reached when ZHutanHaba is not 1 and ZHasiraHaba is outside 2 to 5. Its
				' catch-all, 6.39 for ZKabeAtu outside 1 to 5, is the largest strength any
				' TaiShindan = 1 path can produce.
				If ZKabeAtu = 1 Then
					ZKijunTairyoku = 1.2
					ZSanteiTairyoku = 1.2
				ElseIf ZKabeAtu = 2 Then 
					ZKijunTairyoku = 2.33
					ZSanteiTairyoku = 2.33
				ElseIf ZKabeAtu = 3 Then 
					ZKijunTairyoku = 3.4
					ZSanteiTairyoku = 3.4
				ElseIf ZKabeAtu = 4 Then 
					ZKijunTairyoku = 4.43
					ZSanteiTairyoku = 4.43
				ElseIf ZKabeAtu = 5 Then 
					ZKijunTairyoku = 5.43
					ZSanteiTairyoku = 5.43
				Else
					ZKijunTairyoku = 6.39
					ZSanteiTairyoku = 6.39
				End If
			End If
		Else
			' Grade 1 keeps the full value and grade 2 halves it. Any other number, including 0, 3
			' or a negative, zeroes both results, so an unset grade leads to zero strength.
			If WRekaNo = 1 Then
				' No table below reads WRekaTeigen, so setting it before the lookup rather than
				' after changes nothing. The block at the end of this branch is where it is
				' combined with the looked-up pair, and WRekaNo itself is left as entered.
				WRekaTeigen = 1
			ElseIf WRekaNo = 2 Then 
				WRekaTeigen = 0.5
			Else
				WRekaTeigen = 0
			End If
			
			
			' Three table sets keyed by ZHasiraZaisyu. A value of 1 or 2 selects its own set, and
			' any other value falls to the set at the ElseIf on ZHutanHaba further down. Each leaf
			' sets ZKijunTairyoku and ZKijunGosei together, and both feed the reduction at the
			' end.
			If ZHasiraZaisyu = 1 Then
				' Each leaf of the graded tables fills the two Kijun fields and nothing else,
				' because ZSanteiTairyoku and ZSanteiGosei are written by the final block of this
				' branch alone. For example, ZHutanHaba = 1, ZHasiraHaba = 2, ZKabeAtu = 3 and
				' WRekaNo = 2 pick 1.23 and 176 here, and the final block turns them into 0.61 and
				' 88.
				If ZHutanHaba = 1 Then
					If ZHasiraHaba = 2 Then
						If ZKabeAtu = 1 Then
							ZKijunTairyoku = 0.5
							ZKijunGosei = 84
						ElseIf ZKabeAtu = 2 Then 
							ZKijunTairyoku = 0.88
							ZKijunGosei = 136
						ElseIf ZKabeAtu = 3 Then 
							ZKijunTairyoku = 1.23
							ZKijunGosei = 176
						ElseIf ZKabeAtu = 4 Then 
							ZKijunTairyoku = 1.56
							ZKijunGosei = 208
						ElseIf ZKabeAtu = 5 Then 
							ZKijunTairyoku = 1.82
							ZKijunGosei = 234
						Else
							ZKijunTairyoku = 0.68
							ZKijunGosei = 258
						End If
					ElseIf ZHasiraHaba = 3 Then 
						' For ZHasiraHaba = 3, Gosei grows from 92 to 320 as ZKabeAtu goes from 1
						' to the catch-all. Worked case with WRekaNo = 2 and ZKabeAtu = 6: the
						' picked values are 2.37 and 320. Then 0.5 × 2.37 × 100 = 118.5 is cut to
						' 118, giving 1.18, and the Gosei halves to 160.
						If ZKabeAtu = 1 Then
							ZKijunTairyoku = 0.53
							ZKijunGosei = 92
						ElseIf ZKabeAtu = 2 Then 
							ZKijunTairyoku = 0.96
							ZKijunGosei = 158
						ElseIf ZKabeAtu = 3 Then 
							ZKijunTairyoku = 1.34
							ZKijunGosei = 208
						ElseIf ZKabeAtu = 4 Then 
							ZKijunTairyoku = 1.7
							ZKijunGosei = 250
						ElseIf ZKabeAtu = 5 Then 
							ZKijunTairyoku = 2.04
							ZKijunGosei = 288
						Else
							ZKijunTairyoku = 2.37
							ZKijunGosei = 320
						End If
					ElseIf ZHasiraHaba = 4 Then 
						If ZKabeAtu = 1 Then
							ZKijunTairyoku = 0.55
							ZKijunGosei = 100
						ElseIf ZKabeAtu = 2 Then 
							ZKijunTairyoku = 1.03
							ZKijunGosei = 176
						ElseIf ZKabeAtu = 3 Then 
							ZKijunTairyoku = 1.45
							ZKijunGosei = 238
						ElseIf ZKabeAtu = 4 Then 
							ZKijunTairyoku = 1.84
							ZKijunGosei = 290
						ElseIf ZKabeAtu = 5 Then 
							ZKijunTairyoku = 2.2
							ZKijunGosei = 338
						Else
							ZKijunTairyoku = 2.56
							ZKijunGosei = 380
						End If
					ElseIf ZHasiraHaba = 5 Then 
						If ZKabeAtu = 1 Then
							ZKijunTairyoku = 0.57
							ZKijunGosei = 110
						ElseIf ZKabeAtu = 2 Then 
							ZKijunTairyoku = 1.1
							ZKijunGosei = 202
						ElseIf ZKabeAtu = 3 Then 
							ZKijunTairyoku = 1.6
							ZKijunGosei = 284
						ElseIf ZKabeAtu = 4 Then 
							ZKijunTairyoku = 2.07
							ZKijunGosei = 356
						ElseIf ZKabeAtu = 5 Then 
							ZKijunTairyoku = 2.51
							ZKijunGosei = 422
						Else
							ZKijunTairyoku = 2.93
							ZKijunGosei = 482
						End If
					Else
						' Reached for ZHasiraZaisyu = 1, ZHutanHaba = 1 and ZHasiraHaba outside 2
						' to 5. For example, ZHasiraHaba = 6 with ZKabeAtu = 1 gives 0.59 and 116.
						If ZKabeAtu = 1 Then
							ZKijunTairyoku = 0.59
							ZKijunGosei = 116
						ElseIf ZKabeAtu = 2 Then 
							ZKijunTairyoku = 1.17
							ZKijunGosei = 226
						ElseIf ZKabeAtu = 3 Then 
							ZKijunTairyoku = 1.73
							ZKijunGosei = 330
						ElseIf ZKabeAtu = 4 Then 
							ZKijunTairyoku = 2.28
							ZKijunGosei = 430
						ElseIf ZKabeAtu = 5 Then 
							ZKijunTairyoku = 2.81
							ZKijunGosei = 524
						Else
							ZKijunTairyoku = 3.33
							ZKijunGosei = 614
						End If
					End If
				ElseIf ZHasiraHaba = 2 Then 
					' The tables for ZHutanHaba other than 1 follow the same every-other-column
					' rule as in the ungraded branch, and for both fields. The pairs 0.88/136,
					' 1.56/208 and 0.68/258 are the ZKabeAtu 2, ZKabeAtu 4 and catch-all pairs of
					' the ZHutanHaba = 1 row for ZHasiraHaba = 2. The ZKabeAtu 4, ZKabeAtu 5 and
					' catch-all pairs here are new.
					If ZKabeAtu = 1 Then
						ZKijunTairyoku = 0.88
						ZKijunGosei = 136
					ElseIf ZKabeAtu = 2 Then 
						ZKijunTairyoku = 1.56
						ZKijunGosei = 208
					ElseIf ZKabeAtu = 3 Then 
						ZKijunTairyoku = 0.68
						ZKijunGosei = 258
					ElseIf ZKabeAtu = 4 Then 
						ZKijunTairyoku = 0.54
						ZKijunGosei = 294
					ElseIf ZKabeAtu = 5 Then 
						ZKijunTairyoku = 0.49
						ZKijunGosei = 322
					Else
						ZKijunTairyoku = 0.47
						ZKijunGosei = 342
					End If
				ElseIf ZHasiraHaba = 3 Then 
					' Likewise, 0.96/158, 1.7/250 and 2.37/320 are copied from the ZHutanHaba = 1
					' row for ZHasiraHaba = 3, so the two rows must be kept in step when either is
					' edited.
					If ZKabeAtu = 1 Then
						ZKijunTairyoku = 0.96
						ZKijunGosei = 158
					ElseIf ZKabeAtu = 2 Then 
						ZKijunTairyoku = 1.7
						ZKijunGosei = 250
					ElseIf ZKabeAtu = 3 Then 
						ZKijunTairyoku = 2.37
						ZKijunGosei = 320
					ElseIf ZKabeAtu = 4 Then 
						ZKijunTairyoku = 2.3
						ZKijunGosei = 376
					ElseIf ZKabeAtu = 5 Then 
						ZKijunTairyoku = 0.86
						ZKijunGosei = 422
					Else
						ZKijunTairyoku = 0.76
						ZKijunGosei = 458
					End If
				ElseIf ZHasiraHaba = 4 Then 
					If ZKabeAtu = 1 Then
						ZKijunTairyoku = 1.03
						ZKijunGosei = 176
					ElseIf ZKabeAtu = 2 Then 
						ZKijunTairyoku = 1.84
						ZKijunGosei = 290
					ElseIf ZKabeAtu = 3 Then 
						ZKijunTairyoku = 2.56
						ZKijunGosei = 380
					ElseIf ZKabeAtu = 4 Then 
						ZKijunTairyoku = 3.25
						ZKijunGosei = 452
					ElseIf ZKabeAtu = 5 Then 
						ZKijunTairyoku = 3.89
						ZKijunGosei = 516
					Else
						ZKijunTairyoku = 1.41
						ZKijunGosei = 570
					End If
				ElseIf ZHasiraHaba = 5 Then 
					If ZKabeAtu = 1 Then
						ZKijunTairyoku = 1.1
						ZKijunGosei = 202
					ElseIf ZKabeAtu = 2 Then 
						ZKijunTairyoku = 2.07
						ZKijunGosei = 356
					ElseIf ZKabeAtu = 3 Then 
						ZKijunTairyoku = 2.93
						ZKijunGosei = 482
					ElseIf ZKabeAtu = 4 Then 
						ZKijunTairyoku = 3.7
						ZKijunGosei = 588
					ElseIf ZKabeAtu = 5 Then 
						ZKijunTairyoku = 4.44
						ZKijunGosei = 684
					Else
						ZKijunTairyoku = 5.16
						ZKijunGosei = 770
					End If
				Else
					' Reached when ZHasiraZaisyu = 1, ZHutanHaba is not 1 and ZHasiraHaba is
					' outside 2 to 5. A ZKabeAtu of 0 here takes the catch-all, 6.27 and 1084.
					If ZKabeAtu = 1 Then
						ZKijunTairyoku = 1.17
						ZKijunGosei = 226
					ElseIf ZKabeAtu = 2 Then 
						ZKijunTairyoku = 2.28
						ZKijunGosei = 430
					ElseIf ZKabeAtu = 3 Then 
						ZKijunTairyoku = 3.33
						ZKijunGosei = 614
					ElseIf ZKabeAtu = 4 Then 
						ZKijunTairyoku = 4.35
						ZKijunGosei = 782
					ElseIf ZKabeAtu = 5 Then 
						ZKijunTairyoku = 5.32
						ZKijunGosei = 938
					Else
						ZKijunTairyoku = 6.27
						ZKijunGosei = 1084
					End If
				End If
			ElseIf ZHasiraZaisyu = 2 Then 
				' The ZHasiraZaisyu = 2 set has the same shape as the set for 1, with its own
				' values. Worked case with WRekaNo = 2, ZHutanHaba = 1, ZHasiraHaba = 4 and
				' ZKabeAtu = 3: the picked values are 1.51 and 254. Then 0.5 × 1.51 × 100 = 75.5
				' is cut to 75, giving 0.75, and 0.5 × 254 gives 127.
				If ZHutanHaba = 1 Then
					If ZHasiraHaba = 2 Then
						If ZKabeAtu = 1 Then
							ZKijunTairyoku = 0.52
							ZKijunGosei = 88
						ElseIf ZKabeAtu = 2 Then 
							ZKijunTairyoku = 0.93
							ZKijunGosei = 148
						ElseIf ZKabeAtu = 3 Then 
							ZKijunTairyoku = 1.29
							ZKijunGosei = 192
						ElseIf ZKabeAtu = 4 Then 
							ZKijunTairyoku = 1.64
							ZKijunGosei = 230
						ElseIf ZKabeAtu = 5 Then 
							ZKijunTairyoku = 1.96
							ZKijunGosei = 262
						Else
							ZKijunTairyoku = 2.24
							ZKijunGosei = 292
						End If
					ElseIf ZHasiraHaba = 3 Then 
						If ZKabeAtu = 1 Then
							ZKijunTairyoku = 0.54
							ZKijunGosei = 98
						ElseIf ZKabeAtu = 2 Then 
							ZKijunTairyoku = 1
							ZKijunGosei = 168
						ElseIf ZKabeAtu = 3 Then 
							ZKijunTairyoku = 1.41
							ZKijunGosei = 226
						ElseIf ZKabeAtu = 4 Then 
							ZKijunTairyoku = 1.78
							ZKijunGosei = 274
						ElseIf ZKabeAtu = 5 Then 
							ZKijunTairyoku = 2.14
							ZKijunGosei = 318
						Else
							ZKijunTairyoku = 2.48
							ZKijunGosei = 356
						End If
					ElseIf ZHasiraHaba = 4 Then 
						If ZKabeAtu = 1 Then
							ZKijunTairyoku = 0.56
							ZKijunGosei = 104
						ElseIf ZKabeAtu = 2 Then 
							ZKijunTairyoku = 1.06
							ZKijunGosei = 186
						ElseIf ZKabeAtu = 3 Then 
							ZKijunTairyoku = 1.51
							ZKijunGosei = 254
						ElseIf ZKabeAtu = 4 Then 
							ZKijunTairyoku = 1.92
							ZKijunGosei = 314
						ElseIf ZKabeAtu = 5 Then 
							ZKijunTairyoku = 2.31
							ZKijunGosei = 366
						Else
							ZKijunTairyoku = 2.68
							ZKijunGosei = 414
						End If
					ElseIf ZHasiraHaba = 5 Then 
						If ZKabeAtu = 1 Then
							ZKijunTairyoku = 0.58
							ZKijunGosei = 112
						ElseIf ZKabeAtu = 2 Then 
							ZKijunTairyoku = 1.12
							ZKijunGosei = 210
						ElseIf ZKabeAtu = 3 Then 
							ZKijunTairyoku = 1.64
							ZKijunGosei = 298
						ElseIf ZKabeAtu = 4 Then 
							ZKijunTairyoku = 2.13
							ZKijunGosei = 376
						ElseIf ZKabeAtu = 5 Then 
							ZKijunTairyoku = 2.6
							ZKijunGosei = 448
						Else
							ZKijunTairyoku = 3.04
							ZKijunGosei = 514
						End If
					Else
						If ZKabeAtu = 1 Then
							ZKijunTairyoku = 0.6
							ZKijunGosei = 116
						ElseIf ZKabeAtu = 2 Then 
							ZKijunTairyoku = 1.18
							ZKijunGosei = 228
						ElseIf ZKabeAtu = 3 Then 
							ZKijunTairyoku = 1.75
							ZKijunGosei = 336
						ElseIf ZKabeAtu = 4 Then 
							ZKijunTairyoku = 2.31
							ZKijunGosei = 440
						ElseIf ZKabeAtu = 5 Then 
							ZKijunTairyoku = 2.85
							ZKijunGosei = 538
						Else
							ZKijunTairyoku = 3.39
							ZKijunGosei = 634
						End If
					End If
				ElseIf ZHasiraHaba = 2 Then 
					' The second-set pairs 0.93/148, 1.64/230 and 2.24/292 are the ZKabeAtu 2,
					' ZKabeAtu 4 and catch-all pairs of this set's ZHutanHaba = 1 row for
					' ZHasiraHaba = 2.
					If ZKabeAtu = 1 Then
						ZKijunTairyoku = 0.93
						ZKijunGosei = 148
					ElseIf ZKabeAtu = 2 Then 
						ZKijunTairyoku = 1.64
						ZKijunGosei = 230
					ElseIf ZKabeAtu = 3 Then 
						ZKijunTairyoku = 2.24
						ZKijunGosei = 292
					ElseIf ZKabeAtu = 4 Then 
						ZKijunTairyoku = 0.75
						ZKijunGosei = 338
					ElseIf ZKabeAtu = 5 Then 
						ZKijunTairyoku = 0.64
						ZKijunGosei = 374
					Else
						ZKijunTairyoku = 0.6
						ZKijunGosei = 402
					End If
				ElseIf ZHasiraHaba = 3 Then 
					' The same rule holds here: 1/168, 1.78/274 and 2.48/356 come from this set's
					' ZHutanHaba = 1 row for ZHasiraHaba = 3.
					If ZKabeAtu = 1 Then
						ZKijunTairyoku = 1
						ZKijunGosei = 168
					ElseIf ZKabeAtu = 2 Then 
						ZKijunTairyoku = 1.78
						ZKijunGosei = 274
					ElseIf ZKabeAtu = 3 Then 
						ZKijunTairyoku = 2.48
						ZKijunGosei = 356
					ElseIf ZKabeAtu = 4 Then 
						ZKijunTairyoku = 3.15
						ZKijunGosei = 422
					ElseIf ZKabeAtu = 5 Then 
						ZKijunTairyoku = 1.31
						ZKijunGosei = 476
					Else
						ZKijunTairyoku = 1.05
						ZKijunGosei = 524
					End If
				ElseIf ZHasiraHaba = 4 Then 
					If ZKabeAtu = 1 Then
						ZKijunTairyoku = 1.06
						ZKijunGosei = 186
					ElseIf ZKabeAtu = 2 Then 
						ZKijunTairyoku = 1.92
						ZKijunGosei = 314
					ElseIf ZKabeAtu = 3 Then 
						ZKijunTairyoku = 2.68
						ZKijunGosei = 414
					ElseIf ZKabeAtu = 4 Then 
						ZKijunTairyoku = 3.39
						ZKijunGosei = 498
					ElseIf ZKabeAtu = 5 Then 
						ZKijunTairyoku = 4.08
						ZKijunGosei = 572
					Else
						ZKijunTairyoku = 4.74
						ZKijunGosei = 638
					End If
				ElseIf ZHasiraHaba = 5 Then 
					If ZKabeAtu = 1 Then
						ZKijunTairyoku = 1.12
						ZKijunGosei = 210
					ElseIf ZKabeAtu = 2 Then 
						ZKijunTairyoku = 2.13
						ZKijunGosei = 376
					ElseIf ZKabeAtu = 3 Then 
						ZKijunTairyoku = 3.04
						ZKijunGosei = 514
					ElseIf ZKabeAtu = 4 Then 
						ZKijunTairyoku = 3.87
						ZKijunGosei = 636
					ElseIf ZKabeAtu = 5 Then 
						ZKijunTairyoku = 4.66
						ZKijunGosei = 742
					Else
						ZKijunTairyoku = 5.4
						ZKijunGosei = 840
					End If
				Else
					' Reached for ZHasiraZaisyu = 2, ZHutanHaba other than 1 and ZHasiraHaba
					' outside 2 to 5. Its catch-all, 6.43 and 1142, is the largest pair in the
					' graded tables. With WRekaNo = 2, 0.5 × 6.43 × 100 = 321.5 is cut to 321,
					' giving 3.21, and the Gosei becomes 571.
					If ZKabeAtu = 1 Then
						ZKijunTairyoku = 1.18
						ZKijunGosei = 228
					ElseIf ZKabeAtu = 2 Then 
						ZKijunTairyoku = 2.31
						ZKijunGosei = 440
					ElseIf ZKabeAtu = 3 Then 
						ZKijunTairyoku = 3.39
						ZKijunGosei = 634
					ElseIf ZKabeAtu = 4 Then 
						ZKijunTairyoku = 4.43
						ZKijunGosei = 814
					ElseIf ZKabeAtu = 5 Then 
						ZKijunTairyoku = 5.45
						ZKijunGosei = 984
					Else
						ZKijunTairyoku = 6.43
						ZKijunGosei = 1142
					End If
				End If
			ElseIf ZHutanHaba = 1 Then 
				' The enclosing ElseIf belongs to the chain that tests ZHasiraZaisyu. It and the
				' branches after it therefore form the third set, reached when ZHasiraZaisyu is
				' neither 1 nor 2. A ZHasiraZaisyu of 0, 3 or anything else uses these values
				' rather than raising an error.
				If ZHasiraHaba = 2 Then
					If ZKabeAtu = 1 Then
						ZKijunTairyoku = 0.51
						ZKijunGosei = 86
					ElseIf ZKabeAtu = 2 Then 
						ZKijunTairyoku = 0.9
						ZKijunGosei = 142
					ElseIf ZKabeAtu = 3 Then 
						ZKijunTairyoku = 1.26
						ZKijunGosei = 184
					ElseIf ZKabeAtu = 4 Then 
						ZKijunTairyoku = 1.6
						ZKijunGosei = 220
					ElseIf ZKabeAtu = 5 Then 
						ZKijunTairyoku = 1.91
						ZKijunGosei = 250
					Else
						ZKijunTairyoku = 2.15
						ZKijunGosei = 276
					End If
				ElseIf ZHasiraHaba = 3 Then 
					' Worked case: ZHasiraZaisyu = 3, ZHutanHaba = 1, ZHasiraHaba = 3, ZKabeAtu =
					' 3 and WRekaNo = 1 pick 1.38 and 218. Because grade 1 copies straight
					' through, both pass unchanged into ZSanteiTairyoku and ZSanteiGosei.
					If ZKabeAtu = 1 Then
						ZKijunTairyoku = 0.53
						ZKijunGosei = 96
					ElseIf ZKabeAtu = 2 Then 
						ZKijunTairyoku = 0.98
						ZKijunGosei = 164
					ElseIf ZKabeAtu = 3 Then 
						ZKijunTairyoku = 1.38
						ZKijunGosei = 218
					ElseIf ZKabeAtu = 4 Then 
						ZKijunTairyoku = 1.74
						ZKijunGosei = 264
					ElseIf ZKabeAtu = 5 Then 
						ZKijunTairyoku = 2.09
						ZKijunGosei = 304
					Else
						ZKijunTairyoku = 2.43
						ZKijunGosei = 340
					End If
				ElseIf ZHasiraHaba = 4 Then 
					If ZKabeAtu = 1 Then
						ZKijunTairyoku = 0.55
						ZKijunGosei = 102
					ElseIf ZKabeAtu = 2 Then 
						ZKijunTairyoku = 1.05
						ZKijunGosei = 182
					ElseIf ZKabeAtu = 3 Then 
						ZKijunTairyoku = 1.48
						ZKijunGosei = 246
					ElseIf ZKabeAtu = 4 Then 
						ZKijunTairyoku = 1.88
						ZKijunGosei = 302
					ElseIf ZKabeAtu = 5 Then 
						ZKijunTairyoku = 2.26
						ZKijunGosei = 352
					Else
						ZKijunTairyoku = 2.62
						ZKijunGosei = 398
					End If
				ElseIf ZHasiraHaba = 5 Then 
					If ZKabeAtu = 1 Then
						ZKijunTairyoku = 0.58
						ZKijunGosei = 110
					ElseIf ZKabeAtu = 2 Then 
						ZKijunTairyoku = 1.11
						ZKijunGosei = 206
					ElseIf ZKabeAtu = 3 Then 
						ZKijunTairyoku = 1.62
						ZKijunGosei = 292
					ElseIf ZKabeAtu = 4 Then 
						ZKijunTairyoku = 2.1
						ZKijunGosei = 366
					ElseIf ZKabeAtu = 5 Then 
						ZKijunTairyoku = 2.56
						ZKijunGosei = 436
					Else
						ZKijunTairyoku = 2.99
						ZKijunGosei = 500
					End If
				Else
					' Reached in the third set when ZHutanHaba = 1 and ZHasiraHaba is outside 2 to
					' 5. For example, ZHasiraHaba = 0 with ZKabeAtu = 2 gives 1.18 and 228.
					If ZKabeAtu = 1 Then
						ZKijunTairyoku = 0.59
						ZKijunGosei = 116
					ElseIf ZKabeAtu = 2 Then 
						ZKijunTairyoku = 1.18
						ZKijunGosei = 228
					ElseIf ZKabeAtu = 3 Then 
						ZKijunTairyoku = 1.74
						ZKijunGosei = 334
					ElseIf ZKabeAtu = 4 Then 
						ZKijunTairyoku = 2.29
						ZKijunGosei = 436
					ElseIf ZKabeAtu = 5 Then 
						ZKijunTairyoku = 2.83
						ZKijunGosei = 532
					Else
						ZKijunTairyoku = 3.36
						ZKijunGosei = 626
					End If
				End If
			ElseIf ZHasiraHaba = 2 Then 
				' This table sits in the same chain as the ZHasiraZaisyu tests, so it is reached
				' when ZHasiraZaisyu is neither 1 nor 2 and ZHutanHaba is not 1. Its first three
				' pairs, 0.9/142, 1.6/220 and 2.15/276, repeat the ZKabeAtu 2, ZKabeAtu 4 and
				' catch-all pairs of the third set's ZHutanHaba = 1 row for ZHasiraHaba = 2.
				If ZKabeAtu = 1 Then
					ZKijunTairyoku = 0.9
					ZKijunGosei = 142
				ElseIf ZKabeAtu = 2 Then 
					ZKijunTairyoku = 1.6
					ZKijunGosei = 220
				ElseIf ZKabeAtu = 3 Then 
					ZKijunTairyoku = 2.15
					ZKijunGosei = 276
				ElseIf ZKabeAtu = 4 Then 
					ZKijunTairyoku = 0.84
					ZKijunGosei = 316
				ElseIf ZKabeAtu = 5 Then 
					ZKijunTairyoku = 0.71
					ZKijunGosei = 348
				Else
					ZKijunTairyoku = 0.66
					ZKijunGosei = 374
				End If
			ElseIf ZHasiraHaba = 3 Then 
				If ZKabeAtu = 1 Then
					ZKijunTairyoku = 0.98
					ZKijunGosei = 164
				ElseIf ZKabeAtu = 2 Then 
					ZKijunTairyoku = 1.74
					ZKijunGosei = 264
				ElseIf ZKabeAtu = 3 Then 
					ZKijunTairyoku = 2.43
					ZKijunGosei = 340
				ElseIf ZKabeAtu = 4 Then 
					ZKijunTairyoku = 3.06
					ZKijunGosei = 400
				ElseIf ZKabeAtu = 5 Then 
					ZKijunTairyoku = 2.92
					ZKijunGosei = 450
				Else
					ZKijunTairyoku = 1.19
					ZKijunGosei = 492
				End If
			ElseIf ZHasiraHaba = 4 Then 
				If ZKabeAtu = 1 Then
					ZKijunTairyoku = 1.05
					ZKijunGosei = 182
				ElseIf ZKabeAtu = 2 Then 
					ZKijunTairyoku = 1.88
					ZKijunGosei = 302
				ElseIf ZKabeAtu = 3 Then 
					ZKijunTairyoku = 2.62
					ZKijunGosei = 398
				ElseIf ZKabeAtu = 4 Then 
					ZKijunTairyoku = 3.32
					ZKijunGosei = 478
				ElseIf ZKabeAtu = 5 Then 
					ZKijunTairyoku = 3.99
					ZKijunGosei = 546
				Else
					ZKijunTairyoku = 4.62
					ZKijunGosei = 606
				End If
			ElseIf ZHasiraHaba = 5 Then 
				' As in the other sets, 1.11/206, 2.1/366 and 2.99/500 repeat the ZKabeAtu 2,
				' ZKabeAtu 4 and catch-all pairs of the third set's ZHutanHaba = 1 row for
				' ZHasiraHaba = 5.
				If ZKabeAtu = 1 Then
					ZKijunTairyoku = 1.11
					ZKijunGosei = 206
				ElseIf ZKabeAtu = 2 Then 
					ZKijunTairyoku = 2.1
					ZKijunGosei = 366
				ElseIf ZKabeAtu = 3 Then 
					ZKijunTairyoku = 2.99
					ZKijunGosei = 500
				ElseIf ZKabeAtu = 4 Then 
					ZKijunTairyoku = 3.8
					ZKijunGosei = 614
				ElseIf ZKabeAtu = 5 Then 
					ZKijunTairyoku = 4.55
					ZKijunGosei = 714
				Else
					ZKijunTairyoku = 5.28
					ZKijunGosei = 806
				End If
			Else
				' The last Else of the whole material chain. It catches ZHasiraZaisyu other than 1
				' or 2, ZHutanHaba other than 1 and ZHasiraHaba outside 2 to 5. For example,
				' ZHasiraZaisyu = 3, ZHutanHaba = 2, ZHasiraHaba = 6 and ZKabeAtu = 6 give 6.36
				' and 1116.
				If ZKabeAtu = 1 Then
					ZKijunTairyoku = 1.18
					ZKijunGosei = 228
				ElseIf ZKabeAtu = 2 Then 
					ZKijunTairyoku = 2.29
					ZKijunGosei = 436
				ElseIf ZKabeAtu = 3 Then 
					ZKijunTairyoku = 3.36
					ZKijunGosei = 626
				ElseIf ZKabeAtu = 4 Then 
					ZKijunTairyoku = 4.39
					ZKijunGosei = 800
				ElseIf ZKabeAtu = 5 Then 
					ZKijunTairyoku = 5.39
					ZKijunGosei = 964
				Else
					ZKijunTairyoku = 6.36
					ZKijunGosei = 1116
				End If
			End If
			
			' Exact equality on WRekaTeigen works only because it holds one of the three literal
			' values set above. Grade 1 copies both table values unchanged and grade 0 zeroes
			' both, so neither case goes through the truncation below.
			If WRekaTeigen = 1 Then
				ZSanteiTairyoku = ZKijunTairyoku
				ZSanteiGosei = ZKijunGosei
			ElseIf WRekaTeigen = 0 Then 
				' Only the calculated pair is zeroed. ZKijunTairyoku and ZKijunGosei keep the
				' table values picked above, so after a call with WRekaNo = 3 a reader sees a
				' nonzero rated strength beside a zero calculated one.
				ZSanteiTairyoku = 0
				ZSanteiGosei = 0
			Else
				' Only reached with WRekaTeigen = 0.5, because the branch above always sets it to
				' exactly 1, 0.5 or 0 before the test at the top. The product is scaled by 100,
				' cut with Fix and scaled back, so two decimals are kept and the third is dropped,
				' never rounded up. For example, 0.5 × 1.23 = 0.615, then × 100 = 61.5, Fix gives
				' 61, and the result is 0.61. Table values are all positive, so truncating toward
				' zero here always rounds down.
				ZSanteiTairyoku = Fix(WRekaTeigen * ZKijunTairyoku * 100) / 100
				' Truncated to a whole number with no scaling. Every Gosei table value is even, so
				' halving leaves it whole, as 0.5 × 258 = 129. An odd table value would lose its
				' half, as 0.5 × 137 = 68.5 becomes 68.
				ZSanteiGosei = Fix(WRekaTeigen * ZKijunGosei)
			End If
		End If
		
	End Sub
#End Region
#Region "土台大引き断面性能算出処理3"
#End Region
#Region "土台大引き断面性能算出処理4"
#End Region
#Region "土台大引き断面性能算出処理4LVL"
#End Region
#Region "管柱断面性能算出処理2"
#End Region
#Region "管柱断面性能算出処理3"
#End Region
#Region "管柱風圧応力と地震応力検定用"
#End Region
#Region "管柱着色処理"
#End Region
#Region "管柱耐力要素算出処理"
#End Region
#Region "管柱座屈耐力算出処理"
#End Region
#Region "管柱壁倍率算出処理"
#End Region
#Region "火打梁断面性能算出処理2"
#End Region
#Region "火打梁断面性能算出処理3"
#End Region
#Region "火打梁座屈耐力算出処理"
#End Region
#Region "火打梁着色処理"
#End Region
#Region "火打梁検定率算出処理3"
#End Region
#Region "火打梁検定2"
#End Region
#Region "火打梁検定3"
#End Region
#Region "土台早見表と管柱早見表の間隔設定"
#End Region
#Region "早見表構造用合板壁倍率が入る壁長の数字色処理"
#End Region
#Region "火打梁構造用合板壁倍率が入る壁長の数字色処理"
#End Region
#Region "火打梁穴欠け補正についての警告処理"
#End Region
End Class
