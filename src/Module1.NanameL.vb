' For each entry up to KenkokuSetugoCount, sets the factor in column 9 of KenkokuSetugo1 and
' KenkokuSetugo2 to 0.4, 0.6, 1 or 1.2. The choice depends on whether the entry's coordinates
' fall, within SakuzuGosa, on a width limit or on the start point of a CadData line of type 9. It
' also depends on whether the column-15 text is "有", and on the flags SumiKakuChk and L1HasiraCHK.
' NanameSinData(NTori, 0) picks the axis: 3 tests column 1 against XWidth1/XWidth2, and 4 tests
' column 16 against YWidth1/YWidth2. All of these are shared module state that must be filled
' before the call.
Imports Microsoft.VisualBasic
Imports System
Partial Module Module1

	''' <summary>
	''' NTori stays the same for the whole loop, so every entry takes the same one of the four
	''' branches; a mode other than 3 or 4 leaves only the defaults.
	''' </summary>
	Sub NanameL()
		Dim I As Integer
		Dim Tyodan As String = ""

		For I = 1 To KenkokuSetugoCount
			LLL = 0
			' Defaults for every entry: KenkokuSetugo2 gets 0.6 and KenkokuSetugo1 gets 1. Every
			' later rule overwrites these, and the "= 0.4" tests further down rely on this reset
			' happening first in each pass.
			KenkokuSetugo2(I, 9) = 0.6
			KenkokuSetugo1(I, 9) = 1

			Tyodan = ""
			' Val returns 0 for non-numeric text such as "有", so that text is copied into Tyodan.
			' Numeric text like "3" leaves Tyodan empty, and "0" becomes "0", which still fails
			' the "有" tests.
			If Val(KenkokuSetugo2(I, 15)) = 0 Then
				Tyodan = KenkokuSetugo2(I, 15)
			End If
			'-------------------------------------------------------火打ち

			If NanameSinData(NTori, 0) = 3 And XWidth2(0) = XWidth2(1) Then
				'Z強軸方向の火打材　向かって右下がり（１側）
				If Tyodan = "有" Then
					' Matching a type-9 CadData line whose column 8 is 1 means the KenkokuSetugo1
					' end (columns 1 and 16) lies inside a tolerance box around the line's point
					' (columns 1 and 2). For example, with SakuzuGosa 1 and a point at 100, values
					' from 99 to 101 match.
					If SumiKakuChk Then
						For J As Integer = 1 To LineCount
							If CadData(J, 0) = 9 And CadData(J, 8) = 1 Then
								If KenkokuSetugo1(I, 1) >= CadData(J, 1) - SakuzuGosa And KenkokuSetugo1(I, 1) <= CadData(J, 1) + SakuzuGosa _
									And KenkokuSetugo1(I, 16) >= CadData(J, 2) - SakuzuGosa And KenkokuSetugo1(I, 16) <= CadData(J, 2) + SakuzuGosa Then
									KenkokuSetugo1(I, 9) = 0.6
									' GoTo L0 ends work on this entry at once, so the L1HasiraCHK
									' step below cannot raise the factor to 1.2.
									GoTo L0
								End If

							End If
						Next

						' The factor becomes 1.2 only when the KenkokuSetugo2 end sits on a type-9
						' line with column 8 equal to 2; otherwise it stays at the default 1.
						If L1HasiraCHK = False Then
							For J As Integer = 1 To LineCount
								If CadData(J, 0) = 9 And CadData(J, 8) = 2 Then
									If KenkokuSetugo2(I, 1) >= CadData(J, 1) - SakuzuGosa And KenkokuSetugo2(I, 1) <= CadData(J, 1) + SakuzuGosa _
										And KenkokuSetugo2(I, 16) >= CadData(J, 2) - SakuzuGosa And KenkokuSetugo2(I, 16) <= CadData(J, 2) + SakuzuGosa Then
										KenkokuSetugo1(I, 9) = 1.2
										Exit For
									End If
								End If
							Next
						End If
					Else
						' The order matters here: 1.2 is set first, then replaced by 0.6 when the
						' end lies on either XWidth1 limit.
						If L1HasiraCHK = False Then
							KenkokuSetugo1(I, 9) = 1.2
						End If
						' And binds tighter than Or, so this reads as "near XWidth1(0)" Or "near
						' XWidth1(1)".
						If KenkokuSetugo1(I, 1) >= XWidth1(0) - SakuzuGosa And KenkokuSetugo1(I, 1) <= XWidth1(0) + SakuzuGosa _
							Or KenkokuSetugo1(I, 1) >= XWidth1(1) - SakuzuGosa And KenkokuSetugo1(I, 1) <= XWidth1(1) + SakuzuGosa Then
							KenkokuSetugo1(I, 9) = 0.6
						End If
					End If
				Else
					' Outside both XWidth1 limits the factor is always 0.6; at a limit it is 0.4
					' unless SumiKakuChk finds no matching type-9 line.
					If KenkokuSetugo1(I, 1) >= XWidth1(0) - SakuzuGosa And KenkokuSetugo1(I, 1) <= XWidth1(0) + SakuzuGosa _
						Or KenkokuSetugo1(I, 1) >= XWidth1(1) - SakuzuGosa And KenkokuSetugo1(I, 1) <= XWidth1(1) + SakuzuGosa Then
						If SumiKakuChk Then
							For J As Integer = 1 To LineCount
								If CadData(J, 0) = 9 And CadData(J, 8) = 1 Then
									If KenkokuSetugo1(I, 1) >= CadData(J, 1) - SakuzuGosa And KenkokuSetugo1(I, 1) <= CadData(J, 1) + SakuzuGosa _
										And KenkokuSetugo1(I, 16) >= CadData(J, 2) - SakuzuGosa And KenkokuSetugo1(I, 16) <= CadData(J, 2) + SakuzuGosa Then
										KenkokuSetugo1(I, 9) = 0.4
										GoTo L0
									End If
								End If
							Next
							' Reached only when no CadData line matched, because a match jumps to
							' L0.
							KenkokuSetugo1(I, 9) = 0.6
						Else
							KenkokuSetugo1(I, 9) = 0.4
						End If
					Else
						KenkokuSetugo1(I, 9) = 0.6
					End If
				End If
				'-------------------------------------------------------火打ち

			ElseIf NanameSinData(NTori, 0) = 3 Then
				' KenkokuSetugo2 is decided before KenkokuSetugo1 because the 1.2 rules below test
				' for KenkokuSetugo2(I, 9) = 0.4. With SumiKakuChk on and no matching line it
				' keeps 0.6.
				If KenkokuSetugo2(I, 1) >= XWidth2(0) - SakuzuGosa And KenkokuSetugo2(I, 1) <= XWidth2(0) + SakuzuGosa _
					Or KenkokuSetugo2(I, 1) >= XWidth2(1) - SakuzuGosa And KenkokuSetugo2(I, 1) <= XWidth2(1) + SakuzuGosa Then
					If SumiKakuChk Then
						For J As Integer = 1 To LineCount
							If CadData(J, 0) = 9 And CadData(J, 8) = 2 Then
								If KenkokuSetugo2(I, 1) >= CadData(J, 1) - SakuzuGosa And KenkokuSetugo2(I, 1) <= CadData(J, 1) + SakuzuGosa _
									And KenkokuSetugo2(I, 16) >= CadData(J, 2) - SakuzuGosa And KenkokuSetugo2(I, 16) <= CadData(J, 2) + SakuzuGosa Then
									KenkokuSetugo2(I, 9) = 0.4
									Exit For
								End If
							End If
						Next

					Else
						KenkokuSetugo2(I, 9) = 0.4
					End If
				End If

				' Tests the KenkokuSetugo1 end against the outer XWidth1 limits, while the block
				' above tested the KenkokuSetugo2 end against XWidth2.
				If KenkokuSetugo1(I, 1) >= XWidth1(0) - SakuzuGosa And KenkokuSetugo1(I, 1) <= XWidth1(0) + SakuzuGosa _
					Or KenkokuSetugo1(I, 1) >= XWidth1(1) - SakuzuGosa And KenkokuSetugo1(I, 1) <= XWidth1(1) + SakuzuGosa Then
					If Tyodan = "有" Then
						If SumiKakuChk Then
							For J As Integer = 1 To LineCount
								If CadData(J, 0) = 9 And CadData(J, 8) = 1 Then
									If KenkokuSetugo1(I, 1) >= CadData(J, 1) - SakuzuGosa And KenkokuSetugo1(I, 1) <= CadData(J, 1) + SakuzuGosa _
										And KenkokuSetugo1(I, 16) >= CadData(J, 2) - SakuzuGosa And KenkokuSetugo1(I, 16) <= CadData(J, 2) + SakuzuGosa Then
										KenkokuSetugo1(I, 9) = 0.6
										GoTo L0
									End If
								End If
							Next
							' 1.2 is allowed only if the other end took 0.4 earlier in this same
							' pass; otherwise the factor stays at 1.
							If L1HasiraCHK = False And KenkokuSetugo2(I, 9) = 0.4 Then
								KenkokuSetugo1(I, 9) = 1.2
							End If
						Else
							KenkokuSetugo1(I, 9) = 0.6
						End If
					Else
						If SumiKakuChk Then
							For J As Integer = 1 To LineCount
								If CadData(J, 0) = 9 And CadData(J, 8) = 1 Then
									If KenkokuSetugo1(I, 1) >= CadData(J, 1) - SakuzuGosa And KenkokuSetugo1(I, 1) <= CadData(J, 1) + SakuzuGosa _
									 And KenkokuSetugo1(I, 16) >= CadData(J, 2) - SakuzuGosa And KenkokuSetugo1(I, 16) <= CadData(J, 2) + SakuzuGosa Then
										KenkokuSetugo1(I, 9) = 0.4
										GoTo L0
									End If
								End If
							Next
							' Outside the span from XWidth2(0) to XWidth2(1), widened by
							' SakuzuGosa, the factor becomes 0.6; inside that span it stays 1.
							If KenkokuSetugo1(I, 1) < XWidth2(0) - SakuzuGosa Or KenkokuSetugo1(I, 1) > XWidth2(1) + SakuzuGosa Then
								KenkokuSetugo1(I, 9) = 0.6
							End If
						Else
							KenkokuSetugo1(I, 9) = 0.4
						End If
					End If
				Else
					' When the entry is at neither XWidth1 limit, it gets 0.6 without "有" when
					' outside the XWidth2 span. With "有", it gets 1.2 when L1HasiraCHK is off and
					' the other end took 0.4; any other case keeps 1.
					If Tyodan <> "有" And (KenkokuSetugo1(I, 1) < XWidth2(0) - SakuzuGosa Or KenkokuSetugo1(I, 1) > XWidth2(1) + SakuzuGosa) Then
						KenkokuSetugo1(I, 9) = 0.6
					ElseIf L1HasiraCHK = False And Tyodan = "有" And KenkokuSetugo2(I, 9) = 0.4 Then
						KenkokuSetugo1(I, 9) = 1.2
					End If

				End If
				'-------------------------------------------------------火打ち
			ElseIf NanameSinData(NTori, 0) = 4 And YWidth2(0) = YWidth2(1) Then
				'Z強軸方向の火打材　向かって右下がり（１側）
				If Tyodan = "有" Then
					' Same rules as the equal-XWidth2 branch, but the limit tests use column 16
					' against YWidth1.
					If SumiKakuChk Then
						For J As Integer = 1 To LineCount
							If CadData(J, 0) = 9 And CadData(J, 8) = 1 Then
								If KenkokuSetugo1(I, 1) >= CadData(J, 1) - SakuzuGosa And KenkokuSetugo1(I, 1) <= CadData(J, 1) + SakuzuGosa _
									And KenkokuSetugo1(I, 16) >= CadData(J, 2) - SakuzuGosa And KenkokuSetugo1(I, 16) <= CadData(J, 2) + SakuzuGosa Then
									KenkokuSetugo1(I, 9) = 0.6
									GoTo L0
								End If

							End If
						Next

						If L1HasiraCHK = False Then
							For J As Integer = 1 To LineCount
								If CadData(J, 0) = 9 And CadData(J, 8) = 2 Then
									If KenkokuSetugo2(I, 1) >= CadData(J, 1) - SakuzuGosa And KenkokuSetugo2(I, 1) <= CadData(J, 1) + SakuzuGosa _
										And KenkokuSetugo2(I, 16) >= CadData(J, 2) - SakuzuGosa And KenkokuSetugo2(I, 16) <= CadData(J, 2) + SakuzuGosa Then
										KenkokuSetugo1(I, 9) = 1.2
										Exit For
									End If
								End If
							Next
						End If
					Else
						If L1HasiraCHK = False Then
							KenkokuSetugo1(I, 9) = 1.2
						End If
						If KenkokuSetugo1(I, 16) >= YWidth1(0) - SakuzuGosa And KenkokuSetugo1(I, 16) <= YWidth1(0) + SakuzuGosa _
							Or KenkokuSetugo1(I, 16) >= YWidth1(1) - SakuzuGosa And KenkokuSetugo1(I, 16) <= YWidth1(1) + SakuzuGosa Then
							KenkokuSetugo1(I, 9) = 0.6
						End If
					End If
				Else
					' Same decision as the mode-3 version: 0.6 away from the YWidth1 limits, and
					' 0.4 at a limit unless SumiKakuChk finds no matching line.
					If KenkokuSetugo1(I, 16) >= YWidth1(0) - SakuzuGosa And KenkokuSetugo1(I, 16) <= YWidth1(0) + SakuzuGosa _
						Or KenkokuSetugo1(I, 16) >= YWidth1(1) - SakuzuGosa And KenkokuSetugo1(I, 16) <= YWidth1(1) + SakuzuGosa Then
						If SumiKakuChk Then
							For J As Integer = 1 To LineCount
								If CadData(J, 0) = 9 And CadData(J, 8) = 1 Then
									If KenkokuSetugo1(I, 1) >= CadData(J, 1) - SakuzuGosa And KenkokuSetugo1(I, 1) <= CadData(J, 1) + SakuzuGosa _
										And KenkokuSetugo1(I, 16) >= CadData(J, 2) - SakuzuGosa And KenkokuSetugo1(I, 16) <= CadData(J, 2) + SakuzuGosa Then
										KenkokuSetugo1(I, 9) = 0.4
										GoTo L0
									End If
								End If
							Next
							KenkokuSetugo1(I, 9) = 0.6
						Else
							KenkokuSetugo1(I, 9) = 0.4
						End If
					Else
						KenkokuSetugo1(I, 9) = 0.6
					End If
				End If
				'-------------------------------------------------------火打ち
			ElseIf NanameSinData(NTori, 0) = 4 Then
				' Mirror of the mode-3 KenkokuSetugo2 step, using column 16 and YWidth2. It must
				' stay ahead of the KenkokuSetugo1 tests below.
				If KenkokuSetugo2(I, 16) >= YWidth2(0) - SakuzuGosa And KenkokuSetugo2(I, 16) <= YWidth2(0) + SakuzuGosa _
						Or KenkokuSetugo2(I, 16) >= YWidth2(1) - SakuzuGosa And KenkokuSetugo2(I, 16) <= YWidth2(1) + SakuzuGosa Then
					If SumiKakuChk Then
						For J As Integer = 1 To LineCount
							If CadData(J, 0) = 9 And CadData(J, 8) = 2 Then
								If KenkokuSetugo2(I, 1) >= CadData(J, 1) - SakuzuGosa And KenkokuSetugo2(I, 1) <= CadData(J, 1) + SakuzuGosa _
									And KenkokuSetugo2(I, 16) >= CadData(J, 2) - SakuzuGosa And KenkokuSetugo2(I, 16) <= CadData(J, 2) + SakuzuGosa Then
									KenkokuSetugo2(I, 9) = 0.4
									Exit For
								End If
							End If
						Next

					Else
						KenkokuSetugo2(I, 9) = 0.4
					End If
				End If
				If KenkokuSetugo1(I, 16) >= YWidth1(0) - SakuzuGosa And KenkokuSetugo1(I, 16) <= YWidth1(0) + SakuzuGosa _
					Or KenkokuSetugo1(I, 16) >= YWidth1(1) - SakuzuGosa And KenkokuSetugo1(I, 16) <= YWidth1(1) + SakuzuGosa Then
					If Tyodan = "有" Then
						If SumiKakuChk Then
							For J As Integer = 1 To LineCount
								If CadData(J, 0) = 9 And CadData(J, 8) = 1 Then
									If KenkokuSetugo1(I, 1) >= CadData(J, 1) - SakuzuGosa And KenkokuSetugo1(I, 1) <= CadData(J, 1) + SakuzuGosa _
									 And KenkokuSetugo1(I, 16) >= CadData(J, 2) - SakuzuGosa And KenkokuSetugo1(I, 16) <= CadData(J, 2) + SakuzuGosa Then
										KenkokuSetugo1(I, 9) = 0.6
										GoTo L0
									End If
								End If
							Next

							' As in mode 3, 1.2 depends on KenkokuSetugo2 having been set to 0.4
							' in this pass.
							If L1HasiraCHK = False And KenkokuSetugo2(I, 9) = 0.4 Then
								KenkokuSetugo1(I, 9) = 1.2
							End If
						Else
							KenkokuSetugo1(I, 9) = 0.6
						End If
					Else
						If SumiKakuChk Then
							For J As Integer = 1 To LineCount
								If CadData(J, 0) = 9 And CadData(J, 8) = 1 Then
									If KenkokuSetugo1(I, 1) >= CadData(J, 1) - SakuzuGosa And KenkokuSetugo1(I, 1) <= CadData(J, 1) + SakuzuGosa _
									 And KenkokuSetugo1(I, 16) >= CadData(J, 2) - SakuzuGosa And KenkokuSetugo1(I, 16) <= CadData(J, 2) + SakuzuGosa Then
										KenkokuSetugo1(I, 9) = 0.4
										GoTo L0
									End If
								End If
							Next

							' Outside the YWidth2 span widened by SakuzuGosa the factor becomes
							' 0.6; otherwise the default 1 remains.
							If Tyodan <> "有" And (KenkokuSetugo1(I, 16) < YWidth2(0) - SakuzuGosa Or KenkokuSetugo1(I, 16) > YWidth2(1) + SakuzuGosa) Then
								KenkokuSetugo1(I, 9) = 0.6
							End If
						Else
							KenkokuSetugo1(I, 9) = 0.4
						End If
					End If
				Else
					' Same fallback as the mode-3 else branch, applied to column 16 and the
					' YWidth2 span.
					If Tyodan <> "有" And (KenkokuSetugo1(I, 16) < YWidth2(0) - SakuzuGosa Or KenkokuSetugo1(I, 16) > YWidth2(1) + SakuzuGosa) Then
						KenkokuSetugo1(I, 9) = 0.6
					ElseIf L1HasiraCHK = False And Tyodan = "有" And KenkokuSetugo2(I, 9) = 0.4 Then
						KenkokuSetugo1(I, 9) = 1.2
					End If
				End If
			End If
' Target of every GoTo; it only advances to the next entry, leaving any factors already set.
L0:
		Next

	End Sub

End Module
