' Sets YukaJuhukuUMU to True when an edge of the current floor shape properly crosses a stored
' segment on the same Kaisu, and otherwise leaves it untouched. Up to four edges are taken from a
' rectangle, a four-vertex outline or a triangle, chosen by JuhukuYukaSeiri, WorkStyle and
' SutiNyurokuData. Each edge is intersected as an infinite line with every CadData row of type 2,
' 21, 5 or 51. Rows carrying the shape's own number are skipped. The first crossing that falls
' inside both segments ends the search.
Option Strict Off
Option Explicit On

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub YukaJuhukuCHK2()
        '床重複チェック１

        Dim X, X1, X2, X3, X4 As Double
        Dim Y, Y1, Y2, Y3, Y4 As Double
        Dim BibouA, BibouB, Delta, BibouC As Double
        Dim C, D, E, F As Double
        Dim BibouD, BibouE As Double
        Dim LD, REPS As Double
        Dim I, J, K As Integer
        Dim XX1, YY1 As Double
        Dim XX2, YY2 As Double
        Dim BaseXX1, BaseXX2 As Double
        Dim BaseYY1, BaseYY2 As Double

        ' A determinant smaller than REPS is treated as parallel lines, which have no single
        ' crossing point.
        REPS = 0.000001
        For K = 1 To 4
            ' And binds tighter than Or, so JuhukuYukaSeiri = 41 alone selects the rectangle,
            ' whatever WorkStyle is. The rectangle is axis-aligned and built from the opposite
            ' corners (VWxx1, VWyy1) and (VWxx3, VWyy3). K = 1 and 2 give its vertical sides, and
            ' K = 3 and 4 give its horizontal ones.
            If JuhukuYukaSeiri = 0 And (WorkStyle = 3 Or (WorkStyle = 35 And SutiNyurokuData(16) = 0 And SutiNyurokuData(17) = 0)) Or JuhukuYukaSeiri = 41 Then
                If K = 1 Then
                    XX1 = VWxx1
                    YY1 = VWyy1
                    XX2 = VWxx1
                    YY2 = VWyy3
                ElseIf K = 2 Then
                    XX1 = VWxx3
                    YY1 = VWyy1
                    XX2 = VWxx3
                    YY2 = VWyy3
                ElseIf K = 3 Then
                    XX1 = VWxx1
                    YY1 = VWyy1
                    XX2 = VWxx3
                    YY2 = VWyy1
                ElseIf K = 4 Then
                    XX1 = VWxx1
                    YY1 = VWyy3
                    XX2 = VWxx3
                    YY2 = VWyy3
                End If
            ElseIf JuhukuYukaSeiri = 0 And WorkStyle = 35 And SutiNyurokuData(16) = 0 And SutiNyurokuData(17) <> 0 _
                    Or JuhukuYukaSeiri = 42 Then
                If K = 1 Then
                    XX1 = VWxx1
                    YY1 = VWyy1
                    XX2 = VWxx2
                    YY2 = VWyy2
                ElseIf K = 2 Then
                    XX1 = VWxx2
                    YY1 = VWyy2
                    XX2 = VWxx3
                    YY2 = VWyy3
                ElseIf K = 3 Then
                    XX1 = VWxx3
                    YY1 = VWyy3
                    XX2 = VWxx4
                    YY2 = VWyy4
                ElseIf K = 4 Then
                    XX1 = VWxx4
                    YY1 = VWyy4
                    XX2 = VWxx1
                    YY2 = VWyy1
                End If
            ElseIf JuhukuYukaSeiri = 0 And (WorkStyle = 7 Or (WorkStyle = 35 And SutiNyurokuData(16) > 0)) _
                    Or JuhukuYukaSeiri = 30 Then
                If K = 1 Then
                    XX1 = SankakuX(0)
                    YY1 = SankakuY(0)
                    XX2 = SankakuX(1)
                    YY2 = SankakuY(1)
                ElseIf K = 2 Then
                    XX1 = SankakuX(1)
                    YY1 = SankakuY(1)
                    XX2 = SankakuX(2)
                    YY2 = SankakuY(2)
                ElseIf K = 3 Then
                    XX1 = SankakuX(0)
                    YY1 = SankakuY(0)
                    XX2 = SankakuX(2)
                    YY2 = SankakuY(2)
                ElseIf K = 4 Then
                    GoTo kaku3count
                End If
            End If
            BibouA = XX2 - XX1
            BibouB = YY2 - YY1
            ' The edge line is held as BibouD1*x + BibouC1*y = -Delta1. The copies are needed
            ' because BibouA is overwritten by the other segment inside the loop.
            Dim BibouD1 As Double = -BibouB
            Dim BibouC1 As Double = BibouA
            Dim Delta1 As Double = XX1 * YY2 - XX2 * YY1
            For I = 1 To LineCount
                If CadData(I, 8) = Kaisu And (CadData(I, 0) = 2 Or CadData(I, 0) = 21 Or CadData(I, 0) = 5 Or CadData(I, 0) = 51) Then
                    ' A row whose column 9 equals the shape's own number (Kaku4Count, Kaku3Count
                    ' or JuhukuKobetuNo) is one of its own edges and is not tested against it.
                    If JuhukuYukaSeiri = 0 And (WorkStyle = 3 Or (WorkStyle = 35 And SutiNyurokuData(16) = 0)) And (CadData(I, 0) = 2 Or CadData(I, 0) = 21) And CadData(I, 9) = Kaku4Count Then
                        GoTo Next_Kyoukai
                    ElseIf (JuhukuYukaSeiri = 41 Or JuhukuYukaSeiri = 42) And (CadData(I, 0) = 2 Or CadData(I, 0) = 21) And CadData(I, 9) = JuhukuKobetuNo Then
                        GoTo Next_Kyoukai
                    ElseIf JuhukuYukaSeiri = 0 And (WorkStyle = 7 Or (WorkStyle = 35 And SutiNyurokuData(16) > 0)) And (CadData(I, 0) = 5 Or CadData(I, 0) = 51) And CadData(I, 9) = Kaku3Count Then
                        GoTo Next_Kyoukai
                    ElseIf JuhukuYukaSeiri = 30 And (CadData(I, 0) = 5 Or CadData(I, 0) = 51) And CadData(I, 9) = JuhukuKobetuNo Then
                        GoTo Next_Kyoukai
                    End If
                    X3 = CadData(I, 1)
                    Y3 = CadData(I, 2)
                    X4 = CadData(I, 3)
                    Y4 = CadData(I, 4)
                    X = 0
                    Y = 0
                    BibouC = X4 - X3
                    BibouD = Y4 - Y3
                    ' The stored segment's line is kept in the same form, BibouA*x + C*y = -F.
                    BibouA = -BibouD
                    C = BibouC
                    F = X3 * Y4 - X4 * Y3
                    ' Cramer's rule is applied to the two line equations, with BibouE as the
                    ' determinant. BibouE is zero for parallel or collinear segments.
                    BibouE = BibouD1 * C - BibouA * BibouC1
                    If Math.Abs(BibouE) < REPS Then
                        GoTo Next_Kyoukai
                    Else
                        ' The crossing is truncated toward zero to one decimal. Take edge
                        ' (0,0)-(10,0) and segment (3.37,-5)-(3.37,5). Then BibouE = 100 and F =
                        ' 33.7, so X = 337/100 = 3.37, which truncates to 3.3, and Y = 0.
                        X = Fix((BibouC1 * F - C * Delta1) / BibouE * 10) / 10
                        Y = Fix((BibouA * Delta1 - BibouD1 * F) / BibouE * 10) / 10
                        ' The point must lie strictly inside each segment's X and Y range, with a
                        ' margin larger than JuhukuGosa, so touching ends and shared corners do
                        ' not count. An axis along which a segment has no extent is not checked.
                        ' In the example, 3.3 lies inside 0 to 10 and 0 lies inside -5 to 5, so an
                        ' overlap is recorded.
                        If XX1 < XX2 Then
                            If X <= XX1 + JuhukuGosa Or XX2 - JuhukuGosa <= X Then
                                GoTo Next_Kyoukai
                            End If
                        ElseIf XX1 > XX2 Then
                            If X <= XX2 + JuhukuGosa Or XX1 - JuhukuGosa <= X Then
                                GoTo Next_Kyoukai
                            End If
                        End If
                        If YY1 < YY2 Then
                            If Y <= YY1 + JuhukuGosa Or YY2 - JuhukuGosa <= Y Then
                                GoTo Next_Kyoukai
                            End If
                        ElseIf YY1 > YY2 Then
                            If Y <= YY2 + JuhukuGosa Or YY1 - JuhukuGosa <= Y Then
                                GoTo Next_Kyoukai
                            End If
                        End If
                        If X3 < X4 Then
                            If X <= X3 + JuhukuGosa Or X4 - JuhukuGosa <= X Then
                                GoTo Next_Kyoukai
                            End If
                        ElseIf X3 > X4 Then
                            If X <= X4 + JuhukuGosa Or X3 - JuhukuGosa <= X Then
                                GoTo Next_Kyoukai
                            End If
                        End If
                        If Y3 < Y4 Then
                            If Y <= Y3 + JuhukuGosa Or Y4 - JuhukuGosa <= Y Then
                                GoTo Next_Kyoukai
                            End If
                        ElseIf Y3 > Y4 Then
                            If Y <= Y4 + JuhukuGosa Or Y3 - JuhukuGosa <= Y Then
                                GoTo Next_Kyoukai
                            End If
                        End If
                        ' This is the only place the flag is set, and it is never cleared here, so
                        ' any reset before the call is up to the caller.
                        YukaJuhukuUMU = True
                        GoTo kaku3count
                    End If
                End If
Next_Kyoukai:
            Next I
        Next K

kaku3count:

    End Sub


End Class
