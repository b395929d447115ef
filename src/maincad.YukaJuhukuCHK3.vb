' Decides whether a CAD line on the current Kaisu overlaps the four-point outline held in
' SankakuX/SankakuY, and sets YukaJuhukuUMU to True on the first overlap found. The outline is
' copied into the shared aaaX/aaaY arrays, and index 4 of those arrays holds each computed
' crossing point. For each qualifying CadData row, a horizontal scan line is drawn through each of
' the row's two end points and its crossings with the outline edges are collected. An end point
' counts as inside when its X lies strictly between the first two crossings, narrowed by
' JuhukuGosa on each side. Flag values checked at the start can end the method before any row is
' examined.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The method only ever sets YukaJuhukuUMU to True and never clears it, so a caller that needs
    ''' a fresh result must reset it first.
    ''' </summary>
    Private Sub YukaJuhukuCHK3()

        ' === 変数定義 ===
        Dim w_areaA As Double
        Dim w_areaB As Double
        Dim w_areaC As Double
        Dim w_areaD As Double

        Dim w_vectorA As Double
        Dim w_vectorB As Double
        Dim w_vectorC As Double
        Dim w_vectorD As Double
        Dim w_vectorE As Double
        Dim w_vectorF As Double

        Dim loopCount As Integer
        Dim ci As Integer
        Dim w_ret As Double
        Dim w_Kosa As Double = 0.000001

        ' Holds the first two crossings for the current end point. potCnt is reset for each end
        ' point and the search stops at two, so index 1 is the highest one ever written.
        Dim potX() As Double = New Double(1) {}
        Dim potY() As Double = New Double(1) {}
        Dim potCnt As Integer

        Dim ci2 As Integer

        ' 垂線 無限長
        Dim s_x0 As Integer     ' X0
        Dim s_x1 As Integer     ' X1

        Dim w_x0 As Double = 0 ' X0
        Dim w_x1 As Double = 0 ' X1
        Dim w_y0 As Double = 0 ' Y0
        Dim w_y1 As Double = 0 ' Y1

        Dim sankakuX0 As Double = 0 ' X0
        Dim sankakuX1 As Double = 0 ' X1
        Dim sankakuY0 As Double = 0 ' Y0
        Dim sankakuY1 As Double = 0 ' Y1

        ' Each of these three early exits leaves YukaJuhukuUMU untouched.
        If JuhukuYukaSeiri = 41 Or JuhukuYukaSeiri = 42 Then
            Exit Sub
        End If

        If JuhukuYukaSeiri = 0 And (Module1.WorkStyle = 3 Or (Module1.WorkStyle = 35 And SutiNyurokuData(16) = 0)) Then
            Exit Sub
        End If

        If Kaku4Count + Kaku3Count < 1 Then
            Exit Sub
        End If

        ' 床ラインのX座標の最大値と最小値を求める
        w = Int(main_bord.Width / scaleFactor)

        ' Only the direction of this line matters. The crossing is solved for the infinite line
        ' and only the outline edge is range-checked, so these limits never rule a crossing out.
        s_x0 = -100000 'X0
        s_x1 = 100000 'X1

        ' 計算用三角形座標にコピー
        aaaX(0) = SankakuX(0)
        aaaY(0) = SankakuY(0)
        aaaX(1) = SankakuX(1)
        aaaY(1) = SankakuY(1)
        aaaX(2) = SankakuX(2)
        aaaY(2) = SankakuY(2)
        aaaX(3) = SankakuX(3)
        aaaY(3) = SankakuY(3)

        ' 角チェック
        For loopCount = 1 To LineCount
            ' As used below, columns 1 and 2 are the X and Y of the first end point, and columns 3
            ' and 4 are those of the second.
            If CadData(loopCount, 8) = Kaisu And (CadData(loopCount, 0) = 2 Or CadData(loopCount, 0) = 21 Or CadData(loopCount, 0) = 5 Or CadData(loopCount, 0) = 51) Then
                If JuhukuYukaSeiri = 0 And (Module1.WorkStyle = 7 Or (Module1.WorkStyle = 35 And SutiNyurokuData(16) > 0)) And (CadData(loopCount, 0) = 5 Or CadData(loopCount, 0) = 51) And CadData(loopCount, 9) = Kaku3Count Then
                    ' This ends the whole row loop, not just this row, so in these work styles no
                    ' row after the first type 5 or 51 row numbered Kaku3Count is tested.
                    Exit For
                ElseIf JuhukuYukaSeiri = 30 And (CadData(loopCount, 0) = 5 Or CadData(loopCount, 0) = 51) And CadData(loopCount, 9) = JuhukuKobetuNo Then
                Else
                    ' ci 0 tests the end point in columns 1 and 2, and ci 1 tests the one in
                    ' columns 3 and 4. Rows caught by the JuhukuKobetuNo branch above reach
                    ' neither test and are simply skipped.
                    For ci = 0 To 1

                        w_x0 = s_x0
                        w_y0 = CadData(loopCount, 2 + ci * 2)
                        w_x1 = s_x1
                        w_y1 = CadData(loopCount, 2 + ci * 2)

                        ' The line is written as A*x + B*y + C = 0, with A = -(y1-y0), B = x1-x0
                        ' and C = x0*y1 - x1*y0. For this horizontal line, A is 0 and B is 200000.
                        w_areaA = w_x1 - w_x0
                        w_areaC = w_y1 - w_y0

                        w_vectorA = -w_areaC
                        w_vectorB = w_areaA
                        w_vectorC = w_x0 * w_y1 - w_x1 * w_y0

                        potCnt = 0

                        potX(0) = 0
                        potY(0) = 0
                        potX(1) = 0
                        potY(1) = 0

                        ' Edges are visited in order, so potX(0) always comes from an earlier edge
                        ' than potX(1).
                        For ci2 = 0 To 2
                            ' ===================================================
                            ' === 対象線内に垂線が交わる場合
                            ' === 求めた交点を記録し
                            ' === 2点求めた所で点間の距離を比べ
                            ' === 近ければ処理を移行
                            ' ===================================================
                            sankakuX0 = aaaX(ci2)  'X0
                            sankakuY0 = aaaY(ci2)  'Y0
                            sankakuX1 = aaaX(ci2 + 1)  'X1
                            sankakuY1 = aaaY(ci2 + 1)  'Y1
                            w_areaB = sankakuX1 - sankakuX0
                            w_areaD = sankakuY1 - sankakuY0

                            ' The edge uses the same line form, with D, E and F in the roles of A,
                            ' B and C.
                            w_vectorD = -w_areaD
                            w_vectorE = w_areaB
                            w_vectorF = sankakuX0 * sankakuY1 - sankakuX1 * sankakuY0

                            ' This is the determinant of the two-line system, and here it reduces
                            ' to minus the edge's Y span times 200000.
                            w_ret = w_vectorA * w_vectorE - w_vectorD * w_vectorB

                            ' 2直線が並行なら抜ける
                            If Math.Abs(w_ret) < w_Kosa Then
                                ' A horizontal edge has no single crossing with the scan line, so
                                ' it is skipped.
                                Continue For
                            End If

                            ' 交点座標を求める
                            aaaX(4) = (w_vectorB * w_vectorF - w_vectorE * w_vectorC) / w_ret
                            ' Cramer's rule is applied to A*x + B*y = -C and D*x + E*y = -F.
                            ' Because A is 0, aaaY(4) always comes out equal to the scan line's Y.
                            aaaY(4) = (w_vectorD * w_vectorC - w_vectorA * w_vectorF) / w_ret

                            ' === 交点が線分内にあるか判定する ===
                            If (aaaX(ci2) = aaaX(ci2 + 1)) Then
                                ' A crossing at an edge's end point counts and one at its start
                                ' point does not, so a shared corner is recorded once, by the edge
                                ' that ends there.
                                If ((aaaY(ci2) <= aaaY(ci2 + 1)) And (aaaY(ci2) < aaaY(4)) And (aaaY(4) <= aaaY(ci2 + 1))) Then
                                    ' === 線分内にある時
                                    GoTo KousaJikanNai_Point_Henko
                                ElseIf ((aaaY(ci2) > aaaY(ci2 + 1)) And (aaaY(ci2) > aaaY(4)) And (aaaY(4) >= aaaY(ci2 + 1))) Then
                                    ' === 線分内にある時
                                    GoTo KousaJikanNai_Point_Henko
                                End If
                            Else
                                ' For a sloped edge, the X test includes both ends, while the Y
                                ' test still excludes the start point and includes the end point,
                                ' just as for vertical edges.
                                If ((aaaX(ci2) <= aaaX(ci2 + 1)) And (aaaX(ci2) <= aaaX(4)) And (aaaX(4) <= aaaX(ci2 + 1))) Then
                                    If ((aaaY(ci2) <= aaaY(ci2 + 1)) And (aaaY(ci2) < aaaY(4)) And (aaaY(4) <= aaaY(ci2 + 1))) Then
                                        ' === 線分内にある時
                                        GoTo KousaJikanNai_Point_Henko
                                    ElseIf ((aaaY(ci2) > aaaY(ci2 + 1)) And (aaaY(ci2) > aaaY(4)) And (aaaY(4) >= aaaY(ci2 + 1))) Then
                                        ' === 線分内にある時
                                        GoTo KousaJikanNai_Point_Henko
                                    End If
                                ElseIf ((aaaX(ci2) > aaaX(ci2 + 1)) And (aaaX(ci2) >= aaaX(4)) And (aaaX(4) >= aaaX(ci2 + 1))) Then
                                    If ((aaaY(ci2) <= aaaY(ci2 + 1)) And (aaaY(ci2) < aaaY(4)) And (aaaY(4) <= aaaY(ci2 + 1))) Then
                                        ' === 線分内にある時
                                        GoTo KousaJikanNai_Point_Henko
                                    ElseIf ((aaaY(ci2) > aaaY(ci2 + 1)) And (aaaY(ci2) > aaaY(4)) And (aaaY(4) >= aaaY(ci2 + 1))) Then
                                        ' === 線分内にある時
                                        GoTo KousaJikanNai_Point_Henko
                                    End If
                                Else
                                    ' Here X lies outside the edge's span. A crossing whose X fits
                                    ' but whose Y fails instead reaches the jump below and is
                                    ' likewise dropped.
                                    Continue For
                                End If

                            End If
                            ' This is reached only when the range tests fail, and it jumps past
                            ' the recording step.
                            GoTo KousaJikanNai_Point_Naka
