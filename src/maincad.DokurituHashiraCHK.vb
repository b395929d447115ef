' Checks column rows in the shared CadData table, floor by floor, against wall and marker
' segments, and then reports problem counts in message boxes. Each row with type 6 and a positive
' value in column 15 is checked in the X direction, and each with a positive value in column 22 in
' the Y direction. A wall segment ending at the column's point is counted first. If no wall
' segment matches, the column is counted only when rows of type 74 or 75 exist on its floor and
' none of them ends at its point.
Imports System.Math
Imports MineLix.BLFC
Imports MineLix.CAD_COMMON
Imports MineLix.Module1
Imports MineLix.wndTaisinInput
Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' Does nothing unless TaiShindanKOHO is 2. Reads only module-level state (CadData, LineCount,
    ''' Kaidate, SakuzuGosa) and leaves the drawing unchanged; its only output is the messages.
    ''' </summary>
    Friend Sub DokurituHashiraCHK()
        Dim i As Integer
        Dim j As Integer
        Dim j100 As Integer

        Dim key1count As Integer
        Dim key2count As Integer
        Dim key3count As Integer
        Dim x1count As Integer
        Dim x2count As Integer
        Dim x3count As Integer
        ' The ka* counters hold columns whose point meets a wall segment of type 4, by floor and
        ' direction. key*count holds X-direction columns and x*count holds Y-direction columns
        ' that have no matching 74/75 segment.
        Dim kax1count As Integer = 0
        Dim kax2count As Integer = 0
        Dim kax3count As Integer = 0
        Dim kay1count As Integer = 0
        Dim kay2count As Integer = 0
        Dim kay3count As Integer = 0

        ' HitFlag records whether the current floor has any type 74 or 75 row at all, not whether
        ' one matched.
        Dim HitFlag As Boolean

        key1count = 0
        key2count = 0
        key3count = 0

        x1count = 0
        x2count = 0
        x3count = 0

        HitFlag = False

        If TaiShindanKOHO <> 2 Then
            Exit Sub
        End If

        ' The loop runs up to Kaidate + 1, but counters exist only for floors 1 to 3, so rows on
        ' any higher floor are scanned and never counted.
        For j100 = 1 To Kaidate + 1
            For i = 1 To LineCount
                ' Column 8 holds the floor number and column 0 the element type. Val turns text
                ' cells into numbers, and a blank cell becomes 0.
                If Val(CadData(i, 8)) = j100 And Val(CadData(i, 0)) = 6 Then
                    ' X-direction check. A wall match jumps past the marker search, so each column
                    ' adds at most one to one X counter.
                    If Val(CadData(i, 15)) > 0 Then
                        For j = 1 To LineCount
                            ' Only type 4 rows with column 20 equal to 0 count as walls here.
                            If Val(CadData(j, 8)) = j100 And Val(CadData(j, 0)) = 4 And Val(CadData(j, 20)) = 0.0# Then
                                ' A segment counts as horizontal when y1 (column 2) and y2 (column
                                ' 4) differ by less than SakuzuGosa. The bounds are open, so a gap
                                ' exactly equal to the tolerance fails.
                                If Val(CadData(j, 2)) > Val(CadData(j, 4)) - SakuzuGosa And Val(CadData(j, 2)) < Val(CadData(j, 4)) + SakuzuGosa Then
                                    ' Matches the column point (columns 1, 2) to the segment's
                                    ' start (columns 1, 2); the ElseIf below tries its end
                                    ' (columns 3, 4). For example, with SakuzuGosa 1, a segment
                                    ' from (0,100) to (200,100.5) is horizontal, and a column at
                                    ' (200.4,100.2) matches its end because 199<200.4<201 and
                                    ' 99.5<100.2<101.5.
                                    If Val(CadData(i, 1)) > Val(CadData(j, 1)) - SakuzuGosa And Val(CadData(i, 1)) < Val(CadData(j, 1)) + SakuzuGosa _
                                    And Val(CadData(i, 2)) > Val(CadData(j, 2)) - SakuzuGosa And Val(CadData(i, 2)) < Val(CadData(j, 2)) + SakuzuGosa Then
                                        If j100 = 1 Then kax1count = kax1count + 1
                                        If j100 = 2 Then kax2count = kax2count + 1
                                        If j100 = 3 Then kax3count = kax3count + 1
                                        GoTo DokurituHashiraNext
                                    ElseIf Val(CadData(i, 1)) > Val(CadData(j, 3)) - SakuzuGosa And Val(CadData(i, 1)) < Val(CadData(j, 3)) + SakuzuGosa _
                                    And Val(CadData(i, 2)) > Val(CadData(j, 4)) - SakuzuGosa And Val(CadData(i, 2)) < Val(CadData(j, 4)) + SakuzuGosa Then
                                        If j100 = 1 Then kax1count = kax1count + 1
                                        If j100 = 2 Then kax2count = kax2count + 1
                                        If j100 = 3 Then kax3count = kax3count + 1
                                        GoTo DokurituHashiraNext
                                    End If
                                End If
                            End If
                        Next

                        ' HitFlag must be cleared here, because the previous column may have left
                        ' it set.
                        HitFlag = False
                        For j = 1 To LineCount
                            ' HitFlag turns True for any 74/75 row on the floor, before checking
                            ' orientation. So a floor whose only such rows are vertical still
                            ' counts the column as missing a marker.
                            If Val(CadData(j, 8)) = j100 And (Val(CadData(j, 0)) = 74 Or Val(CadData(j, 0)) = 75) Then
                                HitFlag = True

                                If Val(CadData(j, 2)) > Val(CadData(j, 4)) - SakuzuGosa And Val(CadData(j, 2)) < Val(CadData(j, 4)) + SakuzuGosa Then
                                    If Val(CadData(i, 1)) > Val(CadData(j, 1)) - SakuzuGosa And Val(CadData(i, 1)) < Val(CadData(j, 1)) + SakuzuGosa _
                                    And Val(CadData(i, 2)) > Val(CadData(j, 2)) - SakuzuGosa And Val(CadData(i, 2)) < Val(CadData(j, 2)) + SakuzuGosa Then
                                        GoTo DokurituHashiraNext
                                    ElseIf Val(CadData(i, 1)) > Val(CadData(j, 3)) - SakuzuGosa And Val(CadData(i, 1)) < Val(CadData(j, 3)) + SakuzuGosa _
                                    And Val(CadData(i, 2)) > Val(CadData(j, 4)) - SakuzuGosa And Val(CadData(i, 2)) < Val(CadData(j, 4)) + SakuzuGosa Then
                                        GoTo DokurituHashiraNext
                                    End If
                                End If
                            End If
                        Next

                        ' When the floor has no 74 or 75 rows at all, HitFlag stays False and the
                        ' column is not counted, even though nothing matched.
                        If HitFlag = True Then
                            If j100 = 1 Then key1count = key1count + 1
                            If j100 = 2 Then key2count = key2count + 1
                            If j100 = 3 Then key3count = key3count + 1
                        End If
