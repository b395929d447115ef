' Hit-tests the point (WX, WY) against the triangles stored in CadData for the current Kaisu, and
' acts on the first triangle that contains it. For each triangle number, it reads the vertices
' from that triangle's rows, intersects the horizontal line through WY with the three edges, and
' accepts the triangle when WX lies strictly between the two crossings. Depending on WorkStyle,
' the hit triangle is outlined on g or its vertices are put in SankakuX, SankakuY and wxx1 to wyy2
' before SankakuPaint1 is called. Outside WorkStyles 6 and 110, its rows are also moved out of
' CadData into ItijiData. A hit ends with ItijiDataCount at 3 and SentakuZumiChk set, while a miss
' leaves SentakuKaku3Count and ItijiDataCount at zero.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub YukaEriaSerch1()
        Dim EPS, X1, X2, Y1, Y2, A1, B1, C1, D1, E1, F1, L As Double
        Dim I, J, K, M, N, Aru, KousaCount As Integer
        Dim Tx(0 To 1), Ty(0 To 1) As Double
        Dim TanX1 As Object
        Dim xTanX0, xTanY0, xTanX1, xTanY1 As Double
        Dim Ax, Ay, Bx, By As Double
        Dim ykaeriate1, ykaeriate2, ykaeriate3 As Point
        Dim ykaeria(2) As Point
        ' These placeholder points are never drawn as they stand, because the only DrawPolygon
        ' call first replaces all three with the hit triangle's vertices.
        xTanX0 = 0
        xTanY0 = 0
        xTanX1 = 0
        xTanY1 = 0

        X1 = 0
        Y1 = 0
        X2 = 0
        Y2 = 0
        ' Tolerance on the determinant L: an edge whose determinant is smaller than this in
        ' magnitude is treated as parallel to the scan line and skipped.
        EPS = 0.000001

        ykaeriate1 = New Point(-3000, -3000)
        ykaeriate2 = New Point(-1000, -3000)
        ykaeriate3 = New Point(-2500, -500)

        ykaeria(0) = ykaeriate1 '起点
        ykaeria(1) = ykaeriate2 '起点
        ykaeria(2) = ykaeriate3

        xTanX0 = 0
        xTanY0 = 0
        xTanX1 = 0
        xTanY1 = 0
        '三角、四角有り
        If LineCount > 0 And Kaku3Count > 0 Then
            ' Triangle numbers run from 1 to Kaku3Count and are matched against column 9 of
            ' CadData; the first number that passes the hit test ends the whole search through
            ' GoTo a3.
            For J = 1 To Kaku3Count
                ' Counts the matching rows of triangle J seen so far; the first three rows supply
                ' the vertices in row order.
                Aru = 0                                 'ケツ

                For M = 1 To LineCount
                    ' A row belongs to triangle J when column 0 is 5, column 9 is J and column 8
                    ' equals Kaisu; when WorkSentakuSyile is non-zero, no row matches and nothing
                    ' is hit.
                    If WorkSentakuSyile = 0 And
                             Val(CadData(M, 9)) = J And
                             Val(CadData(M, 8)) = Kaisu And
                             Val(CadData(M, 0)) = 5 Then
                        Aru = Aru + 1
                        ' The first vertex is also stored at index 3, so edge K runs from index K
                        ' to K+1 and edge 2 closes the triangle back to vertex 0.
                        If Aru = 1 Then
                            aaaX(0) = Val(CadData(M, 1))
                            aaaY(0) = Val(CadData(M, 2))
                            aaaX(3) = Val(CadData(M, 1))
                            aaaY(3) = Val(CadData(M, 2))
                        ElseIf Aru = 2 Then
                            aaaX(1) = Val(CadData(M, 1))
                            aaaY(1) = Val(CadData(M, 2))
                        Else
                            ' Every row from the third on runs the hit test, but only the third
                            ' stores a vertex, so a fourth or later row repeats the test on the
                            ' same triangle with KousaCount reset.
                            If Aru = 3 Then
                                aaaX(2) = Val(CadData(M, 1))
                                aaaY(2) = Val(CadData(M, 2))
                            End If
                            ' These caption and attribute fields are overwritten from every row
                            ' tested, so after a miss they hold the values of the last triangle
                            ' row reached.
                            Situmei = CadData(M, 5)
                            SitumeiHyoji = CadData(M, 14)
                            YukaZokuSei = CadData(M, 15)
                            Situmei2 = CadData(M, 5)
                            ' The scan line is defined by two points at y = WY; the crossing is
                            ' computed on the infinite lines, and only the edge's own extent is
                            ' checked afterwards.
                            xTanX0 = -100000
                            xTanY0 = WY
                            xTanX1 = 100000
                            xTanY1 = WY
                            ' A line through points P and Q is written as A x + C y + E = 0, with
                            ' A = -(Qy - Py), C = Qx - Px and E = Px*Qy - Qx*Py; for the scan
                            ' line, A1 is 0, C1 is 200000 and E1 is -200000*WY.
                            Ax = xTanX1 - xTanX0
                            Ay = xTanY1 - xTanY0
                            A1 = -Ay
                            C1 = Ax
                            E1 = xTanX0 * xTanY1 - xTanX1 * xTanY0
                            KousaCount = 0
                            ' Tests edges 0-1, 1-2 and 2-0, since index 3 repeats vertex 0.
                            For K = 0 To 2
                                X1 = aaaX(K)
                                Y1 = aaaY(K)
                                X2 = aaaX(K + 1)
                                Y2 = aaaY(K + 1)
                                Bx = X2 - X1
                                By = Y2 - Y1
                                B1 = -By
                                D1 = Bx
                                F1 = X1 * Y2 - X2 * Y1
                                ' L is the determinant of the two line equations; with A1 = 0 it
                                ' reduces to 200000 times the edge's y change, so a horizontal
                                ' edge gives 0 and has no single crossing.
                                L = A1 * D1 - B1 * C1
                                If Math.Abs(L) < EPS Then
                                Else
                                    ' Cramer's rule gives the crossing; multiplying by 10,
                                    ' applying Fix and dividing by 10 truncates toward zero to one
                                    ' decimal, so 12.37 becomes 12.3 and -12.37 becomes -12.3.
                                    aaaX(4) = Fix((C1 * F1 - D1 * E1) / L * 10) / 10
                                    aaaY(4) = Fix((B1 * E1 - A1 * F1) / L * 10) / 10
                                    ' The crossing counts only if it lies within the edge's span,
                                    ' and a vertical edge is checked on y alone. Bounds are
                                    ' inclusive when the coordinate increases from vertex K to K+1
                                    ' and strict when it decreases. For triangle
                                    ' (0,0),(10,0),(0,10) with WY = 5, edge 0 is horizontal and
                                    ' skipped, edge 1 crosses at (5,5), and edge 2 crosses at
                                    ' (0,5).
                                    If aaaX(K) = aaaX(K + 1) Then
                                        If aaaY(K) <= aaaY(K + 1) And aaaY(K) <= aaaY(4) And aaaY(4) <= aaaY(K + 1) Then
                                            GoTo a1
                                        ElseIf aaaY(K) > aaaY(K + 1) And aaaY(K) > aaaY(4) And aaaY(4) > aaaY(K + 1) Then
                                            GoTo a1
                                        End If
                                    ElseIf aaaX(K) <= aaaX(K + 1) And aaaX(K) <= aaaX(4) And aaaX(4) <= aaaX(K + 1) Then
                                        If aaaY(K) <= aaaY(K + 1) And aaaY(K) <= aaaY(4) And aaaY(4) <= aaaY(K + 1) Then
                                            GoTo a1
                                        ElseIf aaaY(K) > aaaY(K + 1) And aaaY(K) > aaaY(4) And aaaY(4) > aaaY(K + 1) Then
                                            GoTo a1
                                        End If
                                    ElseIf aaaX(K) > aaaX(K + 1) And aaaX(K) > aaaX(4) And aaaX(4) > aaaX(K + 1) Then
                                        If aaaY(K) <= aaaY(K + 1) And aaaY(K) <= aaaY(4) And aaaY(4) <= aaaY(K + 1) Then
                                            GoTo a1
                                        ElseIf aaaY(K) > aaaY(K + 1) And aaaY(K) > aaaY(4) And aaaY(4) > aaaY(K + 1) Then
                                            GoTo a1
                                        End If
                                    End If
                                    ' A crossing outside the edge goes straight to the next edge
                                    ' without being recorded.
                                    GoTo a2
