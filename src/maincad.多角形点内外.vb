' Tests whether a point lies inside polygons built from CAD rows by counting where a horizontal
' ray crosses their edges, then counts the kind-12 rows that lie inside the polygon it finds. When
' the selection mode is 11, each group's vertices are copied from CadData into the shared
' aaaX/aaaY arrays, and the point (WX, WY) is cast toward x = 100000. An odd crossing count marks
' the group as hit, sets WorkLine and jumps to HANTEI. HANTEI reuses the same aaaX/aaaY vertices
' and Count, so it must run right after the hit group is loaded. It sets HiutiSeinoMCount to the
' number of kind-12 rows whose two end points both pass the same test.
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices.Marshal
Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub 多角形点内外()
        Dim i As Integer
        Dim j As Integer
        Dim n As Integer
        Dim KazoeCount As Integer
        Dim DGCount As Integer
        Dim Count As Integer
        Dim HitLine As Integer
        Dim WorkPGX As Double
        Dim WorkPGY As Double
        Dim P10, P11, P20, P21, P30, P31 As Double
        Dim a, b, c, d, e, f, g, h As Double
        Dim c1 As Double
        Dim Delta As Double
        WorkPGX = 0
        WorkPGY = 0
        P10 = 0
        P11 = 0
        P20 = 0
        P21 = 0
        P30 = 0
        P31 = 0
        ' Tolerance on the determinant c1; a smaller magnitude means the ray and the edge are
        ' treated as parallel and the edge is skipped.
        Delta = 0.000001
        WorkPGX = 0
        P10 = 0
        WorkPGY = 0
        P11 = 0
        ' Nothing happens unless WorkSentakuSyile is 11 and there is at least one row and at least
        ' one group.
        If WorkSentakuSyile = 11 Then
            If LineCount > 0 And YukaGoseiCount > 0 Then
                ' Groups are tried in order from 1 to YukaGoseiCount, and the first one that
                ' contains the point wins.
                For j = 1 To YukaGoseiCount
                    Count = 0
                    For i = 1 To LineCount
                        ' Only rows of kind 13 in group j on the current Kaisu become vertices,
                        ' taken in row order; HitLine ends as the last such row.
                        If CadData(i, 9) = j And CadData(i, 8) = Kaisu And CadData(i, 0) = 13 Then
                            aaaX(Count) = Val(CadData(i, 1))
                            aaaY(Count) = Val(CadData(i, 2))
                            HitLine = i
                            Count = Count + 1
                        End If
                    Next
                    ' Copying the first vertex to index Count closes the polygon, so edge n always
                    ' runs from vertex n to vertex n + 1.
                    aaaX(Count) = aaaX(0)
                    aaaY(Count) = aaaY(0)

                    ' The ray runs from the point to (100000, WY); since both ends share y, g is
                    ' zero and the ray's line reduces to c*y = -e with c = 100000 - WX.
                    WorkPGX = WX
                    WorkPGY = WY
                    P10 = 100000
                    P11 = WY
                    e = P10 - WorkPGX
                    g = P11 - WorkPGY
                    ' A line through two points is held in the form a*x + c*y = -e, with a the
                    ' negated y step and c the x step; each edge uses b, d and g the same way.
                    a = -g
                    c = e
                    e = WorkPGX * P11 - P10 * WorkPGY
                    KazoeCount = 0
                    For n = 0 To Count - 1
                        P20 = aaaX(n)
                        P21 = aaaY(n)
                        P30 = aaaX(n + 1)
                        P31 = aaaY(n + 1)
                        f = P30 - P20
                        h = P31 - P21
                        b = -h
                        d = f
                        g = P20 * P31 - P30 * P21
                        ' By Cramer's rule c1 is the determinant of the two lines; with a zero it
                        ' equals h*c, so every horizontal edge (h = 0) gives zero and is ignored.
                        c1 = a * d - b * c
                        If Abs(c1) < Delta Then

                        Else
                            ' The crossing is kept at full precision, and the range checks below
                            ' compare it with the exact end points.
                            aaaX(30) = (c * g - d * e) / c1
                            aaaY(30) = (b * e - a * g) / c1
                            ' Each edge accepts the crossing from its lower end point up to, but
                            ' not including, its upper end point, so a vertex is counted once.
                            If aaaX(n) = aaaX(n + 1) Then
                                If aaaY(n) <= aaaY(n + 1) And aaaY(n) <= WorkPGY And WorkPGY < aaaY(n + 1) Then
                                    GoTo KAZOE1
                                End If
                                If aaaY(n) > aaaY(n + 1) And aaaY(n) > WorkPGY And WorkPGY >= aaaY(n + 1) Then
                                    GoTo KAZOE1
                                End If
                            Else
                                ' For a sloped edge, the crossing's x must lie within the edge's x
                                ' span, ends included, in either direction; the y test then
                                ' decides as it does for a vertical edge.
                                If aaaX(n) <= aaaX(n + 1) And aaaX(n) <= aaaX(30) And aaaX(30) <= aaaX(n + 1) Then
                                    If aaaY(n) <= aaaY(n + 1) And aaaY(n) <= WorkPGY And WorkPGY < aaaY(n + 1) Then
                                        GoTo KAZOE1
                                    End If
                                    If aaaY(n) > aaaY(n + 1) And aaaY(n) > WorkPGY And WorkPGY >= aaaY(n + 1) Then
                                        GoTo KAZOE1
                                    End If
                                Else
                                    If aaaX(n) > aaaX(n + 1) And aaaX(n) >= aaaX(30) And aaaX(30) >= aaaX(n + 1) Then
                                        If aaaY(n) <= aaaY(n + 1) And aaaY(n) <= WorkPGY And WorkPGY < aaaY(n + 1) Then
                                            GoTo KAZOE1
                                        End If
                                        If aaaY(n) > aaaY(n + 1) And aaaY(n) > WorkPGY And WorkPGY >= aaaY(n + 1) Then
                                            GoTo KAZOE1
                                        End If
                                    End If
                                End If
                            End If
                            ' Reached when no range test matched, so this edge adds nothing to the
                            ' count.
                            GoTo SNOJ
