' Checks whether the wall just entered, held in the last CadData row, overlaps an earlier wall on
' the same Kaisu with the same direction code. It then either rejects it with an error or asks
' before discarding it. The loop compares the new row against each earlier row and leaves by GoTo
' at the first match, so i still points at that row when the labels after the loop read it.
' Containment goes to ERR2 and partial overlap to ERR0. A discard clears the row, shrinks
' LineCount and redraws through GamenSaihyoji. Option Strict Off lets the Object slopes compute
' late-bound.
Option Strict Off
Option Explicit On
Partial Public Class maincad
    Inherits System.Windows.Forms.Form
#Region "一般"

    ''' <summary>
    ''' Must run after the new wall is written to row LineCount. Columns 1 and 2 hold one end point,
    ''' columns 3 and 4 the other, and column 12 the direction code (1 to 4).
    ''' </summary>
    Private Sub KabeSeiri()
        Dim i As Integer
        ' Slopes of the new wall (kabeA) and the compared wall (kabeB), used only for direction
        ' codes 3 and 4.
        Dim kabeA As Object
        Dim kabeB As Object
        Dim sa As Integer
        ' Tolerance in coordinate units: ranges widen by sa to catch containment and shrink by sa
        ' to catch an end lying strictly inside the other wall.
        sa = 1
        ' With fewer than two rows there is nothing to compare, so control falls to ERR4 and
        ' nothing changes.
        If LineCount >= 2 Then
            For i = 1 To LineCount - 1
                ' Only rows with type 4 in column 0, the current Kaisu and the new wall's
                ' direction code are compared. The loop stops before LineCount so the new row is
                ' never compared with itself.
                If (CadData(i, 0) = 4) And (CadData(i, 8) = Kaisu) AndAlso (CadData(i, 12) = CadData(LineCount, 12)) Then
                    '辺と辺の関係は平行のみとする。
                    '辺と頂点の関係を調べる。
                    If (CadData(LineCount, 12) = 1) And (CadData(LineCount, 2) >= CadData(i, 2) - sa) And (CadData(LineCount, 2) <= CadData(i, 2) + sa) Then
                        ' Direction 1 assumes column 1 is the left end. Example: old x 0..100 and
                        ' new x 20..80 at the same y, both ends within -1..101, so ERR2. With new
                        ' x 50..150 this and the next test fail, and the partial test below sends
                        ' it to ERR0.
                        If (CadData(LineCount, 1) >= CadData(i, 1) - sa) And (CadData(LineCount, 1) <= CadData(i, 3) + sa) And (CadData(LineCount, 3) >= CadData(i, 1) - sa) And (CadData(LineCount, 3) <= CadData(i, 3) + sa) Then
                            GoTo ERR2
                        ElseIf (CadData(i, 1) >= CadData(LineCount, 1) - sa) And (CadData(i, 1) <= CadData(LineCount, 3) + sa) And (CadData(i, 3) >= CadData(LineCount, 1) - sa) And (CadData(i, 3) <= CadData(LineCount, 3) + sa) Then
                            GoTo ERR2
                        ElseIf (CadData(LineCount, 1) >= CadData(i, 1) + sa) And (CadData(LineCount, 1) <= CadData(i, 3) - sa) Then
                            ' One end of the new wall lies strictly inside the old wall but the
                            ' walls do not contain each other, which is a partial overlap, so the
                            ' endpoint check and confirmation at ERR0 follow.
                            GoTo ERR0
                        ElseIf (CadData(LineCount, 3) >= CadData(i, 1) + sa) And (CadData(LineCount, 3) <= CadData(i, 3) - sa) Then
                            GoTo ERR0
                        End If

                    ElseIf (CadData(LineCount, 12) = 2) And (CadData(LineCount, 1) >= CadData(i, 1) - sa) And (CadData(LineCount, 1) <= CadData(i, 1) + sa) Then
                        ' Direction 2 mirrors direction 1 with x fixed in column 1 and the ranges
                        ' taken from y columns 2 and 4, with column 2 taken as the lower end.
                        If (CadData(LineCount, 2) >= CadData(i, 2) - sa) And (CadData(LineCount, 2) <= CadData(i, 4) + sa) And (CadData(LineCount, 4) >= CadData(i, 2) - sa) And (CadData(LineCount, 4) <= CadData(i, 4) + sa) Then
                            GoTo ERR2
                        ElseIf (CadData(i, 2) >= CadData(LineCount, 2) - sa) And (CadData(i, 2) <= CadData(LineCount, 4) + sa) And (CadData(i, 4) >= CadData(LineCount, 2) - sa) And (CadData(i, 4) <= CadData(LineCount, 4) + sa) Then
                            GoTo ERR2
                        ElseIf (CadData(LineCount, 2) >= CadData(i, 2) + sa) And (CadData(LineCount, 2) <= CadData(i, 4) - sa) Then
                            GoTo ERR0
                        ElseIf (CadData(LineCount, 4) >= CadData(i, 2) + sa) And (CadData(LineCount, 4) <= CadData(i, 4) - sa) Then
                            GoTo ERR0
                        End If
                    ElseIf CadData(LineCount, 12) = 3 Then
                        kabeA = 0
                        kabeB = 0

                        ' Slope as rise over run between the two end points. Example:
                        ' (0,0)-(100,100) gives 1.
                        kabeA = (CadData(LineCount, 4) - CadData(LineCount, 2)) / (CadData(LineCount, 3) - CadData(LineCount, 1))
                        kabeB = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))

                        ' The slopes count as parallel when they differ by at most 0.1. Example:
                        ' kabeB 1 with kabeA 1.05 passes, and kabeA 1.2 does not, so that pair is
                        ' skipped.
                        If ((kabeA >= kabeB - 0.1) And (kabeA <= kabeB + 0.1)) Or ((kabeA <= kabeB - 0.1) And (kabeA >= kabeB + 0.1)) Then
                            ' The new wall inside the old one widens by sa, as in the straight
                            ' directions, so an exact duplicate is rejected. Each end must also
                            ' lie within sa of the other wall's line, worked out with kabeB from
                            ' that wall's first point.
                            If (((CadData(LineCount, 1) >= CadData(i, 1) - sa) And (CadData(LineCount, 1) <= CadData(i, 3) + sa)) And ((CadData(LineCount, 3) >= CadData(i, 1) - sa) And (CadData(LineCount, 3) <= CadData(i, 3) + sa))) AndAlso (((CadData(LineCount, 2) >= (CadData(LineCount, 1) - CadData(i, 1)) * kabeB + CadData(i, 2) - sa) And (CadData(LineCount, 2) <= (CadData(LineCount, 1) - CadData(i, 1)) * kabeB + CadData(i, 2) + sa)) And ((CadData(LineCount, 4) >= (CadData(LineCount, 3) - CadData(i, 1)) * kabeB + CadData(i, 2) - sa) And (CadData(LineCount, 4) <= (CadData(LineCount, 3) - CadData(i, 1)) * kabeB + CadData(i, 2) + sa))) Then
                                GoTo ERR2
                            ElseIf (((CadData(i, 1) >= CadData(LineCount, 1) + sa) And (CadData(i, 1) <= CadData(LineCount, 3) - sa)) And ((CadData(i, 3) >= CadData(LineCount, 1) + sa) And (CadData(i, 3) <= CadData(LineCount, 3) - sa))) AndAlso (((CadData(i, 2) >= (CadData(i, 1) - CadData(LineCount, 1)) * kabeB + CadData(LineCount, 2) - sa) And (CadData(i, 2) <= (CadData(i, 1) - CadData(LineCount, 1)) * kabeB + CadData(LineCount, 2) + sa)) And ((CadData(i, 4) >= (CadData(i, 3) - CadData(LineCount, 1)) * kabeB + CadData(LineCount, 2) - sa) And (CadData(i, 4) <= (CadData(i, 3) - CadData(LineCount, 1)) * kabeB + CadData(LineCount, 2) + sa))) Then
                                GoTo ERR2
                            ElseIf ((CadData(LineCount, 1) >= CadData(i, 1) + sa) And (CadData(LineCount, 1) <= CadData(i, 3) - sa)) AndAlso ((CadData(LineCount, 2) >= (CadData(LineCount, 1) - CadData(i, 1)) * kabeB + CadData(i, 2) - sa) And (CadData(LineCount, 2) <= (CadData(LineCount, 1) - CadData(i, 1)) * kabeB + CadData(i, 2) + sa)) Then
                                ' Partial overlap on a sloped wall. The new first end is strictly
                                ' inside the old x range and within sa of the old line. Example:
                                ' old (0,0)-(100,100) with new end (50,50.5) predicts y 50, and
                                ' 50.5 is within 1.
                                GoTo ERR0
                            ElseIf ((CadData(LineCount, 3) >= CadData(i, 1) + sa) And (CadData(LineCount, 3) <= CadData(i, 3) - sa)) AndAlso ((CadData(LineCount, 4) >= (CadData(LineCount, 3) - CadData(i, 1)) * kabeB + CadData(i, 2) - sa) And (CadData(LineCount, 4) <= (CadData(LineCount, 3) - CadData(i, 1)) * kabeB + CadData(i, 2) + sa)) Then
                                GoTo ERR0
                            End If
                        End If
                    ElseIf CadData(LineCount, 12) = 4 Then
                        kabeA = 0
                        kabeB = 0
                        ' Direction 4 walls may be stored either way round. The first tests read
                        ' column 1 as the left end, and run when either wall runs with column 1
                        ' left of column 3. The second read column 3 as the left end, and run when
                        ' either does not, so walls stored opposite ways run both.
                        If (CadData(LineCount, 1) < CadData(LineCount, 3)) Or (CadData(i, 1) < CadData(i, 3)) Then
                            kabeA = (CadData(LineCount, 4) - CadData(LineCount, 2)) / (CadData(LineCount, 3) - CadData(LineCount, 1))
                            kabeB = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))
                            If ((kabeA >= kabeB - 0.1) And (kabeA <= kabeB + 0.1)) Or ((kabeA <= kabeB - 0.1) And (kabeA >= kabeB + 0.1)) Then
                                If (((CadData(LineCount, 1) >= CadData(i, 1) - sa) And (CadData(LineCount, 1) <= CadData(i, 3) + sa)) And ((CadData(LineCount, 3) >= CadData(i, 1) - sa) And (CadData(LineCount, 3) <= CadData(i, 3) + sa))) AndAlso (((CadData(LineCount, 2) >= (CadData(LineCount, 1) - CadData(i, 1)) * kabeB + CadData(i, 2) - sa) And (CadData(LineCount, 2) <= (CadData(LineCount, 1) - CadData(i, 1)) * kabeB + CadData(i, 2) + sa)) And ((CadData(LineCount, 4) >= (CadData(LineCount, 3) - CadData(i, 1)) * kabeB + CadData(i, 2) - sa) And (CadData(LineCount, 4) <= (CadData(LineCount, 3) - CadData(i, 1)) * kabeB + CadData(i, 2) + sa))) Then
                                    GoTo ERR2
                                ElseIf (((CadData(i, 1) >= CadData(LineCount, 1) + sa) And (CadData(i, 1) <= CadData(LineCount, 3) - sa)) And ((CadData(i, 3) >= CadData(LineCount, 1) + sa) And (CadData(i, 3) <= CadData(LineCount, 3) - sa))) AndAlso (((CadData(i, 2) >= (CadData(i, 1) - CadData(LineCount, 1)) * kabeB + CadData(LineCount, 2) - sa) And (CadData(i, 2) <= (CadData(i, 1) - CadData(LineCount, 1)) * kabeB + CadData(LineCount, 2) + sa)) And ((CadData(i, 4) >= (CadData(i, 3) - CadData(LineCount, 1)) * kabeB + CadData(LineCount, 2) - sa) And (CadData(i, 4) <= (CadData(i, 3) - CadData(LineCount, 1)) * kabeB + CadData(LineCount, 2) + sa))) Then
                                    GoTo ERR2
                                ElseIf ((CadData(LineCount, 1) >= CadData(i, 1) + sa) And (CadData(LineCount, 1) <= CadData(i, 3) - sa)) AndAlso ((CadData(LineCount, 2) >= (CadData(LineCount, 1) - CadData(i, 1)) * kabeB + CadData(i, 2) - sa) And (CadData(LineCount, 2) <= (CadData(LineCount, 1) - CadData(i, 1)) * kabeB + CadData(i, 2) + sa)) Then
                                    GoTo ERR0
                                ElseIf ((CadData(LineCount, 3) >= CadData(i, 1) + sa) And (CadData(LineCount, 3) <= CadData(i, 3) - sa)) AndAlso ((CadData(LineCount, 4) >= (CadData(LineCount, 3) - CadData(i, 1)) * kabeB + CadData(i, 2) - sa) And (CadData(LineCount, 4) <= (CadData(LineCount, 3) - CadData(i, 1)) * kabeB + CadData(i, 2) + sa)) Then
                                    GoTo ERR0
                                End If
                            End If
                        End If
                        If Not ((CadData(LineCount, 1) < CadData(LineCount, 3)) And (CadData(i, 1) < CadData(i, 3))) Then
                            ' Same slope value as before, but the ranges and the predicted y below
                            ' are measured from the column 3 point, which is the left end in this
                            ' pass.
                            kabeA = (CadData(LineCount, 2) - CadData(LineCount, 4)) / (CadData(LineCount, 1) - CadData(LineCount, 3))
                            kabeB = (CadData(i, 2) - CadData(i, 4)) / (CadData(i, 1) - CadData(i, 3))
                            If ((kabeA >= kabeB - 0.1) And (kabeA <= kabeB + 0.1)) Or ((kabeA <= kabeB - 0.1) And (kabeA >= kabeB + 0.1)) Then
                                ' The x ranges run from column 3 up to column 1 of each wall, so
                                ' walls stored right to left are tested as containing one another.
                                If (((CadData(LineCount, 3) >= CadData(i, 3) - sa) And (CadData(LineCount, 3) <= CadData(i, 1) + sa)) And ((CadData(LineCount, 1) >= CadData(i, 3) - sa) And (CadData(LineCount, 1) <= CadData(i, 1) + sa))) AndAlso (((CadData(LineCount, 4) >= (CadData(LineCount, 3) - CadData(i, 3)) * kabeB + CadData(i, 4) - sa) And (CadData(LineCount, 4) <= (CadData(LineCount, 3) - CadData(i, 3)) * kabeB + CadData(i, 4) + sa)) And ((CadData(LineCount, 2) >= (CadData(LineCount, 1) - CadData(i, 3)) * kabeB + CadData(i, 4) - sa) And (CadData(LineCount, 2) <= (CadData(LineCount, 1) - CadData(i, 3)) * kabeB + CadData(i, 4) + sa))) Then
                                    GoTo ERR2
                                ElseIf (((CadData(i, 3) >= CadData(LineCount, 3) + sa) And (CadData(i, 3) <= CadData(LineCount, 1) - sa)) And ((CadData(i, 1) >= CadData(LineCount, 3) + sa) And (CadData(i, 1) <= CadData(LineCount, 1) - sa))) AndAlso (((CadData(i, 4) >= (CadData(i, 3) - CadData(LineCount, 3)) * kabeB + CadData(LineCount, 4) - sa) And (CadData(i, 4) <= (CadData(i, 3) - CadData(LineCount, 3)) * kabeB + CadData(LineCount, 4) + sa)) And ((CadData(i, 2) >= (CadData(i, 1) - CadData(LineCount, 3)) * kabeB + CadData(LineCount, 4) - sa) And (CadData(i, 2) <= (CadData(i, 1) - CadData(LineCount, 3)) * kabeB + CadData(LineCount, 4) + sa))) Then
                                    GoTo ERR2
                                ElseIf ((CadData(LineCount, 3) >= CadData(i, 3) + sa) And (CadData(LineCount, 3) <= CadData(i, 1) - sa)) AndAlso ((CadData(LineCount, 4) >= (CadData(LineCount, 3) - CadData(i, 3)) * kabeB + CadData(i, 4) - sa) And (CadData(LineCount, 4) <= (CadData(LineCount, 3) - CadData(i, 3)) * kabeB + CadData(i, 4) + sa)) Then
                                    GoTo ERR0
                                ElseIf ((CadData(LineCount, 1) >= CadData(i, 3) + sa) And (CadData(LineCount, 1) <= CadData(i, 1) - sa)) AndAlso ((CadData(LineCount, 2) >= (CadData(LineCount, 1) - CadData(i, 3)) * kabeB + CadData(i, 4) - sa) And (CadData(LineCount, 2) <= (CadData(LineCount, 1) - CadData(i, 3)) * kabeB + CadData(i, 4) + sa)) Then
                                    GoTo ERR0
                                End If
                            End If
                        End If
                    End If
                End If
            Next
            ' Reached when the loop finds no overlap, so the handling labels below are skipped and
            ' the new wall is kept.
            GoTo ERR4