' Both the wall-match jump and the normal fall-through arrive here, so the Y-direction check below
' still runs for the same column.
DokurituHashiraNext:
                        HitFlag = False
                    End If

                    ' Y-direction check. It mirrors the X block but looks for vertical segments
                    ' and writes to the kay* and x* counters.
                    If Val(CadData(i, 22)) > 0 Then
                        For j = 1 To LineCount
                            If Val(CadData(j, 8)) = j100 And Val(CadData(j, 0)) = 4 And Val(CadData(j, 20)) = 0.0# Then
                                ' A segment counts as vertical when x1 (column 1) and x3 (column
                                ' 3) differ by less than SakuzuGosa.
                                If Val(CadData(j, 1)) > Val(CadData(j, 3)) - SakuzuGosa And Val(CadData(j, 1)) < Val(CadData(j, 3)) + SakuzuGosa Then
                                    If Val(CadData(i, 1)) > Val(CadData(j, 1)) - SakuzuGosa And Val(CadData(i, 1)) < Val(CadData(j, 1)) + SakuzuGosa _
                                    And Val(CadData(i, 2)) > Val(CadData(j, 2)) - SakuzuGosa And Val(CadData(i, 2)) < Val(CadData(j, 2)) + SakuzuGosa Then
                                        If j100 = 1 Then kay1count = kay1count + 1
                                        If j100 = 2 Then kay2count = kay2count + 1
                                        If j100 = 3 Then kay3count = kay3count + 1
                                        GoTo DokurituHashiraHosei
                                    ElseIf Val(CadData(i, 1)) > Val(CadData(j, 3)) - SakuzuGosa And Val(CadData(i, 1)) < Val(CadData(j, 3)) + SakuzuGosa _
                                    And Val(CadData(i, 2)) > Val(CadData(j, 4)) - SakuzuGosa And Val(CadData(i, 2)) < Val(CadData(j, 4)) + SakuzuGosa Then
                                        If j100 = 1 Then kay1count = kay1count + 1
                                        If j100 = 2 Then kay2count = kay2count + 1
                                        If j100 = 3 Then kay3count = kay3count + 1
                                        GoTo DokurituHashiraHosei
                                    End If
                                End If
                            End If
                        Next

                        ' Cleared again so that the X-direction result cannot leak into this
                        ' search.
                        HitFlag = False
                        For j = 1 To LineCount
                            If Val(CadData(j, 8)) = j100 And (Val(CadData(j, 0)) = 74 Or Val(CadData(j, 0)) = 75) Then
                                HitFlag = True

                                If Val(CadData(j, 1)) > Val(CadData(j, 3)) - SakuzuGosa And Val(CadData(j, 1)) < Val(CadData(j, 3)) + SakuzuGosa Then
                                    If Val(CadData(i, 1)) > Val(CadData(j, 1)) - SakuzuGosa And Val(CadData(i, 1)) < Val(CadData(j, 1)) + SakuzuGosa _
                                    And Val(CadData(i, 2)) > Val(CadData(j, 2)) - SakuzuGosa And Val(CadData(i, 2)) < Val(CadData(j, 2)) + SakuzuGosa Then
                                        GoTo DokurituHashiraHosei
                                    ElseIf Val(CadData(i, 1)) > Val(CadData(j, 3)) - SakuzuGosa And Val(CadData(i, 1)) < Val(CadData(j, 3)) + SakuzuGosa _
                                    And Val(CadData(i, 2)) > Val(CadData(j, 4)) - SakuzuGosa And Val(CadData(i, 2)) < Val(CadData(j, 4)) + SakuzuGosa Then
                                        GoTo DokurituHashiraHosei
                                    End If
                                End If
                            End If
                        Next

                        ' As in X, a column is counted only if the floor had some 74/75 row and
                        ' none of them matched.
                        If HitFlag = True Then
                            If j100 = 1 Then x1count = x1count + 1
                            If j100 = 2 Then x2count = x2count + 1
                            If j100 = 3 Then x3count = x3count + 1
                        End If