KAZOE1:
                            ' Only crossings strictly right of the point and left of the ray's far
                            ' end count. Example: square (0,0),(10,0),(10,10),(0,10) with point
                            ' (5,5): both horizontal edges are skipped, the right edge crosses at
                            ' x = 10 and counts, and the left edge crosses at x = 0 and does not,
                            ' giving 1, so the point is inside.
                            If aaaX(30) > WorkPGX And aaaX(30) < P10 Then
                                KazoeCount = KazoeCount + 1
                            End If
                        End If
SNOJ:
                    Next
                    ' Only the odd counts 1 through 19 are taken as inside.
                    If KazoeCount = 1 Or KazoeCount = 3 Or KazoeCount = 5 Or KazoeCount = 7 Or KazoeCount = 9 Or KazoeCount = 11 Or KazoeCount = 13 Or KazoeCount = 15 Or KazoeCount = 17 Or KazoeCount = 19 Then
                        ' WorkLine is set to the last vertex row of the hit group.
                        WorkLine = HitLine
                        GoTo HANTEI
                    End If
                Next
' Reached only when no group contains the point, leaving WorkLine and HiutiSeinoMCount unchanged.
Exit Sub
HANTEI:
                ' aaaX, aaaY and Count still hold the hit group's closed polygon at this point.
                HiutiSeinoMCount = 0
                For i = 1 To LineCount
                    ' Each kind-12 row on the current Kaisu is tested by its start point (columns
                    ' 1, 2) and its end point (columns 3, 4), using the same ray test as above.
                    If CadData(i, 8) = Kaisu And CadData(i, 0) = 12 Then
                        For n = 0 To 1
                            If n = 0 Then
                                WorkPGX = Val(CadData(i, 1))
                                WorkPGY = Val(CadData(i, 2))
                                P10 = 100000
                                P11 = Val(CadData(i, 2))
                            Else
                                WorkPGX = Val(CadData(i, 3))
                                WorkPGY = Val(CadData(i, 4))
                                P10 = 100000
                                P11 = Val(CadData(i, 4))
                            End If
                            e = P10 - WorkPGX
                            g = P11 - WorkPGY
                            a = -g
                            c = e
                            e = WorkPGX * P11 - P10 * WorkPGY
                            KazoeCount = 0
                            ' Same edge loop and half-open rules as the group search, so a point
                            ' gets the same inside or outside result here as it would there.
                            For DGCount = 0 To Count - 1
                                P20 = aaaX(DGCount)
                                P21 = aaaY(DGCount)
                                P30 = aaaX(DGCount + 1)
                                P31 = aaaY(DGCount + 1)
                                f = P30 - P20
                                h = P31 - P21
                                b = -h
                                d = f
                                g = P20 * P31 - P30 * P21
                                c1 = a * d - b * c
                                If Abs(c1) < Delta Then

                                Else
                                    aaaX(30) = (c * g - d * e) / c1
                                    aaaY(30) = (b * e - a * g) / c1
                                    If aaaX(DGCount) = aaaX(DGCount + 1) Then
                                        If aaaY(DGCount) <= aaaY(DGCount + 1) And aaaY(DGCount) <= WorkPGY And WorkPGY < aaaY(DGCount + 1) Then
                                            GoTo KAZOE2
                                        End If
                                        If aaaY(DGCount) > aaaY(DGCount + 1) And aaaY(DGCount) > WorkPGY And WorkPGY >= aaaY(DGCount + 1) Then
                                            GoTo KAZOE2
                                        End If
                                    Else
                                        If aaaX(DGCount) <= aaaX(DGCount + 1) And aaaX(DGCount) <= aaaX(30) And aaaX(30) <= aaaX(DGCount + 1) Then
                                            If aaaY(DGCount) <= aaaY(DGCount + 1) And aaaY(DGCount) <= WorkPGY And WorkPGY < aaaY(DGCount + 1) Then
                                                GoTo KAZOE2
                                            End If
                                            If aaaY(DGCount) > aaaY(DGCount + 1) And aaaY(DGCount) > WorkPGY And WorkPGY >= aaaY(DGCount + 1) Then
                                                GoTo KAZOE2
                                            End If
                                        Else
                                            If aaaX(DGCount) > aaaX(DGCount + 1) And aaaX(DGCount) >= aaaX(30) And aaaX(30) >= aaaX(DGCount + 1) Then
                                                If aaaY(DGCount) <= aaaY(DGCount + 1) And aaaY(DGCount) <= WorkPGY And WorkPGY < aaaY(DGCount + 1) Then
                                                    GoTo KAZOE2
                                                End If
                                                If aaaY(DGCount) > aaaY(DGCount + 1) And aaaY(DGCount) > WorkPGY And WorkPGY >= aaaY(DGCount + 1) Then
                                                    GoTo KAZOE2
                                                End If
                                            End If
                                        End If
                                    End If
                                    GoTo SNOJ3
