' Decides whether the current reference wall segment in RenkabeDATAChk connects to another
' straight CAD line, and stores the answer in the shared flag Renkabe. KabeSeiri1 writes an
' orientation class into column 12 of each CadData line, and RenkabeChk compares that column with
' RenkabeDATAChk(6), so the classification has to be filled in before the check runs. RenkabeChk
' stops at the first matching line.
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Module Module1

    Sub KabeTuyosaSantei()
        'ひじきモードの④
    End Sub
    Public Sub RenkabeChk()
        'LineCount => 行数
        'CadData(ラインNo, 情報)
        '①ラインNo　②線種（直線：4、円：5）　③（直線）P1(X座標)
        '④（直線）P1(Y座標)　⑤（直線）P2(X座標)　⑥（直線）P2(Y座標)
        '⑦（円）中心(X座標)　⑧（円）中心(Y座標)　⑨（円） 半径
        Dim i As Object
        ' Coordinate tolerance in drawing units. Every endpoint comparison below accepts a
        ' difference of up to 10, inclusive.
        Dim renkan1 As Object = 10
        ' Tolerance on the |dx|/|dy| ratio when diagonal segments are compared.
        Dim renkan2 As Object = 0.01
        Renkabe = False
        For i = 1 To LineCount
            ' Only straight lines (type 4) whose column 8 equals RenkabeDATAChk(5) are candidates.
            If CadData(i, 0) = 4 And CadData(i, 8) = RenkabeDATAChk(5) Then
                ' A line with exactly the reference coordinates is skipped and never counts as a
                ' match.
                If CadData(i, 1) = RenkabeDATAChk(1) And CadData(i, 2) = RenkabeDATAChk(2) And CadData(i, 3) = RenkabeDATAChk(3) And CadData(i, 4) = RenkabeDATAChk(4) Then
                Else
                    ' The line must have column 20 equal to 0 and the reference's orientation
                    ' class, and SumSyahen plus its truncated length must reach 899. For example,
                    ' a 500-long line with SumSyahen 400 gives 900, which passes.
                    If CadData(i, 20) = 0 And CadData(i, 12) = RenkabeDATAChk(6) And SumSyahen + Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2)) >= 899 Then
                        ' Horizontal case: either X of the line must lie within 10 of either
                        ' reference X.
                        If RenkabeDATAChk(6) = 1 And (CadData(i, 1) - renkan1 <= RenkabeDATAChk(1) And CadData(i, 1) + renkan1 >= RenkabeDATAChk(1) Or _
                            CadData(i, 3) - renkan1 <= RenkabeDATAChk(1) And CadData(i, 3) + renkan1 >= RenkabeDATAChk(1) Or _
                            CadData(i, 1) - renkan1 <= RenkabeDATAChk(3) And CadData(i, 1) + renkan1 >= RenkabeDATAChk(3) Or _
                            CadData(i, 3) - renkan1 <= RenkabeDATAChk(3) And CadData(i, 3) + renkan1 >= RenkabeDATAChk(3)) Then
                            ' Only P1's Y is compared with the reference's first Y. A horizontal
                            ' line has equal Ys, so one check is enough.
                            If CadData(i, 2) - renkan1 <= RenkabeDATAChk(2) And CadData(i, 2) + renkan1 >= RenkabeDATAChk(2) Then
                                GoTo Nonexist
                            End If
                        ElseIf RenkabeDATAChk(6) = 2 And (CadData(i, 2) - renkan1 <= RenkabeDATAChk(2) And CadData(i, 2) + renkan1 >= RenkabeDATAChk(2) Or _
                            CadData(i, 4) - renkan1 <= RenkabeDATAChk(2) And CadData(i, 4) + renkan1 >= RenkabeDATAChk(2) Or _
                            CadData(i, 2) - renkan1 <= RenkabeDATAChk(4) And CadData(i, 2) + renkan1 >= RenkabeDATAChk(4) Or _
                            CadData(i, 4) - renkan1 <= RenkabeDATAChk(4) And CadData(i, 4) + renkan1 >= RenkabeDATAChk(4)) Then
                            ' Vertical case, mirrored: only P1's X is compared with the
                            ' reference's first X.
                            If CadData(i, 1) - renkan1 <= RenkabeDATAChk(1) And CadData(i, 1) + renkan1 >= RenkabeDATAChk(1) Then
                                GoTo Nonexist
                            End If
                        ElseIf (RenkabeDATAChk(6) = 3 Or RenkabeDATAChk(6) = 4) And (CadData(i, 1) - renkan1 <= RenkabeDATAChk(1) And CadData(i, 1) + renkan1 >= RenkabeDATAChk(1) And _
                            CadData(i, 2) - renkan1 <= RenkabeDATAChk(2) And CadData(i, 2) + renkan1 >= RenkabeDATAChk(2) Or _
                            CadData(i, 3) - renkan1 <= RenkabeDATAChk(1) And CadData(i, 3) + renkan1 >= RenkabeDATAChk(1) And _
                            CadData(i, 4) - renkan1 <= RenkabeDATAChk(2) And CadData(i, 4) + renkan1 >= RenkabeDATAChk(2) Or _
                            CadData(i, 1) - renkan1 <= RenkabeDATAChk(3) And CadData(i, 1) + renkan1 >= RenkabeDATAChk(3) And _
                            CadData(i, 2) - renkan1 <= RenkabeDATAChk(4) And CadData(i, 2) + renkan1 >= RenkabeDATAChk(4) Or _
                            CadData(i, 3) - renkan1 <= RenkabeDATAChk(3) And CadData(i, 3) + renkan1 >= RenkabeDATAChk(3) And _
                            CadData(i, 4) - renkan1 <= RenkabeDATAChk(4) And CadData(i, 4) + renkan1 >= RenkabeDATAChk(4)) Then
                            ' Diagonal case: some endpoint pair already lies within 10 on both
                            ' axes, and the slopes must also agree. A ratio of 3 (dx 300, dy 100)
                            ' matches a reference ratio of 3.005.
                            If Math.Abs(CadData(i, 1) - CadData(i, 3)) / Math.Abs(CadData(i, 2) - CadData(i, 4)) - renkan2 <= Math.Abs(RenkabeDATAChk(1) - RenkabeDATAChk(3)) / Math.Abs(RenkabeDATAChk(2) - RenkabeDATAChk(4)) And Math.Abs(CadData(i, 1) - CadData(i, 3)) / Math.Abs(CadData(i, 2) - CadData(i, 4)) + renkan2 >= Math.Abs(RenkabeDATAChk(1) - RenkabeDATAChk(3)) / Math.Abs(RenkabeDATAChk(2) - RenkabeDATAChk(4)) Then
                                GoTo Nonexist
                            End If
                        End If
                    End If
                End If
            End If
        Next
        ' If no line matched, Renkabe keeps the False set at the start.
        Exit Sub
Nonexist:
        Renkabe = True
    End Sub
    Public Sub KabeSeiri11()
    End Sub
    Public Sub KabeSeiri12()
    End Sub
    ''' <summary>
    ''' Classifies each straight line: 1 for equal Ys, 2 for equal Xs, and otherwise 3 when |dx| ≥
    ''' |dy| (a tie such as 5,5 gives 3) or 4 when it is smaller. Circles keep their column 12
    ''' unchanged.
    ''' </summary>
    Public Sub KabeSeiri1()
        If LineCount = 0 Then Exit Sub
        Dim i As Integer
        For i = 1 To LineCount
            If CadData(i, 0) = 4 Then
                If CadData(i, 2) = CadData(i, 4) Then
                    CadData(i, 12) = 1
                ElseIf CadData(i, 1) = CadData(i, 3) Then
                    CadData(i, 12) = 2
                Else
                    If Math.Abs(CadData(i, 1) - CadData(i, 3)) >= Math.Abs(CadData(i, 2) - CadData(i, 4)) Then
                        CadData(i, 12) = 3
                    Else
                        CadData(i, 12) = 4
                    End If
                End If
            End If
        Next
    End Sub
End Module