' The label sits inside the column 22 block, so a jump from either Y search ends that column's
' checks.
DokurituHashiraHosei:
                        HitFlag = False
                    End If

                End If
            Next i
        Next j100

        ' Wall-connection messages come first, in order floor 1 X, floor 1 Y, floor 2 X, and so
        ' on. Each is a separate modal box shown only when its count is above zero.
        If kax1count > 0 Then
            MessageBox.Show("１階Ｘ方向： " & kax1count & " 箇所" & vbCr & "独立柱耐力を算定する方向に、耐力壁が接続しています。" & vbCr & "変更が必要です。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        If kay1count > 0 Then
            MessageBox.Show("１階Ｙ方向： " & kay1count & " 箇所" & vbCr & "独立柱耐力を算定する方向に、耐力壁が接続しています。" & vbCr & "変更が必要です。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        If kax2count > 0 Then
            MessageBox.Show("２階Ｘ方向： " & kax2count & " 箇所" & vbCr & "独立柱耐力を算定する方向に、耐力壁が接続しています。" & vbCr & "変更が必要です。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        If kay2count > 0 Then
            MessageBox.Show("２階Ｙ方向： " & kay2count & " 箇所" & vbCr & "独立柱耐力を算定する方向に、耐力壁が接続しています。" & vbCr & "変更が必要です。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        If kax3count > 0 Then
            MessageBox.Show("３階Ｘ方向： " & kax3count & " 箇所" & vbCr & "独立柱耐力を算定する方向に、耐力壁が接続しています。" & vbCr & "変更が必要です。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        If kay3count > 0 Then
            MessageBox.Show("３階Ｙ方向： " & kay3count & " 箇所" & vbCr & "独立柱耐力を算定する方向に、耐力壁が接続しています。" & vbCr & "変更が必要です。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If

        ' Missing-marker messages follow, in the same floor and direction order. The Y-direction
        ' boxes use the x*count counters.
        If key1count > 0 Then
            MessageBox.Show("１階Ｘ方向： " & key1count & " 箇所" & vbCr & "独立柱耐力を算定する方向に、垂れ壁等の標記が有りません。" & vbCr & "変更が必要です。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        If x1count > 0 Then
            MessageBox.Show("１階Ｙ方向： " & x1count & " 箇所" & vbCr & "独立柱耐力を算定する方向に、垂れ壁等の標記が有りません。" & vbCr & "変更が必要です。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        If key2count > 0 Then
            MessageBox.Show("２階Ｘ方向： " & key2count & " 箇所" & vbCr & "独立柱耐力を算定する方向に、垂れ壁等の標記が有りません。" & vbCr & "変更が必要です。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        If x2count > 0 Then
            MessageBox.Show("２階Ｙ方向： " & x2count & " 箇所" & vbCr & "独立柱耐力を算定する方向に、垂れ壁等の標記が有りません。" & vbCr & "変更が必要です。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        If key3count > 0 Then
            MessageBox.Show("３階Ｘ方向： " & key3count & " 箇所" & vbCr & "独立柱耐力を算定する方向に、垂れ壁等の標記が有りません。" & vbCr & "変更が必要です。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        ' When every counter is zero, no message appears and the check ends silently.
        If x3count > 0 Then
            MessageBox.Show("３階Ｙ方向： " & x3count & " 箇所" & vbCr & "独立柱耐力を算定する方向に、垂れ壁等の標記が有りません。" & vbCr & "変更が必要です。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
    End Sub
End Class