KAZOE2:
                                    If aaaX(30) > WorkPGX And aaaX(30) < P10 Then
                                        KazoeCount = KazoeCount + 1
                                    End If
                                End If
SNOJ3:
                            Next
                            ' A start point outside the polygon skips the row without testing its
                            ' end point.
                            If n = 0 Then
                                If KazoeCount = 1 Or KazoeCount = 3 Or KazoeCount = 5 Or KazoeCount = 7 Or KazoeCount = 9 Or KazoeCount = 11 Or KazoeCount = 13 Or KazoeCount = 15 Or KazoeCount = 17 Or KazoeCount = 19 Then
                                Else
                                    GoTo SNOJ2
                                End If
                            End If
                        Next
                        ' KazoeCount now holds the end point's count, and the start point has
                        ' already passed, so the row counts only when both ends are inside.
                        If KazoeCount = 1 Or KazoeCount = 3 Or KazoeCount = 5 Or KazoeCount = 7 Or KazoeCount = 9 Or KazoeCount = 11 Or KazoeCount = 13 Or KazoeCount = 15 Or KazoeCount = 17 Or KazoeCount = 19 Then
                            HiutiSeinoMCount = HiutiSeinoMCount + 1
                        End If
                    End If
SNOJ2:
                Next
            End If
        End If
    End Sub
End Class
