' Finds special points in line-segment data for the drawing form: crossing points between stored
' DXF segments, the midpoint of a picked line, and a check that a line was picked. Segments are
' rows of 1-based arrays whose columns 1 to 4 hold x1, y1, x2, y2, and Kaisu selects which of
' three DXF arrays is used. Crossings are appended to the shared KotenData table through
' KotenCount. TyuTen and SenjoTen first call LineSarch and then read WorkLine, and TyuTen leaves
' its result in WX and WY. Computed coordinates are truncated toward zero to one decimal place.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row index of the picked segment, read after LineSarch returns; TyuTen treats 0 or less as no
    ''' line, SenjoTen treats only 0 that way.
    ''' </summary>
    Dim WorkLine As Integer

    ''' <summary>
    ''' Tests every unordered pair of segments in the selected DXF array once and appends each
    ''' crossing that lies strictly inside both segments to KotenData. KotenCount is not reset here,
    ''' so new points follow whatever is already stored, and a point crossed by several pairs is
    ''' stored once per pair. Any Kaisu other than 1, 2 or 3 adds nothing.
    ''' </summary>
    Private Sub KohTenSerchDXF()
        Dim WS As Double
        Dim WS1 As Double
        Dim BX1 As Double
        Dim BX2 As Double
        Dim BY1 As Double
        Dim BY2 As Double
        Dim CL11 As Double
        Dim CL12 As Double
        Dim CL21 As Double
        Dim CL22 As Double
        Dim LL11 As Double
        Dim LL12 As Double
        Dim LL21 As Double
        Dim LL22 As Double
        Dim LW1 As Double
        Dim LW2 As Double
        Dim LN1 As Double
        Dim LN2 As Double
        Dim LD As Double
        Dim LX As Double
        Dim LL As Double
        Dim i As Integer
        Dim j As Integer
        Dim EP As Double

        BX1 = 0
        BX2 = 0
        BY1 = 0
        BY2 = 0
        CL11 = 0
        CL12 = 0
        CL21 = 0
        CL22 = 0

        ' Determinants smaller than this in magnitude count as zero, so parallel, collinear and
        ' zero-length segments are skipped instead of dividing by a near-zero value.
        EP = 0.000001
        If Kaisu = 1 Then

            ' Fewer than two segments give no pair to test.
            If DxfData1count = 0 Or DxfData1count = 1 Then Exit Sub
            ' j runs to count-1 and i to count-j, so the partner j+i covers only later rows; with
            ' 4 segments this visits 6 pairs.
            For j = 1 To DxfData1count - 1
                BX1 = DxfData1(j, 1)
                BY1 = DxfData1(j, 2)
                BX2 = DxfData1(j, 3)
                BY2 = DxfData1(j, 4)
                ' Segment j's line is written as LN1*x - LW1*y = LD, that is LL11*x + LL12*y =
                ' -LD, and the partner is set up the same way with LX; for (0,0)-(2,2) this gives
                ' 2x - 2y = 0.
                LW1 = BX2 - BX1
                LN1 = BY2 - BY1
                LL11 = -LN1
                LL12 = LW1
                LD = BX1 * BY2 - BX2 * BY1
                For i = 1 To DxfData1count - j
                    CL11 = DxfData1(j + i, 1)
                    CL12 = DxfData1(j + i, 2)
                    CL21 = DxfData1(j + i, 3)
                    CL22 = DxfData1(j + i, 4)
                    LW2 = CL21 - CL11
                    LN2 = CL22 - CL12
                    LL21 = -LN2
                    LL22 = LW2
                    LX = CL11 * CL22 - CL21 * CL12
                    ' Determinant of the 2x2 system formed by the two line equations; it is zero
                    ' when the directions are parallel.
                    LL = LL11 * LL22 - LL21 * LL12
                    If System.Math.Abs(LL) < EP Then
                        GoTo NEXT_STEP
                    Else
                        ' Cramer's rule gives the crossing of the two infinite lines. For
                        ' (0,0)-(2,2) with (0,2)-(2,0): LL = -8, LX = -4, LD = 0, so WS = (2*-4 -
                        ' 0)/-8 = 1 and WS1 = (0 - 8)/-8 = 1. Fix(v*10)/10 then truncates toward
                        ' zero, so 3.47 becomes 3.4 and -3.47 becomes -3.4.
                        WS = Fix(((LL12 * LX - LL22 * LD) / LL) * 10) / 10
                        WS1 = Fix(((LL21 * LD - LL11 * LX) / LL) * 10) / 10

                    End If
                    ' The crossing must lie strictly between the segment's end x values, so a
                    ' crossing exactly at an endpoint, such as a shared corner, is rejected; the
                    ' test uses the truncated value. When both x values are equal the segment is
                    ' vertical and no x test is made.
                    If DxfData1(j, 1) < DxfData1(j, 3) Then

                        If (WS <= DxfData1(j, 1) Or DxfData1(j, 3) <= WS) Then GoTo NEXT_STEP

                    ElseIf DxfData1(j, 1) > DxfData1(j, 3) Then

                        If WS <= DxfData1(j, 3) Or DxfData1(j, 1) <= WS Then GoTo NEXT_STEP

                    End If

                    ' Same strict test on y; a horizontal segment skips it and relies on the x
                    ' test to bound the point.
                    If DxfData1(j, 2) < DxfData1(j, 4) Then

                        If (WS1 <= DxfData1(j, 2) Or DxfData1(j, 4) <= WS1) Then GoTo NEXT_STEP

                    ElseIf DxfData1(j, 2) > DxfData1(j, 4) Then

                        If (WS1 <= DxfData1(j, 4) Or DxfData1(j, 2) <= WS1) Then GoTo NEXT_STEP

                    End If
                    ' The same two strict tests are repeated against the partner segment j+i, so
                    ' the point must lie inside both segments.
                    If (DxfData1(j + i, 1) < DxfData1(j + i, 3)) Then

                        If (WS <= DxfData1(j + i, 1) Or DxfData1(j + i, 3) <= WS) Then GoTo NEXT_STEP
                    ElseIf DxfData1(j + i, 1) > DxfData1(j + i, 3) Then

                        If (WS <= DxfData1(j + i, 3) Or DxfData1(j + i, 1) <= WS) Then GoTo NEXT_STEP

                    End If
                    If DxfData1(j + i, 2) < DxfData1(j + i, 4) Then

                        If (WS1 <= DxfData1(j + i, 2) Or DxfData1(j + i, 4) <= WS1) Then GoTo NEXT_STEP
                    ElseIf DxfData1(j + i, 2) > DxfData1(j + i, 4) Then
                        If (WS1 <= DxfData1(j + i, 4) Or DxfData1(j + i, 2) <= WS1) Then GoTo NEXT_STEP
                    End If
                    ' Rows are 1-based: the counter is raised first and the point is stored at the
                    ' new index.
                    KotenCount = KotenCount + 1
                    ' Ends the whole search once 4000 is passed; the counter is left at 4001 and
                    ' that point is not stored.
                    If KotenCount > 4000 Then Exit Sub
                    KotenData(KotenCount, 0) = WS
                    KotenData(KotenCount, 1) = WS1
