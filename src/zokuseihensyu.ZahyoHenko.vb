' Turns the numbers typed into the form's coordinate boxes into a start and end point for each
' axis, and rewrites display codes held in the shared CadData table. ZahyoHenko reads the base,
' offset, length and change boxes, uses Kijunten to pick which part of the span sits on the base
' point, and writes X start and end to WWork(0)/WWork(1) and Y start and end to WWork(2)/WWork(3).
' When WWorkLine is 0 it then resets the offset and change boxes to "0.0". TansenSentakuKaijo and
' YukaGoseiHyoji each scan CadData rows 1 to LineCount and replace the value 5 in column 7 with a
' code chosen by the row's column 0 value.
Option Strict Off
Option Explicit On
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    '環境条件表示関連
    ''' <summary>
    ''' Fills WWork(0)/WWork(1) with the X start and end and WWork(2)/WWork(3) with the Y start and
    ''' end. WWork must already hold indices 0 to 3, because it is declared without bounds.
    ''' </summary>
    Private Sub ZahyoHenko()
        '座標のセット
        If WWorkLine <> 0 Then

            ' Each axis span is length plus change, placed against base plus offset by Kijunten;
            ' Val reads only the leading number of each box. A Kijunten outside 0 to 8 leaves
            ' WWork as it was. For example, with X base 100, offset 10, length 40 and change 0,
            ' case 0 gives X from 90 to 130.
            Select Case Kijunten
                Case 0 '交点
                    ' When WWyy1 is not below WWyy2, only the two X ends swap, so the example
                    ' above gives X from 130 to 90; Y is centred the same way in both paths.
                    If WWyy1 < WWyy2 Then
                        'Ｘ座標軸の計算
                        WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                        WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                        'Ｙ座標軸の計算
                        WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
                        WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
                    Else
                        'Ｘ座標軸の計算
                        WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                        WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                        'Ｙ座標軸の計算
                        WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
                        WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
                    End If
                ' Case 1 keeps X centred and places the whole Y span below the base, so Y base 50
                ' with length 20 gives Y from 30 to 50.
                Case 1 '上中央
                    'Ｘ座標軸の計算
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                    'Ｙ座標軸の計算
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)

                ' Case 2 has the same label as case 1 but places the Y span above the base, so the
                ' same numbers give Y from 50 to 70.
                Case 2 '上中央
                    'Ｘ座標軸の計算
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                    'Ｙ座標軸の計算
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))

                ' X starts at the base and runs one full span to the right, while Y is centred on
                ' the base.
                Case 3 '左中央
                    '左下
                    'Ｘ座標軸の計算
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
                    'Ｙ座標軸の計算
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2

                ' X runs one full span to the left and ends at the base, while Y is centred on the
                ' base.
                Case 4 '右中央
                    '右下
                    'Ｘ座標軸の計算
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
                    'Ｙ座標軸の計算
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2

                ' Both spans end at the base, so with base 100 and span 40 on each axis, X and Y
                ' each run from 60 to 100.
                Case 5 '右下
                    'Ｘ座標軸の計算
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
                    'Ｙ座標軸の計算
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)

                Case 6 '左上
                    'Ｘ座標軸の計算
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
                    'Ｙ座標軸の計算
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)

                ' Both spans start at the base and grow in the positive direction.
                Case 7 '左下
                    'Ｘ座標軸の計算
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
                    'Ｙ座標軸の計算
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
                ' X grows from the base, while Y starts at the base and ends one span below it.
                Case 8 '右上
                    'Ｘ座標軸の計算
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
                    'Ｙ座標軸の計算
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
            End Select
        Else
            ' With WorkSentakuSyile at 1, the offset boxes are not read and one axis collapses to
            ' a single value, giving a vertical line for cases 1 and 2 or a horizontal line for
            ' cases 3 and 4. Kijunten 0 and 5 to 8 leave WWork unchanged in this path.
            If WorkSentakuSyile = 1 Then
                Select Case Kijunten
                    ' X start and end both equal the X base; Y runs from base minus length minus
                    ' change up to the base, for example base 50, length 20, change 5 gives 25 to
                    ' 50.
                    Case 1
                        WWork(0) = Val(TextＸ座標基準.Text)
                        WWork(1) = Val(TextＸ座標基準.Text)
                        WWork(2) = Val(TextＹ座標基準.Text) - Val(TextＹ方向長.Text) - Val(TextＹ方向増減.Text)
                        WWork(3) = Val(TextＹ座標基準.Text)
                    Case 2
                        WWork(0) = Val(TextＸ座標基準.Text)
                        WWork(1) = Val(TextＸ座標基準.Text)
                        WWork(2) = Val(TextＹ座標基準.Text)
                        WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)
                    ' Y start and end both equal the Y base; X runs from the base to base plus
                    ' length plus change.
                    Case 3
                        WWork(0) = Val(TextＸ座標基準.Text)
                        WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)
                        WWork(2) = Val(TextＹ座標基準.Text)
                        WWork(3) = Val(TextＹ座標基準.Text)
                    Case 4
                        WWork(0) = Val(TextＸ座標基準.Text) - Val(TextＸ方向長.Text) - Val(TextＸ方向増減.Text)
                        WWork(1) = Val(TextＸ座標基準.Text)
                        WWork(2) = Val(TextＹ座標基準.Text)
                        WWork(3) = Val(TextＹ座標基準.Text)
                End Select
            Else
                ' These formulas match the WWorkLine branch above, except that case 0 never
                ' consults WWyy1 and WWyy2 and case 6 writes Y in ascending order.
                Select Case Kijunten
                    Case 0 '交点
                        'Ｘ座標軸の計算
                        WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                        WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                        'Ｙ座標軸の計算
                        WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
                        WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
                    Case 1 '上中央
                        'Ｘ座標軸の計算
                        WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                        WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                        'Ｙ座標軸の計算
                        WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
                        WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
                    Case 2 '上中央
                        'Ｘ座標軸の計算
                        WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                        WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2
                        'Ｙ座標軸の計算
                        WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
                        ' The sum is written without brackets here but yields the same value as in
                        ' case 2 above.
                        WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)
                    Case 3 '左中央

                        'Ｘ座標軸の計算
                        WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
                        WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)
                        'Ｙ座標軸の計算
                        WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
                        WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2

                    Case 4 '右中央
                        'Ｘ座標軸の計算
                        WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
                        WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
                        'Ｙ座標軸の計算
                        WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
                        WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2
                    Case 5 '右下
                        'Ｘ座標軸の計算
                        WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
                        WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
                        'Ｙ座標軸の計算
                        WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
                        WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
                    ' Unlike case 6 in the first branch, Y starts at the base and ends one span
                    ' above it.
                    Case 6 '左上
                        'Ｘ座標軸の計算
                        WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
                        WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
                        'Ｙ座標軸の計算
                        WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
                        WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
                    Case 7 '左下
                        'Ｘ座標軸の計算
                        WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
                        WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
                        'Ｙ座標軸の計算
                        WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
                        WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
                    Case 8 '右上
                        'Ｘ座標軸の計算
                        WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text)
                        WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text))
                        'Ｙ座標軸の計算
                        WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text))
                        WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text)
                End Select
            End If
            ' The reset runs only after WWork is filled, so the values just used still count; a
            ' later call then works from the base and length alone. The WWorkLine branch does not
            ' reset these boxes.
            TextＸ座標オフセット.Text = "0.0"
            TextＹ座標オフセット.Text = "0.0"
            TextＸ方向増減.Text = "0.0"
            TextＹ方向増減.Text = "0.0"
        End If
    End Sub

    ''' <summary>
    ''' Rows whose column 7 is 5 get a new column 7 code chosen by column 0; every other row is left
    ''' as it is.
    ''' </summary>
    Private Sub TansenSentakuKaijo()
        Dim Index As Integer

        ' Rows run from 1 to LineCount, so row 0 is never visited and a LineCount of 0 or less
        ' changes nothing.
        For Index = 1 To LineCount
            If CadData(Index, 7) = 5 And CadData(Index, 0) = 4 Then
                ' For type 4, column 9 sets the code: 3 gives 3+9=12, 15 gives 15+39=54, and 21 or
                ' more falls through to the fixed 20. Any value below 11, even a negative one,
                ' takes the first formula.
                If CadData(Index, 9) < 11 Then
                    CadData(Index, 7) = CadData(Index, 9) + 9
                ElseIf CadData(Index, 9) < 21 Then
                    CadData(Index, 7) = CadData(Index, 9) + 39
                Else
                    CadData(Index, 7) = 20
                End If
            ElseIf CadData(Index, 7) = 5 And CadData(Index, 0) = 1 Then
                ' Type 1 rows take code 6 and type 201 rows take code 46, whatever column 9 holds.
                CadData(Index, 7) = 6
            ElseIf CadData(Index, 7) = 5 And CadData(Index, 0) = 201 Then
                CadData(Index, 7) = 46
            End If
        Next Index
    End Sub
    ''' <summary>
    ''' Rows with column 7 equal to 5 take code 28 when column 0 is 13 and code 25 when column 0 is
    ''' 12.
    ''' </summary>
    Private Sub YukaGoseiHyoji()
        Dim Index, WIndex As Integer
        ' Any row changed on the first pass no longer holds 5 in column 7, so the result is the
        ' same for every YukaGoseiCount of 1 or more. A count of 0 or less leaves CadData
        ' unchanged.
        For WIndex = 1 To YukaGoseiCount
            For Index = 1 To LineCount
                If CadData(Index, 7) = 5 And CadData(Index, 0) = 13 Then
                    CadData(Index, 7) = 28
                ElseIf CadData(Index, 7) = 5 And CadData(Index, 0) = 12 Then
                    CadData(Index, 7) = 25
                End If
            Next Index
        Next WIndex

    End Sub
End Class
