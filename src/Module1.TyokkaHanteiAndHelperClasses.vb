' Checks a position or segment against the loaded drawing lines, and adds two small helper
' classes. The three checks read shared arrays and compare coordinates within the tolerance
' SakuzuGosa. CadData rows run from 1 to LineCount: column 0 holds a type code, columns 1 to 4
' hold endpoint coordinates, and column 8 is matched against TyokkaZahyo(5) minus one. TyokkaZahyo
' carries the query coordinates in 1 to 4. The wall and column checks report a match by setting
' TyokkaZahyo(0) to 1, and the grid check reports one by setting TorisinHenNO to 1000. VBStrings
' measures Shift_JIS byte length, and TabPageManager hides or shows tab pages by rebuilding the
' page collection.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Reflection
Partial Module Module1


	'通し芯図形データ

	'************************************************************
	'直下に耐力壁チェック ＜耐力壁チェック(4)＞
	'************************************************************

	Public Sub TyokkaKabeHantei()
		' Treats TyokkaZahyo(1..4) as the X1,Y1,X2,Y2 of a segment, which must be horizontal or
		' vertical. It looks for a straight type-4 line in the row set whose column 8 equals
		' TyokkaZahyo(5)-1 and whose column 20 is 0. The routine only ever writes 1 to
		' TyokkaZahyo(0), so the caller sets the starting value. A diagonal segment matches
		' neither branch and leaves the flag untouched.
		Dim i As Integer

		'直下の耐力壁チェック
		'■直下にX方向の壁がある場合
		If TyokkaZahyo(2) = TyokkaZahyo(4) Then
			For i = 1 To LineCount
				' The candidate must itself be horizontal and lie on the same Y as the segment,
				' within SakuzuGosa.
				If CadData(i, 8) = TyokkaZahyo(5) - 1 And CadData(i, 0) = 4 And CadData(i, 20) = 0 And CadData(i, 2) = CadData(i, 4) And CadData(i, 2) >= TyokkaZahyo(2) - SakuzuGosa And CadData(i, 2) <= TyokkaZahyo(2) + SakuzuGosa Then 'Y1,Y2一致 && 直線の場合のみ
					If CadData(i, 1) < CadData(i, 3) Then 'X1<X2
						' Pattern i: both segment ends fall inside the line's span. With a
						' tolerance of 1, a segment from 100 to 200 against a line from 0 to 300
						' gives 100>=-1, 200>=-1, 100<=301 and 200<=301, so it matches.
						If TyokkaZahyo(1) >= CadData(i, 1) - SakuzuGosa And TyokkaZahyo(3) >= CadData(i, 1) - SakuzuGosa And TyokkaZahyo(1) <= CadData(i, 3) + SakuzuGosa And TyokkaZahyo(3) <= CadData(i, 3) + SakuzuGosa Then  'パターンi: 上側X1-X2, 下側Xa-Xb
							TyokkaZahyo(0) = 1 : Exit For
						ElseIf (CadData(i, 1) >= TyokkaZahyo(1) - SakuzuGosa And CadData(i, 3) >= TyokkaZahyo(1) - SakuzuGosa And CadData(i, 1) <= TyokkaZahyo(3) + SakuzuGosa And CadData(i, 3) <= TyokkaZahyo(3) + SakuzuGosa) Or (CadData(i, 1) >= TyokkaZahyo(3) - SakuzuGosa And CadData(i, 3) >= TyokkaZahyo(3) - SakuzuGosa And CadData(i, 1) <= TyokkaZahyo(1) + SakuzuGosa And CadData(i, 3) <= TyokkaZahyo(1) + SakuzuGosa) Then 'パターンa: 上側X1-X2, 下側Xa-Xb
							' Pattern a: the line lies inside the segment, with the segment's ends
							' taken in either order. A line from 120 to 180 matches a segment from
							' 100 to 200. A partial overlap such as 150 to 300 fails both patterns
							' and is not a match.
							TyokkaZahyo(0) = 1 : Exit For
						End If
					Else 'X1>=X2
						' Same two tests, with the line's ends swapped so that column 3 is the low
						' end.
						If TyokkaZahyo(1) >= CadData(i, 3) - SakuzuGosa And TyokkaZahyo(3) >= CadData(i, 3) - SakuzuGosa And TyokkaZahyo(1) <= CadData(i, 1) + SakuzuGosa And TyokkaZahyo(3) <= CadData(i, 1) + SakuzuGosa Then  'パターンi: 上側X1-X2, 下側Xa-Xb
							TyokkaZahyo(0) = 1 : Exit For
						ElseIf (CadData(i, 1) >= TyokkaZahyo(1) - SakuzuGosa And CadData(i, 3) >= TyokkaZahyo(1) - SakuzuGosa And CadData(i, 1) <= TyokkaZahyo(3) + SakuzuGosa And CadData(i, 3) <= TyokkaZahyo(3) + SakuzuGosa) Or (CadData(i, 1) >= TyokkaZahyo(3) - SakuzuGosa And CadData(i, 3) >= TyokkaZahyo(3) - SakuzuGosa And CadData(i, 1) <= TyokkaZahyo(1) + SakuzuGosa And CadData(i, 3) <= TyokkaZahyo(1) + SakuzuGosa) Then 'パターンa: 上側X1-X2, 下側Xa-Xb
							TyokkaZahyo(0) = 1 : Exit For
						End If
					End If
				End If
			Next
		ElseIf TyokkaZahyo(1) = TyokkaZahyo(3) Then
			' Vertical mirror of the branch above, comparing Y columns 2 and 4 on a shared X.
			For i = 1 To LineCount
				If CadData(i, 8) = TyokkaZahyo(5) - 1 And CadData(i, 0) = 4 And CadData(i, 20) = 0 And CadData(i, 1) = CadData(i, 3) And CadData(i, 1) >= TyokkaZahyo(1) - SakuzuGosa And CadData(i, 1) <= TyokkaZahyo(1) + SakuzuGosa Then 'X1,X2一致 && 直線の場合のみ
					If CadData(i, 2) < CadData(i, 4) Then 'Y1<Y2
						If TyokkaZahyo(2) >= CadData(i, 2) - SakuzuGosa And TyokkaZahyo(4) >= CadData(i, 2) - SakuzuGosa And TyokkaZahyo(2) <= CadData(i, 4) + SakuzuGosa And TyokkaZahyo(4) <= CadData(i, 4) + SakuzuGosa Then  'パターンi: 上側X1-X2, 下側Xa-Xb
							TyokkaZahyo(0) = 1 : Exit For
						ElseIf (CadData(i, 2) >= TyokkaZahyo(2) - SakuzuGosa And CadData(i, 4) >= TyokkaZahyo(2) - SakuzuGosa And CadData(i, 2) <= TyokkaZahyo(4) + SakuzuGosa And CadData(i, 4) <= TyokkaZahyo(4) + SakuzuGosa) Or (CadData(i, 2) >= TyokkaZahyo(4) - SakuzuGosa And CadData(i, 4) >= TyokkaZahyo(4) - SakuzuGosa And CadData(i, 2) <= TyokkaZahyo(2) + SakuzuGosa And CadData(i, 4) <= TyokkaZahyo(2) + SakuzuGosa) Then 'パターンa: 上側X1-X2, 下側Xa-Xb
							TyokkaZahyo(0) = 1 : Exit For
						End If
					Else 'Y1>=Y2
						If TyokkaZahyo(2) >= CadData(i, 4) - SakuzuGosa And TyokkaZahyo(4) >= CadData(i, 4) - SakuzuGosa And TyokkaZahyo(2) <= CadData(i, 2) + SakuzuGosa And TyokkaZahyo(4) <= CadData(i, 2) + SakuzuGosa Then  'パターンi: 上側X1-X2, 下側Xa-Xb
							TyokkaZahyo(0) = 1 : Exit For
						ElseIf (CadData(i, 2) >= TyokkaZahyo(2) - SakuzuGosa And CadData(i, 4) >= TyokkaZahyo(2) - SakuzuGosa And CadData(i, 2) <= TyokkaZahyo(4) + SakuzuGosa And CadData(i, 4) <= TyokkaZahyo(4) + SakuzuGosa) Or (CadData(i, 2) >= TyokkaZahyo(4) - SakuzuGosa And CadData(i, 4) >= TyokkaZahyo(4) - SakuzuGosa And CadData(i, 2) <= TyokkaZahyo(2) + SakuzuGosa And CadData(i, 4) <= TyokkaZahyo(2) + SakuzuGosa) Then 'パターンa: 上側X1-X2, 下側Xa-Xb
							TyokkaZahyo(0) = 1 : Exit For
						End If
					End If
				End If
			Next
		End If

	End Sub

	'************************************************************
	'直下に柱・筋交 ＜耐力壁チェック(6)＞
	'************************************************************

	Public Sub TyokkaHasiraHantei()
		' Treats TyokkaZahyo(1),(2) as a point and sets the flag when, on the row set one below
		' TyokkaZahyo(5), a type-4 or type-6 entry starts at that point within SakuzuGosa. The
		' scan stops at the first hit.
		Dim i As Integer

		For i = 1 To LineCount
			If (CadData(i, 8) = TyokkaZahyo(5) - 1 And (CadData(i, 0) = 4 Or CadData(i, 0) = 6)) Then
				If TyokkaZahyo(1) >= CadData(i, 1) - SakuzuGosa And TyokkaZahyo(1) <= CadData(i, 1) + SakuzuGosa And TyokkaZahyo(2) >= CadData(i, 2) - SakuzuGosa And TyokkaZahyo(2) <= CadData(i, 2) + SakuzuGosa Then
					TyokkaZahyo(0) = 1
					Exit For
				End If
			End If
			' Only type-4 lines are also matched at their end point in columns 3 and 4. Type 6 is
			' checked at its start point only.
			If CadData(i, 8) = TyokkaZahyo(5) - 1 And CadData(i, 0) = 4 Then
				If TyokkaZahyo(1) >= CadData(i, 3) - SakuzuGosa And TyokkaZahyo(1) <= CadData(i, 3) + SakuzuGosa And TyokkaZahyo(2) >= CadData(i, 4) - SakuzuGosa And TyokkaZahyo(2) <= CadData(i, 4) + SakuzuGosa Then
					TyokkaZahyo(0) = 1
					Exit For
				End If
			End If
		Next i

	End Sub

	'************************************************************
	'芯図形チェック
	'************************************************************

	Sub Ippan_TorisinChk()
		' Looks up grid line TorisinHenNO in SinData. Code 1 compares the X in column 1 and code 2
		' compares the Y in column 2. It searches type-4 lines on every row set whose two ends
		' both sit on that coordinate within SakuzuGosa.
		Dim i As Integer

		If SinData(TorisinHenNO, 0) = 1 Then
			For i = 1 To LineCount
				' Both X1 and X2 must be near the grid X, so only lines running along that X
				' qualify.
				If CadData(i, 0) = 4 And Val(CadData(i, 1)) - SakuzuGosa <= Val(SinData(TorisinHenNO, 1)) And Val(CadData(i, 1)) + SakuzuGosa >= Val(SinData(TorisinHenNO, 1)) And Val(CadData(i, 3)) - SakuzuGosa <= Val(SinData(TorisinHenNO, 1)) And Val(CadData(i, 3)) + SakuzuGosa >= Val(SinData(TorisinHenNO, 1)) Then
					GoTo Golbl
				End If
			Next
			Exit Sub
		ElseIf SinData(TorisinHenNO, 0) = 2 Then
			For i = 1 To LineCount
                If CadData(i, 0) = 4 And Val(CadData(i, 2)) - SakuzuGosa <= Val(SinData(TorisinHenNO, 2)) And Val(CadData(i, 2)) + SakuzuGosa >= Val(SinData(TorisinHenNO, 2)) And Val(CadData(i, 4)) - SakuzuGosa <= Val(SinData(TorisinHenNO, 2)) And Val(CadData(i, 4)) + SakuzuGosa >= Val(SinData(TorisinHenNO, 2)) Then
					GoTo Golbl
                End If
			Next
			Exit Sub
		End If
		' Any other code in SinData(TorisinHenNO, 0) returns without searching.
		Exit Sub