NEXT_STEP:
                Next i
            Next j
        ElseIf Kaisu = 2 Then
            ' Same pair search as for the first set, on the second DXF array and its count.
            If DxfData2count = 0 Or DxfData2count = 1 Then Exit Sub
            For j = 1 To DxfData2count - 1
                BX1 = DxfData2(j, 1)
                BY1 = DxfData2(j, 2)
                BX2 = DxfData2(j, 3)
                BY2 = DxfData2(j, 4)
                LW1 = BX2 - BX1
                LN1 = BY2 - BY1
                LL11 = -LN1
                LL12 = LW1
                LD = BX1 * BY2 - BX2 * BY1
                For i = 1 To DxfData2count - j
                    CL11 = DxfData2(j + i, 1)
                    CL12 = DxfData2(j + i, 2)
                    CL21 = DxfData2(j + i, 3)
                    CL22 = DxfData2(j + i, 4)
                    LW2 = CL21 - CL11
                    LN2 = CL22 - CL12
                    LL21 = -LN2
                    LL22 = LW2
                    LX = CL11 * CL22 - CL21 * CL12
                    LL = LL11 * LL22 - LL21 * LL12
                    If System.Math.Abs(LL) < EP Then
                        GoTo NEXT_STEP1
                    Else
                        WS = Fix(((LL12 * LX - LL22 * LD) / LL) * 10) / 10
                        WS1 = Fix(((LL21 * LD - LL11 * LX) / LL) * 10) / 10
                    End If

                    If DxfData2(j, 1) < DxfData2(j, 3) Then
                        If (WS <= DxfData2(j, 1) Or DxfData2(j, 3) <= WS) Then
                            GoTo NEXT_STEP1
                        End If
                    ElseIf DxfData2(j, 1) > DxfData2(j, 3) Then
                        If WS <= DxfData2(j, 3) Or DxfData2(j, 1) <= WS Then
                            GoTo NEXT_STEP1
                        End If
                    End If

                    If DxfData2(j, 2) < DxfData2(j, 4) Then

                        If (WS1 <= DxfData2(j, 2) Or DxfData2(j, 4) <= WS1) Then
                            GoTo NEXT_STEP1
                        End If
                    ElseIf DxfData2(j, 2) > DxfData2(j, 4) Then
                        If (WS1 <= DxfData2(j, 4) Or DxfData2(j, 2) <= WS1) Then
                            GoTo NEXT_STEP1
                        End If
                    End If

                    If DxfData2(j + i, 1) < DxfData2(j + i, 3) Then

                        If (WS <= DxfData2(j + i, 1) Or DxfData2(j + i, 3) <= WS) Then
                            GoTo NEXT_STEP1
                        End If
                    ElseIf DxfData2(j + i, 1) > DxfData2(j + i, 3) Then

                        If WS <= DxfData2(j + i, 3) Or DxfData2(j + i, 1) <= WS Then
                            GoTo NEXT_STEP1
                        End If
                    End If
                    If DxfData2(j + i, 2) < DxfData2(j + i, 4) Then

                        If (WS1 <= DxfData2(j + i, 2) Or DxfData2(j + i, 4) <= WS1) Then
                            GoTo NEXT_STEP1
                        End If
                    ElseIf DxfData2(j + i, 2) > DxfData2(j + i, 4) Then
                        If (WS1 <= DxfData2(j + i, 4) Or DxfData2(j + i, 2) <= WS1) Then
                            GoTo NEXT_STEP1
                        End If
                    End If
                    KotenCount = KotenCount + 1
                    If KotenCount > 4000 Then Exit Sub
                    KotenData(KotenCount, 0) = WS
                    KotenData(KotenCount, 1) = WS1