' Reached only by a partial overlap, with i at the matched row. If both end points coincide within
' sa with the old wall's end points, in the same order or reversed, the input is treated as a
' duplicate and rejected.
ERR0:
            '更に微調整
            If (CadData(LineCount, 1) >= CadData(i, 1) - sa) And (CadData(LineCount, 1) <= CadData(i, 1) + sa) And (CadData(LineCount, 2) >= CadData(i, 2) - sa) And (CadData(LineCount, 2) <= CadData(i, 2) + sa) And (CadData(LineCount, 3) >= CadData(i, 3) - sa) And (CadData(LineCount, 3) <= CadData(i, 3) + sa) And (CadData(LineCount, 4) >= CadData(i, 4) - sa) And (CadData(LineCount, 4) <= CadData(i, 4) + sa) Then
                GoTo ERR2
            ElseIf (CadData(LineCount, 1) >= CadData(i, 3) - sa) And (CadData(LineCount, 1) <= CadData(i, 3) + sa) And (CadData(LineCount, 2) >= CadData(i, 4) - sa) And (CadData(LineCount, 2) <= CadData(i, 4) + sa) And (CadData(LineCount, 3) >= CadData(i, 1) - sa) And (CadData(LineCount, 3) <= CadData(i, 1) + sa) And (CadData(LineCount, 4) >= CadData(i, 2) - sa) And (CadData(LineCount, 4) <= CadData(i, 2) + sa) Then
                GoTo ERR2
            End If
ERR1:
            ' Button2 (No) is the default. No leaves the new wall in place and exits. Yes goes on
            ' to discard it.
            If MessageBox.Show("既耐力壁と重複するので、無視しますが、" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then Exit Sub
            GoTo ERR3
ERR2:
            ' After the error message control falls straight through to ERR3, so a rejected wall
            ' is always removed.
            MessageBox.Show("既に耐力壁があり、不適な入力です。" & vbCr & vbCr & "無視します。", "入力不適", MessageBoxButtons.OK, MessageBoxIcon.Error)
ERR3:
            ' Columns 0 to 38 of the new row are zeroed while LineCount still indexes it, so the
            ' slot is empty for the next input.
            For i = 0 To 38
                CadData(LineCount, i) = 0
            Next i
            ' Decremented only after clearing. Doing it first would zero the previous, valid wall
            ' instead.
            LineCount = LineCount - 1

            ' Redraws the screen so the discarded wall disappears from the display.
            Call GamenSaihyoji()
        End If
' Shared exit for no overlap and for fewer than two rows. In both cases CadData and LineCount are
' left untouched.
ERR4:
    End Sub
#End Region
End Class
