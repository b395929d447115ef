' Finds where a vertical or horizontal reference line, chosen by JPNumber and placed at Jusoku1 or
' jusoku2, crosses the three consecutive segments joining points 0 to 3 of aaaX/aaaY. Each
' crossing is solved from the two line equations, truncated to one decimal and held in index 4 of
' aaaX/aaaY. It is kept only if it lies within the segment's span, and is then copied to
' JusokuKotenX/JusokuKotenY. At most two crossings are recorded, in segment order.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "10°オフセットテスト"

    Private Sub JusokuKAIBETU3Menseki()
        Dim a1, b1, c1 As Double 'ライン1係数（1点通過、法線ベクトル）
        Dim a2, b2, c2 As Double 'ライン2係数（1点通過、法線ベクトル）
        Dim d As Double '許容範囲
        Dim k As Double '係数行列式Ａの値
        Dim Targpnt(1) As Double '計算後の交点
        Dim kouten(1) As Double
        Dim X2X1, Y2Y1 As Double
        Dim X4X3, Y4Y3 As Double
        Dim X1, Y1, X2, Y2, X3, Y3, X4, Y4 As Double
        Dim i, v_sa As Integer
        X1 = 0.0#
        Y1 = 0.0#
        X2 = 0.0#
        Y2 = 0.0#
        X3 = 0.0#
        Y3 = 0.0#
        X4 = 0.0#
        Y4 = 0.0#

        ' JPNumber 1 and 2 give a vertical line, and 3 and 4 give a horizontal one. Any other
        ' value leaves all points at zero, so every coefficient and k are zero and nothing is
        ' recorded.
        If JPNumber = 1 Then
            X1 = Jusoku1
            Y1 = -100000
            X2 = Jusoku1
            Y2 = 100000
        ElseIf JPNumber = 2 Then
            X1 = jusoku2
            Y1 = -100000
            X2 = jusoku2
            Y2 = 100000
        ElseIf JPNumber = 3 Then
            X1 = -100000
            Y1 = Jusoku1
            X2 = 100000
            Y2 = Jusoku1
        ElseIf JPNumber = 4 Then
            X1 = -100000
            Y1 = jusoku2
            X2 = 100000
            Y2 = jusoku2
        End If

        X2X1 = X2 - X1 '1行目２列目
        Y2Y1 = Y2 - Y1 '1行目２列目

        '係数ベクトルを求める
        a1 = -Y2Y1 'タイカッタージョブ対応に変更
        b1 = X2X1
        c1 = X1 * Y2 - X2 * Y1

        v_sa = 0
        ' Segment i runs from point i to point i+1, so points 0 to 3 must be set, and index 4 must
        ' exist to hold the candidate crossing.
        For i = 0 To 2
            X3 = aaaX(i)
            Y3 = aaaY(i)
            X4 = aaaX(i + 1)
            Y4 = aaaY(i + 1)

            X4X3 = X4 - X3

            Y4Y3 = Y4 - Y3
            '係数ベクトルを求める
            a2 = -Y4Y3 'タイカッタージョブ対応に変更
            b2 = X4X3
            c2 = X3 * Y4 - X4 * Y3
            '係数行列式Ａの値
            k = a1 * b2 - a2 * b1

            'ノイズレベルの設定
            d = 0.000001
            ' A determinant near zero means the segment is parallel to the reference line, so that
            ' segment is skipped.
            If Math.Abs(k) < d Then
            Else
                ' Cramer's rule gives the crossing. Fix(v*10)/10 truncates toward zero, so 12.37
                ' becomes 12.3 and -12.37 becomes -12.3.
                aaaX(4) = Fix(((b1 * c2 - b2 * c1) / k) * 10) / 10
                aaaY(4) = Fix(((a2 * c1 - a1 * c2) / k) * 10) / 10
                'x、yと結論１頂点と２頂点が逆のパターンを考える
                If (aaaX(i) = aaaX(i + 1)) Then
                    ' For a vertical segment only the y span is checked. The ends count as inside
                    ' when the coordinate rises from point i to i+1, but not when it falls.
                    If (aaaY(i) <= aaaY(i + 1)) And _
                        (aaaY(i) <= aaaY(4)) And _
                        (aaaY(4) <= aaaY(i + 1)) Then
                    ElseIf (aaaY(i) > aaaY(i + 1)) And _
                            (aaaY(i) > aaaY(4)) And _
                            (aaaY(4) > aaaY(i + 1)) Then
                    Else
                        GoTo tug
                    End If
                ElseIf (aaaX(i) <= aaaX(i + 1)) And _
                       (aaaX(i) <= aaaX(4)) And _
                       (aaaX(4) <= aaaX(i + 1)) Then
                    If (aaaY(i) <= aaaY(i + 1)) And _
                       (aaaY(i) <= aaaY(4)) And _
                       (aaaY(4) <= aaaY(i + 1)) Then
                    ElseIf (aaaY(i) > aaaY(i + 1)) And _
                           (aaaY(i) > aaaY(4)) And _
                           (aaaY(4) > aaaY(i + 1)) Then
                    Else
                        GoTo tug
                    End If
                ElseIf (aaaX(i) > aaaX(i + 1)) And _
                       (aaaX(i) > aaaX(4)) And _
                       (aaaX(4) > aaaX(i + 1)) Then
                    If (aaaY(i) <= aaaY(i + 1)) And _
                       (aaaY(i) <= aaaY(4)) And _
                       (aaaY(4) <= aaaY(i + 1)) Then
                    ElseIf (aaaY(i) > aaaY(i + 1)) And _
                           (aaaY(i) > aaaY(4)) And _
                           (aaaY(4) > aaaY(i + 1)) Then
                    Else
                        GoTo tug
                    End If
                Else
                    ' A crossing outside the segment's x span is discarded, yet it stays in
                    ' aaaX(4)/aaaY(4).
                    GoTo tug
                End If

                ' Slots not reached keep whatever values they held before the call.
                JusokuKotenX(v_sa) = aaaX(4)
                JusokuKotenY(v_sa) = aaaY(4)
                v_sa = v_sa + 1
                ' Later segments are not examined once two crossings are found.
                If v_sa = 2 Then Exit Sub
tug:
            End If
        Next i
    End Sub
#End Region

End Class