NEXT_STEP1:
                Next i
            Next j
        ElseIf Kaisu = 3 Then
            ' Same pair search as for the first set, on the third DXF array and its count.
            If DxfData3count = 0 Or DxfData3count = 1 Then Exit Sub
            For j = 1 To DxfData3count - 1
                BX1 = DxfData3(j, 1)
                BY1 = DxfData3(j, 2)
                BX2 = DxfData3(j, 3)
                BY2 = DxfData3(j, 4)
                LW1 = BX2 - BX1
                LN1 = BY2 - BY1
                LL11 = -LN1
                LL12 = LW1
                LD = BX1 * BY2 - BX2 * BY1
                For i = 1 To DxfData3count - j
                    CL11 = DxfData3(j + i, 1)
                    CL12 = DxfData3(j + i, 2)
                    CL21 = DxfData3(j + i, 3)
                    CL22 = DxfData3(j + i, 4)
                    LW2 = CL21 - CL11
                    LN2 = CL22 - CL12
                    LL21 = -LN2
                    LL22 = LW2
                    LX = CL11 * CL22 - CL21 * CL12
                    LL = LL11 * LL22 - LL21 * LL12
                    If System.Math.Abs(LL) < EP Then
                        GoTo NEXT_STEP2
                    Else
                        WS = Fix(((LL12 * LX - LL22 * LD) / LL) * 10) / 10
                        WS1 = Fix(((LL21 * LD - LL11 * LX) / LL) * 10) / 10
                    End If
                    If DxfData3(j, 1) < DxfData3(j, 3) Then
                        If (WS <= DxfData3(j, 1) Or DxfData3(j, 3) <= WS) Then
                            GoTo NEXT_STEP2
                        End If
                    ElseIf DxfData3(j, 1) > DxfData3(j, 3) Then
                        If WS <= DxfData3(j, 3) Or DxfData3(j, 1) <= WS Then
                            GoTo NEXT_STEP2
                        End If
                    End If
                    If (DxfData3(j, 2) < DxfData3(j, 4)) Then

                        If (WS1 <= DxfData3(j, 2) Or DxfData3(j, 4) <= WS1) Then
                            GoTo NEXT_STEP2
                        End If
                    ElseIf DxfData3(j, 2) > DxfData3(j, 4) Then
                        If (WS1 <= DxfData3(j, 4) Or DxfData3(j, 2) <= WS1) Then
                            GoTo NEXT_STEP2
                        End If
                    End If

                    If DxfData3(j + i, 1) < DxfData3(j + i, 3) Then
                        If (WS <= DxfData3(j + i, 1) Or DxfData3(j + i, 3) <= WS) Then
                            GoTo NEXT_STEP2
                        End If
                    ElseIf DxfData3(j + i, 1) > DxfData3(j + i, 3) Then
                        If WS <= DxfData3(j + i, 3) Or DxfData3(j + i, 1) <= WS Then
                            GoTo NEXT_STEP2
                        End If
                    End If
                    If DxfData3(j + i, 2) < DxfData3(j + i, 4) Then

                        If (WS1 <= DxfData3(j + i, 2) Or DxfData3(j + i, 4) <= WS1) Then
                            GoTo NEXT_STEP2
                        End If
                    ElseIf DxfData3(j + i, 2) > DxfData3(j + i, 4) Then
                        If (WS1 <= DxfData3(j + i, 4) Or DxfData3(j + i, 2) <= WS1) Then
                            GoTo NEXT_STEP2
                        End If
                    End If
                    KotenCount = KotenCount + 1
                    If KotenCount > 4000 Then Exit Sub
                    KotenData(KotenCount, 0) = WS
                    KotenData(KotenCount, 1) = WS1