KousaJikanNai_Point_Henko:

                            potX(potCnt) = aaaX(4)
                            potY(potCnt) = aaaY(4)

                            potCnt = potCnt + 1

                            ' Only the first two crossings decide the result. Every path below
                            ' leaves the edge loop or the method, so later edges are never
                            ' examined.
                            If potCnt = 2 Then
                                ' === バルコニーの1つめか？
                                If ci = 0 Then
                                    ' === X交点のどっちが下流か
                                    If potX(0) < potX(1) Then
                                        ' === 下流点より上流点が大きかったら交差無し
                                        If (CadData(loopCount, 1) > potX(0) + JuhukuGosa) And (CadData(loopCount, 1) < potX(1) - JuhukuGosa) Then
                                            ' Example: crossings at X 10 and 50 with JuhukuGosa 1
                                            ' leave the open range 11 to 49. An end point at X 30
                                            ' sets the flag, while one at X 10.5 does not.
                                            YukaJuhukuUMU = True
                                            Exit Sub
                                        Else
                                            ' This leaves only the edge loop, so the second end
                                            ' point (ci 1) is still tested.
                                            Exit For
                                        End If
                                    Else
                                        ' === 下流点より上流点が大きかったら交差無し
                                        If (CadData(loopCount, 1) < potX(0) - JuhukuGosa) And (CadData(loopCount, 1) > potX(1) + JuhukuGosa) Then
                                            YukaJuhukuUMU = True
                                            Exit Sub
                                        Else
                                            ' When both crossings share one X, neither branch can
                                            ' hold for a non-negative JuhukuGosa, so a zero-width
                                            ' span never flags an overlap.
                                            Exit For
                                        End If
                                    End If

                                    ' === バルコニーの2つめか？
                                ElseIf ci = 1 Then
                                    ' === X交点のどっちが下流か
                                    If potX(0) < potX(1) Then
                                        ' === 下流点より上流点が大きかったら交差無し
                                        If (CadData(loopCount, 3) > potX(0) + JuhukuGosa) And (CadData(loopCount, 3) < potX(1) - JuhukuGosa) Then
                                            YukaJuhukuUMU = True
                                            Exit Sub
                                        Else
                                            ' This jump, like a failed test on the other branch,
                                            ' reaches the Exit For below and ends the checks for
                                            ' this row.
                                            GoTo JuhukuMaruChk_Loop1
                                        End If
                                    Else

                                        ' === 下流点より上流点が大きかったら交差無し
                                        If (CadData(loopCount, 3) < potX(0) - JuhukuGosa) And (CadData(loopCount, 3) > potX(1) + JuhukuGosa) Then
                                            YukaJuhukuUMU = True
                                            Exit Sub
                                        End If

                                    End If
JuhukuMaruChk_Loop1:
                                End If
                                ' Only ci 1 gets here, since the ci 0 branch always leaves
                                ' earlier. After this the ci loop ends and the next row is tested.
                                Exit For
                            End If

KousaJikanNai_Point_Naka:
                            '==============================================================='
                        Next
                    Next
                End If
            End If
        Next
    End Sub
End Class