Golbl:
		' A found line is reported by overwriting TorisinHenNO with 1000. Otherwise it keeps its
		' value.
		TorisinHenNO = 1000

	End Sub
#Region "独自クラス宣言"
	Class VBStrings
		''' <summary>
		''' VB6のStrings.LenB関数と同じ動作をコーディングしました。
		''' </summary>
		Public Shared Function LenB(ByVal stTarget As String) As Integer

			' Counts bytes in Shift_JIS, so "Aあ" gives 1 + 2 = 3.
			Dim iLenB As Integer = System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(stTarget)

			Return iLenB
		End Function
	End Class

    Public Class TabPageManager
        ''' <summary>
        ''' Snapshot of every page, taken at construction and held in the original order. Pages stay
        ''' referenced here while they are removed from the control.
        ''' </summary>
        Dim _tabPageInfos As TabPageInfo() = Nothing
        Dim _tabControl As TabControl = Nothing

        Public Sub New(ByVal crl As TabControl)
            _tabControl = crl
            ' Sized to the page count. A control with no pages yields an empty array.
            _tabPageInfos = New TabPageInfo(_tabControl.TabPages.Count - 1) {}

            For i As Integer = 0 To _tabControl.TabPages.Count - 1
                _tabPageInfos(i) = New TabPageInfo(_tabControl.TabPages(i), True)
            Next
        End Sub

        ''' <summary>
        ''' タブページの表示（表示非表示）を切り替える
        ''' </summary>
        ''' <param name="index">指定したタブページのインデックス値</param>
        ''' <param name="v">表示・非表示の真偽値</param>
        Public Sub ChangeTabPageVisible(ByVal index As Integer, ByVal v As Boolean)

            ' An unchanged state returns early, skipping the clear-and-rebuild along with its
            ' focus change.
            If _tabPageInfos(index).Visible = v Then
                Return
            End If

            _tabPageInfos(index).Visible = v

            ' Layout is suspended so that clearing and re-adding the pages triggers one layout
            ' pass instead of one per page.
            _tabControl.SuspendLayout()
            ' Rebuilding from the saved list keeps shown pages in their original order. The form's active
            ' control leaves the pages first, whether or not the window has the focus: Mono's Clear throws
            ' while a control inside a page is the form's active control.
            Dim f As Form = _tabControl.FindForm()
            If _tabControl.Contains(f.ActiveControl) Then f.ActiveControl = _tabControl
            _tabControl.TabPages.Clear()

            ' Index refers to the snapshot order, not to the control's current TabPages, whose
            ' indices shift as pages are hidden.
            For i As Integer = 0 To _tabPageInfos.Length - 1
                If _tabPageInfos(i).Visible Then
                    _tabControl.TabPages.Add(_tabPageInfos(i).TabPage)
                End If
            Next

            _tabControl.ResumeLayout()
        End Sub

        Private Class TabPageInfo
            ''' <summary>
            ''' Kept even while hidden, so that the same page object can be re-added later.
            ''' </summary>
            Public TabPage As TabPage
            Public Visible As Boolean

            Public Sub New(ByVal page As TabPage, ByVal v As Boolean)
                TabPage = page
                Visible = v
            End Sub
        End Class

    End Class
#End Region
End Module