NEXT_STEP2:
                Next i
            Next j

        End If


    End Sub

    ''' <summary>
    ''' Takes the midpoint of the line found by LineSarch and stores it in WX and WY, truncated
    ''' toward zero to one decimal; when no line was found it beeps and leaves WX and WY unchanged.
    ''' </summary>
    Private Sub TyuTen()
        LineSarch()
        ' With the background-data menu item checked, the midpoint comes from the DXF array chosen
        ' by Kaisu, otherwise from CadData; if checked and Kaisu is not 1 to 3, nothing is
        ' written.
        If バックデータ表示ToolStripMenuItem.Checked = True Then
            If WorkLine > 0 Then
                If Kaisu = 1 Then
                    ' Example: ends at x 1 and 2.35 give 1.675, times 10 is 16.75, Fix gives 16,
                    ' so WX is 1.6.
                    WX = Fix(((DxfData1(WorkLine, 1) + DxfData1(WorkLine, 3)) / 2) * 10) / 10
                    WY = Fix(((DxfData1(WorkLine, 2) + DxfData1(WorkLine, 4)) / 2) * 10) / 10
                ElseIf Kaisu = 2 Then
                    WX = Fix(((DxfData2(WorkLine, 1) + DxfData2(WorkLine, 3)) / 2) * 10) / 10
                    WY = Fix(((DxfData2(WorkLine, 2) + DxfData2(WorkLine, 4)) / 2) * 10) / 10
                ElseIf Kaisu = 3 Then
                    WX = Fix(((DxfData3(WorkLine, 1) + DxfData3(WorkLine, 3)) / 2) * 10) / 10
                    WY = Fix(((DxfData3(WorkLine, 2) + DxfData3(WorkLine, 4)) / 2) * 10) / 10
                End If
            Else
                Console.Beep()
            End If
        Else
            If WorkLine > 0 Then
                ' Same midpoint rule on CadData rows, which use the same x1, y1, x2, y2 column
                ' layout.
                WX = Fix(((CadData(WorkLine, 1) + CadData(WorkLine, 3)) / 2) * 10) / 10

                WY = Fix(((CadData(WorkLine, 2) + CadData(WorkLine, 4)) / 2) * 10) / 10
            Else
                Console.Beep()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only checks that LineSarch found a line, beeping when WorkLine is 0; it computes no point
    ''' itself.
    ''' </summary>
    Private Sub SenjoTen()
        LineSarch()
        If WorkLine = 0 Then
            Console.Beep()

        End If
    End Sub

End Class