a1:
                                    ' Tx and Ty hold two entries. Once KousaCount reaches 2,
                                    ' control always leaves the K loop, so no third entry is
                                    ' written. A vertex met by both of its edges counts once.
                                    If KousaCount = 1 And Tx(0) = aaaX(4) And Ty(0) = aaaY(4) Then GoTo a2
                                    Tx(KousaCount) = aaaX(4)
                                    Ty(KousaCount) = aaaY(4)
                                    KousaCount = KousaCount + 1
                                    ' Two distinct crossings decide the triangle: in the example,
                                    ' Tx holds 5 then 0, so only 0 < WX < 5 is a hit, and any
                                    ' other WX jumps to a4 and the next triangle number.
                                    If KousaCount = 2 Then
                                        ' WX must lie strictly between the two crossings. When
                                        ' both crossings have the same x, WX cannot lie
                                        ' between them, so the triangle is skipped.
                                        If Tx(0) <= Tx(1) And Tx(0) < WX And WX < Tx(1) Then
                                        ElseIf Tx(0) > Tx(1) And Tx(0) > WX And WX > Tx(1) Then
                                        Else
                                            GoTo a4
                                        End If
                                        ' WorkStyles 6 and 110 only record the hit triangle's
                                        ' number in SentakuKaku3Count and leave CadData unchanged.
                                        If WorkStyle = 6 Or WorkStyle = 110 Then
                                            SentakuKaku3Count = J
                                            ' For triangle 1, KousaCount is reused as a found flag
                                            ' while checking whether any row of triangle 1 with
                                            ' column 0 of 5 or 51 exists for Kaisu; if none does,
                                            ' the number becomes Kaku3Count.
                                            If SentakuKaku3Count = 1 Then
                                                KousaCount = 0
                                                For I = 1 To LineCount
                                                    If Val(CadData(I, 9)) = 1 And Val(CadData(I, 8)) = Kaisu And
                                                        (Val(CadData(I, 0)) = 5 Or Val(CadData(I, 0)) = 51) Then
                                                        KousaCount = 1
                                                    End If
                                                Next I
                                                If KousaCount = 1 Then
                                                    SentakuKaku3Count = 1
                                                Else
                                                    SentakuKaku3Count = Kaku3Count
                                                End If

                                            End If


                                        Else
                                            ' The other WorkStyles pick the triangle number the
                                            ' same way, with TanX1 holding it.
                                            TanX1 = J
                                            Select Case TanX1
                                                Case 1
                                                    KousaCount = 0
                                                    For I = 1 To LineCount
                                                        If Val(CadData(I, 9)) = 1 And Val(CadData(I, 8)) = Kaisu And
                                                            (Val(CadData(I, 0)) = 5 Or Val(CadData(I, 0)) = 51) Then
                                                            KousaCount = 1
                                                        End If
                                                    Next I
                                                    If KousaCount = 1 Then
                                                        TanX1 = 1
                                                    Else
                                                        TanX1 = Kaku3Count
                                                    End If
                                            End Select


                                            ' Moves every row of the chosen triangle, columns 0 to
                                            ' 38, into ItijiData starting at row 1, and zeroes it
                                            ' in CadData; the zeroed column 0 keeps those rows
                                            ' from matching any later scan, and KousaCount ends as
                                            ' the number of rows moved.
                                            KousaCount = 0
                                            For I = 1 To LineCount
                                                If Val(CadData(I, 9)) = TanX1 And Val(CadData(I, 8)) = Kaisu And
                                                    (Val(CadData(I, 0)) = 5 Or Val(CadData(I, 0)) = 51) Then
                                                    KousaCount = KousaCount + 1
                                                    For N = 0 To 38
                                                        ItijiData(KousaCount, N) = CadData(I, N)
                                                        CadData(I, N) = 0
                                                    Next N
                                                End If
                                            Next I
                                        End If

                                        ' WorkStyle 1 outlines the hit triangle in white on g; Int
                                        ' rounds each coordinate down to a whole pixel, so 12.3
                                        ' becomes 12 and -12.3 becomes -13.
                                        If WorkStyle = 1 Then
                                            ReDim ykaeria(0 To 2)
                                            ykaeriate1 = New Point(Int(Val(aaaX(0))), Int(Val(aaaY(0))))
                                            ykaeriate2 = New Point(Int(Val(aaaX(1))), Int(Val(aaaY(1))))
                                            ykaeriate3 = New Point(Int(Val(aaaX(2))), Int(Val(aaaY(2))))
                                            ykaeria(0) = ykaeriate1 '起点
                                            ykaeria(1) = ykaeriate2 '起点
                                            ykaeria(2) = ykaeriate3
                                            ykaeria = ykaeria
                                            g.DrawPolygon(Pens.White, ykaeria)


                                        ElseIf WorkStyle = 4 Or WorkStyle = 5 Or WorkStyle = 6 Or WorkStyle = 110 Then

                                            ' The closed vertex list, with index 3 repeating index
                                            ' 0, and the first edge's endpoints in wxx1, wyy1,
                                            ' wxx2 and wyy2 are filled in before SankakuPaint1 is
                                            ' called.
                                            SankakuX(0) = aaaX(0)
                                            SankakuY(0) = aaaY(0)
                                            SankakuX(1) = aaaX(1)
                                            SankakuY(1) = aaaY(1)
                                            SankakuX(2) = aaaX(2)
                                            SankakuY(2) = aaaY(2)
                                            SankakuX(3) = aaaX(3)
                                            SankakuY(3) = aaaY(3)
                                            wxx1 = aaaX(0)
                                            wyy1 = aaaY(0)
                                            wxx2 = aaaX(1)
                                            wyy2 = aaaY(1)
                                            Call SankakuPaint1()
                                        End If
                                        ' Set to 3 on every hit, whatever the WorkStyle and
                                        ' however many rows were moved; a3 then marks the
                                        ' selection.
                                        ItijiDataCount = 3
                                        GoTo a3
                                    End If
                                End If
a2:
                            Next K
                        End If
                    End If
                Next M
' Reached when triangle J's two crossings do not bracket WX; the search goes on with the next
' triangle number.
a4:
            Next J
        End If
        ' Reached only when no triangle was hit or there are no lines or triangles; SentakuZumiChk
        ' keeps its previous value on this path.
        SentakuKaku3Count = 0
        ItijiDataCount = 0
        Exit Sub
a3:
        ' The only jump to a3 follows ItijiDataCount = 3, so on this path SentakuZumiChk is set to
        ' True.
        If ItijiDataCount = 3 Then
            SentakuZumiChk = True
        Else
            SentakuZumiChk = False
        End If
    End Sub


End Class
