' Draws the CadData rows whose column 8 equals Kaisu onto the shared Graphics G in a fixed
' sequence of passes. Column 0 of each row is a type code and columns 1 to 4 are segment
' endpoints. TaiShindanKOHO and KabeSiyoHyoji decide which passes run, how wide the bands and
' outlines are, and which column sets the pen colour. Rows reach HariSiyoHyoji, KabeBairituHyoji2
' and TansenSentakuHyoji through the shared KabeNumber field, and the SujikaiView routines through
' SujikaiZusi. Each pass paints over the ones before it, so white bands come first and markers
' last. The KataSujiHonsu counters are rebuilt on every call and shown in four labels.
Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' Draws every layer for the current Kaisu without clearing G first; only the white bands blank
    ''' what lies beneath each segment. It expects G to be ready and CadData to hold rows 1 to
    ''' LineCount. Most cells are read through Val, which takes the leading number of the text and
    ''' yields 0 when the text starts with no number, so a blank column acts as code 0. The helper
    ''' routines find their row through KabeNumber, so that field is set immediately before each of
    ''' their calls.
    ''' </summary>
    Private Sub KabeHyoji()

        ' PG01 is replaced by a new pen before almost every drawing step. When a colour table
        ' below has no entry for a row's code, the pen assigned last stays in effect.
        Dim PG01 As New Pen(ColorTranslator.FromOle(RGB(&H33, 0, &HCC)))
        Dim WB As New SolidBrush(ColorTranslator.FromOle(RGB(&HF5, &HFF, &HFF)))
        ' KK is integer scratch space. Slots 1 to 4 receive x1, y1, x2, y2 of the current row, and
        ' slots 5 and 6 receive a perpendicular offset or a diamond tip. Int floors, so 12.7
        ' becomes 12 and -12.3 becomes -13. C and D are Single and are used only for the diamonds
        ' of type-201 rows.
        Dim j, k, KK(6) As Integer, C, D As Single
        ' WW and EE are Object, so their arithmetic is late-bound. They hold the first point minus
        ' the second in X and in Y, for angled segments and for the type-201 direction.
        Dim WW, EE As Object
        ' KOKA has two uses: offset divided by segment length when building parallel outlines,
        ' and, in KabeSiyoHyoji mode 7, the truncated segment length itself.
        Dim KOKA As Double
        Dim rec As Rectangle

        ' The four counters are cleared on every call before anything else, so the label totals
        ' describe only this drawing. They are cleared even when the list is empty and the method
        ' leaves at once.
        KataSujiHonsu(0) = 0
        KataSujiHonsu(1) = 0
        KataSujiHonsu(2) = 0
        KataSujiHonsu(3) = 0

        ' With no rows there is nothing to draw. Control jumps to the end, skipping every pass and
        ' leaving the counter labels unchanged.
        Select Case LineCount
            Case Is = 0
                GoTo ExitSUB
        End Select

        ' In TaiShindanKOHO mode 2, type-74 and type-75 rows are drawn in two separate loops:
        ' first every white band, then every outline. Splitting the work keeps a later row's wide
        ' band from covering an earlier row's thin outline where segments meet or cross.
        If TaiShindanKOHO = 2 Then
            For k = 1 To LineCount
                If Val(CadData(k, 8)) = Kaisu And (Val(CadData(k, 0)) = 74 Or Val(CadData(k, 0)) = 75) Then
                    ' A white pen 160 wide is centred on the segment, so it blanks 80 units to
                    ' each side. That is wider than the 150-wide outline drawn in the second loop,
                    ' so the outline lands on a blank background.
                    PG01 = New Pen(Brushes.White)
                    PG01.Width = 160
                    ' Vertical segments use x1 for both ends and horizontal ones use y1 for both
                    ' ends, so the band is exactly axis-aligned. Any other segment runs from (x1,
                    ' y1) to (x2, y2). Every branch loads KK the same way; only the endpoints
                    ' passed to DrawLine differ.
                    If Val(CadData(k, 1)) = Val(CadData(k, 3)) Then
                        For j = 1 To 4
                            KK(j) = Int(Val(CadData(k, j)))
                        Next j
                        G.DrawLine(PG01, KK(1), KK(2), KK(1), KK(4))
                    Else
                        If Val(CadData(k, 2)) = Val(CadData(k, 4)) Then
                            For j = 1 To 4
                                KK(j) = Int(Val(CadData(k, j)))
                            Next j
                            G.DrawLine(PG01, KK(1), KK(2), KK(3), KK(2))
                        Else
                            For j = 1 To 4
                                KK(j) = Int(Val(CadData(k, j)))
                            Next j
                            G.DrawLine(PG01, KK(1), KK(2), KK(3), KK(4))
                        End If
                    End If
                End If
            Next k

            ' The second loop covers the same rows. It draws dark green outlines 20 wide over the
            ' bands, then calls HariSiyoHyoji for that row.
            For k = 1 To LineCount
                If Val(CadData(k, 8)) = Kaisu And (Val(CadData(k, 0)) = 74 Or Val(CadData(k, 0)) = 75) Then
                    PG01 = New Pen(ColorTranslator.FromOle(RGB(&H0, &H66, &H32)))
                    PG01.Width = 20
                    ' A vertical segment becomes a 150-wide rectangle centred on x1, with its top
                    ' edge at y1 and its height equal to the Y span. Example: (1000, 200) to
                    ' (1000, 1100) gives X 925, Y 200, width 150, height 900.
                    If Val(CadData(k, 1)) = Val(CadData(k, 3)) Then
                        rec.X = Int(Val(CadData(k, 1))) - 75
                        rec.Y = Int(Val(CadData(k, 2)))
                        rec.Width = 150
                        rec.Height = Int(Math.Abs(Val(CadData(k, 2)) - Val(CadData(k, 4))))
                        G.DrawRectangle(PG01, rec)
                    Else
                        ' A horizontal segment gets the same rectangle turned, centred on y1.
                        ' Example: (200, 500) to (900, 500) gives X 200, Y 425, width 700, height
                        ' 150.
                        If Val(CadData(k, 2)) = Val(CadData(k, 4)) Then
                            rec.X = Int(Val(CadData(k, 1)))
                            rec.Y = Int(Val(CadData(k, 2))) - 75
                            rec.Width = Int(Math.Abs(Val(CadData(k, 1)) - Val(CadData(k, 3))))
                            rec.Height = 150
                            G.DrawRectangle(PG01, rec)
                        Else
                            ' An angled segment reaches this branch only when both X and Y differ,
                            ' so the sum under the square root is positive and KOKA never divides
                            ' by zero.
                            WW = Val(CadData(k, 1)) - Val(CadData(k, 3))
                            EE = Val(CadData(k, 2)) - Val(CadData(k, 4))
                            ' KOKA scales the difference vector to length 75. Example: (0, 0) to
                            ' (300, 400) gives WW -300, EE -400, length 500 and KOKA 0.15, so
                            ' KK(5) is -45 and KK(6) is -60.
                            KOKA = 75 / Math.Sqrt(WW ^ 2 + EE ^ 2)
                            For j = 1 To 4
                                KK(j) = Int(Val(CadData(k, j)))
                            Next j
                            KK(5) = Int(WW * KOKA)
                            KK(6) = Int(EE * KOKA)
                            ' (KK(6), -KK(5)) is perpendicular to the segment, so the first two
                            ' lines are the segment shifted 75 to either side and the last two
                            ' close the ends. In the example the sides run from (-60, 45) to (240,
                            ' 445) and from (60, -45) to (360, 355). The end caps join their
                            ' matching corners.
                            G.DrawLine(PG01, KK(1) + KK(6), KK(2) - KK(5), KK(3) + KK(6), KK(4) - KK(5))
                            G.DrawLine(PG01, KK(1) - KK(6), KK(2) + KK(5), KK(3) - KK(6), KK(4) + KK(5))
                            G.DrawLine(PG01, KK(1) + KK(6), KK(2) - KK(5), KK(1) - KK(6), KK(2) + KK(5))
                            G.DrawLine(PG01, KK(3) + KK(6), KK(4) - KK(5), KK(3) - KK(6), KK(4) + KK(5))
                        End If
                    End If

                    ' HariSiyoHyoji reads the row through KabeNumber, so the field is set just
                    ' before the call. The call runs once per drawn row, after that row's outline.
                    KabeNumber = k
                    HariSiyoHyoji()

                End If
            Next k
        End If

        ' This pass draws white bands for type-4 rows. Mode 3 bands every such row here. Rows left
        ' out get their band, if any, inside the main loop that follows, right before their
        ' outline.
        If TaiShindanKOHO = 3 Then
            For k = 1 To LineCount
                If Val(CadData(k, 8)) = Kaisu And Val(CadData(k, 0)) = 4 Then
                    PG01 = New Pen(Brushes.White)
                    PG01.Width = 160
                    For j = 1 To 4
                        KK(j) = Int(Val(CadData(k, j)))
                    Next j
                    G.DrawLine(PG01, KK(1), KK(2), KK(3), KK(4))
                End If
            Next k
        Else
            For k = 1 To LineCount
                ' Outside mode 3 the band is limited to rows whose column 20 is above zero, so a
                ' negative column 20 gets no band in this pass.
                If Val(CadData(k, 8)) = Kaisu And Val(CadData(k, 0)) = 4 And Val(CadData(k, 20)) > 0 Then
                    PG01 = New Pen(Brushes.White)
                    PG01.Width = 160
                    For j = 1 To 4
                        KK(j) = Int(Val(CadData(k, j)))
                    Next j
                    G.DrawLine(PG01, KK(1), KK(2), KK(3), KK(4))
                End If
            Next k
        End If

        ' This is the main type-4 loop. Each row takes one of three routes: column 20 zero with
        ' TaiShindanKOHO 3, column 20 zero otherwise, or column 20 non-zero. Within each route,
        ' KabeSiyoHyoji picks the colour rule. Every row finishes with KabeNumber set and
        ' KabeBairituHyoji2 called, except mode-5 rows that leave early through Continue For.
        For k = 1 To LineCount
            If Val(CadData(k, 8)) = Kaisu And Val(CadData(k, 0)) = 4 Then

                If CadData(k, 20) = 0 Then
                    ' TaiShindanKOHO 3 with column 20 zero: every mode ends in a full outline 75
                    ' units to either side with closed ends, so only the colour and pen width vary
                    ' between modes.
                    If TaiShindanKOHO = 3 Then
                        ' Mode 0 takes its colour from the code in column 7, one pen per code from
                        ' 10 to 20 and from 50 to 59. The tests are separate If blocks, but the
                        ' codes are distinct, so at most one matches; any other code keeps the
                        ' previous pen. The same table appears in the two other routes, so a
                        ' colour change has to be made in all three.
                        If KabeSiyoHyoji = 0 Then
                            If Val(CadData(k, 7)) = 10 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 102)))
                            End If
                            If Val(CadData(k, 7)) = 11 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(0, 255, 255)))
                            End If
                            If Val(CadData(k, 7)) = 12 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 153, 204)))
                            End If
                            If Val(CadData(k, 7)) = 13 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(153, 102, 50)))
                            End If
                            If Val(CadData(k, 7)) = 14 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(51, 255, 51)))
                            End If
                            If Val(CadData(k, 7)) = 15 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(153, 0, 204)))
                            End If
                            If Val(CadData(k, 7)) = 16 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(204, 0, 0)))
                            End If
                            If Val(CadData(k, 7)) = 17 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(0, 102, 50)))
                            End If
                            If Val(CadData(k, 7)) = 18 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                            End If
                            If Val(CadData(k, 7)) = 19 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                            End If
                            If Val(CadData(k, 7)) = 20 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(119, 119, 119)))
                            End If
                            If Val(CadData(k, 7)) = 50 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(204, 0, 204)))
                            End If
                            If Val(CadData(k, 7)) = 51 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(0, 0, 204)))
                            End If
                            If Val(CadData(k, 7)) = 52 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(0, 153, 153)))
                            End If
                            If Val(CadData(k, 7)) = 53 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(204, 51, 51)))
                            End If
                            If Val(CadData(k, 7)) = 54 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(51, 0, 0)))
                            End If
                            If Val(CadData(k, 7)) = 55 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(153, 153, 0)))
                            End If
                            If Val(CadData(k, 7)) = 56 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(77, 77, 77)))
                            End If
                            If Val(CadData(k, 7)) = 57 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 153, 0)))
                            End If
                            If Val(CadData(k, 7)) = 58 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(51, 153, 204)))
                            End If
                            If Val(CadData(k, 7)) = 59 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(204, 153, 255)))
                            End If
                            ' Mode 0 draws its outline with a 40-wide pen in this route; modes 1
                            ' to 8 use 80.
                            PG01.Width = 40
                            ' The outline geometry matches the type-74 and type-75 rows: a
                            ' 150-wide rectangle for axis-aligned segments, and four lines offset
                            ' 75 for angled ones.
                            If Val(CadData(k, 1)) = Val(CadData(k, 3)) Then
                                rec.X = Int(Val(CadData(k, 1))) - 75
                                rec.Y = Int(Val(CadData(k, 2)))
                                rec.Width = 150
                                rec.Height = Int(Math.Abs(Val(CadData(k, 2)) - Val(CadData(k, 4))))
                                G.DrawRectangle(PG01, rec)
                            Else
                                If Val(CadData(k, 2)) = Val(CadData(k, 4)) Then
                                    rec.X = Int(Val(CadData(k, 1)))
                                    rec.Y = Int(Val(CadData(k, 2))) - 75
                                    rec.Width = Int(Math.Abs(Val(CadData(k, 1)) - Val(CadData(k, 3))))
                                    rec.Height = 150
                                    G.DrawRectangle(PG01, rec)
                                Else
                                    WW = Val(CadData(k, 1)) - Val(CadData(k, 3))
                                    EE = Val(CadData(k, 2)) - Val(CadData(k, 4))
                                    KOKA = 75 / Math.Sqrt(WW ^ 2 + EE ^ 2)
                                    For j = 1 To 4
                                        KK(j) = Int(Val(CadData(k, j)))
                                    Next j
                                    KK(5) = Int(WW * KOKA)
                                    KK(6) = Int(EE * KOKA)
                                    G.DrawLine(PG01, KK(1) + KK(6), KK(2) - KK(5), KK(3) + KK(6), KK(4) - KK(5))
                                    G.DrawLine(PG01, KK(1) - KK(6), KK(2) + KK(5), KK(3) - KK(6), KK(4) + KK(5))
                                    G.DrawLine(PG01, KK(1) + KK(6), KK(2) - KK(5), KK(1) - KK(6), KK(2) + KK(5))
                                    G.DrawLine(PG01, KK(3) + KK(6), KK(4) - KK(5), KK(3) - KK(6), KK(4) + KK(5))
                                End If
                            End If
                        Else
                            ' Modes 1 to 8 each repaint the 160-wide white band first. This covers
                            ' whatever earlier rows drew across this segment. Each mode then
                            ' chooses a pen, and that pen's width is set to 80 after the chain.
                            If KabeSiyoHyoji = 1 Then
                                PG01 = New Pen(Brushes.White)
                                PG01.Width = 160
                                For j = 1 To 4
                                    KK(j) = Int(Val(CadData(k, j)))
                                Next j
                                G.DrawLine(PG01, KK(1), KK(2), KK(3), KK(4))

                                ' Mode 1 reads column 16: values 1 to 4 give light cyan, pale
                                ' pink, dark grey and red. Any other value leaves the white band
                                ' pen in place, which is then narrowed to 80 and draws the outline
                                ' in white.
                                If Val(CadData(k, 16)) = 1 Then
                                    PG01 = New Pen(ColorTranslator.FromOle(RGB(128, 255, 255)))
                                End If
                                If Val(CadData(k, 16)) = 2 Then
                                    PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 208, 255)))
                                End If
                                If Val(CadData(k, 16)) = 3 Then
                                    PG01 = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                                End If
                                If Val(CadData(k, 16)) = 4 Then
                                    PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                End If
                            ElseIf KabeSiyoHyoji = 2 Then
                                PG01 = New Pen(Brushes.White)
                                PG01.Width = 160
                                For j = 1 To 4
                                    KK(j) = Int(Val(CadData(k, j)))
                                Next j
                                G.DrawLine(PG01, KK(1), KK(2), KK(3), KK(4))

                                ' Mode 2: when Kaidate is 1 and Kaisu is 2, or Kaidate is 2 and
                                ' Kaisu is 3, the row is pale pink whatever its columns hold.
                                ' Otherwise column 23 gives pale pink, dark grey or red for 1, 2
                                ' or 3. Column 26 equal to 1 is tested afterwards, so its light
                                ' cyan replaces any column-23 colour.
                                If (Kaidate = 1 And Kaisu = 2) Or (Kaidate = 2 And Kaisu = 3) Then
                                    PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 208, 255)))
                                Else
                                    If Val(CadData(k, 23)) = 1 Then
                                        PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 208, 255)))
                                    ElseIf Val(CadData(k, 23)) = 2 Then
                                        PG01 = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                                    ElseIf Val(CadData(k, 23)) = 3 Then
                                        PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                    End If
                                    If Val(CadData(k, 26)) = 1 Then
                                        PG01 = New Pen(ColorTranslator.FromOle(RGB(128, 255, 255)))
                                    End If
                                End If
                            ElseIf KabeSiyoHyoji = 3 Then
                                PG01 = New Pen(Brushes.White)
                                PG01.Width = 160
                                For j = 1 To 4
                                    KK(j) = Int(Val(CadData(k, j)))
                                Next j
                                G.DrawLine(PG01, KK(1), KK(2), KK(3), KK(4))

                                ' Mode 3 combines two tests: column 9 above KaisyuHyojiNO + 20,
                                ' and column 25 equal to 1. Both true gives red, only the first
                                ' pale pink, only the second light cyan, and neither dark grey.
                                ' Example: with KaisyuHyojiNO 5, a column 9 of 26 passes the first
                                ' test but 25 does not.
                                If Val(CadData(k, 9)) > KaisyuHyojiNO + 20 And Val(CadData(k, 25)) = 1 Then
                                    PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                Else
                                    If Val(CadData(k, 9)) > KaisyuHyojiNO + 20 Then
                                        PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 208, 255)))
                                    Else
                                        If Val(CadData(k, 25)) = 1 Then
                                            PG01 = New Pen(ColorTranslator.FromOle(RGB(128, 255, 255)))
                                        Else
                                            PG01 = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                                        End If
                                    End If
                                End If
                            ElseIf KabeSiyoHyoji = 4 Then
                                PG01 = New Pen(Brushes.White)
                                PG01.Width = 160
                                For j = 1 To 4
                                    KK(j) = Int(Val(CadData(k, j)))
                                Next j
                                G.DrawLine(PG01, KK(1), KK(2), KK(3), KK(4))

                                ' Mode 4 reads column 18: 1, 2 and 3 give pale pink, dark grey and
                                ' red. Column 24 equal to 1 is checked last and turns the pen
                                ' light cyan.
                                If Val(CadData(k, 18)) = 1 Then
                                    PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 208, 255)))
                                ElseIf Val(CadData(k, 18)) = 2 Then
                                    PG01 = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                                ElseIf Val(CadData(k, 18)) = 3 Then
                                    PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                End If
                                If Val(CadData(k, 24)) = 1 Then
                                    PG01 = New Pen(ColorTranslator.FromOle(RGB(128, 255, 255)))
                                End If
                            ElseIf KabeSiyoHyoji = 5 Then
                                PG01 = New Pen(Brushes.White)
                                PG01.Width = 160
                                For j = 1 To 4
                                    KK(j) = Int(Val(CadData(k, j)))
                                Next j
                                G.DrawLine(PG01, KK(1), KK(2), KK(3), KK(4))

                                ' Mode 5 is purple when columns 27, 28 and 29 sum to more than
                                ' zero, and dark grey otherwise. Blank cells add 0 through Val.
                                If Val(CadData(k, 27)) + Val(CadData(k, 28)) + Val(CadData(k, 29)) > 0 Then
                                    PG01 = New Pen(ColorTranslator.FromOle(RGB(128, 0, 128)))
                                Else
                                    PG01 = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                                End If
                            ElseIf KabeSiyoHyoji = 6 Then
                                PG01 = New Pen(Brushes.White)
                                PG01.Width = 160
                                For j = 1 To 4
                                    KK(j) = Int(Val(CadData(k, j)))
                                Next j
                                G.DrawLine(PG01, KK(1), KK(2), KK(3), KK(4))

                                ' Mode 6 looks only at geometry. Axis-aligned segments are dark
                                ' grey. Otherwise the smaller of the X and Y spans decides: red
                                ' below 50, pale pink below 100, light cyan from 100 up. Examples
                                ' from (0, 0): to (40, 300) is red, to (80, 300) pale pink, to
                                ' (200, 300) light cyan.
                                If Val(CadData(k, 1)) = Val(CadData(k, 3)) Or Val(CadData(k, 2)) = Val(CadData(k, 4)) Then
                                    PG01 = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                                Else
                                    If Math.Abs(Val(CadData(k, 1)) - Val(CadData(k, 3))) < 50 Or Math.Abs(Val(CadData(k, 2)) - Val(CadData(k, 4))) < 50 Then
                                        PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                    Else
                                        If Math.Abs(Val(CadData(k, 1)) - Val(CadData(k, 3))) < 100 Or Math.Abs(Val(CadData(k, 2)) - Val(CadData(k, 4))) < 100 Then
                                            PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 208, 255)))
                                        Else
                                            PG01 = New Pen(ColorTranslator.FromOle(RGB(128, 255, 255)))
                                        End If
                                    End If
                                End If
                            ElseIf KabeSiyoHyoji = 7 Then
                                PG01 = New Pen(Brushes.White)
                                PG01.Width = 160
                                For j = 1 To 4
                                    KK(j) = Int(Val(CadData(k, j)))
                                Next j
                                G.DrawLine(PG01, KK(1), KK(2), KK(3), KK(4))

                                ' Mode 7 compares column 32 times 1000, divided by the segment
                                ' length, against 3.5: red above it, dark grey otherwise.
                                ' Axis-aligned segments use the plain span; angled ones use the
                                ' Euclidean length truncated by Fix. Example: column 32 of 2 over
                                ' a length of 500 gives 4, which is red; over 600 it gives about
                                ' 3.33, which is dark grey. The values are Double, so a zero span
                                ' yields infinity or NaN rather than an exception.
                                If Val(CadData(k, 1)) = Val(CadData(k, 3)) Then
                                    If Val(CadData(k, 32)) * 1000 / Math.Abs(Val(CadData(k, 2)) - Val(CadData(k, 4))) > 3.5 Then
                                        PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                    Else
                                        PG01 = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                                    End If
                                Else
                                    If Val(CadData(k, 2)) = Val(CadData(k, 4)) Then
                                        If Val(CadData(k, 32)) * 1000 / Math.Abs(Val(CadData(k, 1)) - Val(CadData(k, 3))) > 3.5 Then
                                            PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                        Else
                                            PG01 = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                                        End If
                                    Else
                                        KOKA = Fix(Math.Sqrt((Val(CadData(k, 1)) - Val(CadData(k, 3))) ^ 2 + (Val(CadData(k, 2)) - Val(CadData(k, 4))) ^ 2))
                                        If Val(CadData(k, 32)) * 1000 / KOKA > 3.5 Then
                                            PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                        Else
                                            PG01 = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                                        End If
                                    End If
                                End If
                            ElseIf KabeSiyoHyoji = 8 Then
                                PG01 = New Pen(Brushes.White)
                                PG01.Width = 160
                                For j = 1 To 4
                                    KK(j) = Int(Val(CadData(k, j)))
                                Next j
                                G.DrawLine(PG01, KK(1), KK(2), KK(3), KK(4))

                                ' Mode 8 tests whether columns 35 and 36 each lie strictly between
                                ' 0 and column 32. Both inside gives red, only column 35 pale
                                ' pink, only column 36 light cyan, and neither dark grey. Example:
                                ' with column 32 at 10, column 35 at 4 and column 36 at 12, only
                                ' column 35 qualifies, so the pen is pale pink.
                                If Val(CadData(k, 35)) > 0 And Val(CadData(k, 35)) < Val(CadData(k, 32)) And Val(CadData(k, 36)) > 0 And Val(CadData(k, 36)) < Val(CadData(k, 32)) Then
                                    PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                Else
                                    If Val(CadData(k, 35)) > 0 And Val(CadData(k, 35)) < Val(CadData(k, 32)) Then
                                        PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 208, 255)))
                                    Else
                                        If Val(CadData(k, 36)) > 0 And Val(CadData(k, 36)) < Val(CadData(k, 32)) Then
                                            PG01 = New Pen(ColorTranslator.FromOle(RGB(128, 255, 255)))
                                        Else
                                            PG01 = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                                        End If
                                    End If
                                End If
                            End If
                            ' Modes 1 to 8 widen the chosen pen to 80 and then draw the same
                            ' 75-offset outline with closed ends that mode 0 draws.
                            PG01.Width = 80
                            If Val(CadData(k, 1)) = Val(CadData(k, 3)) Then
                                rec.X = Int(Val(CadData(k, 1))) - 75
                                rec.Y = Int(Val(CadData(k, 2)))
                                rec.Width = 150
                                rec.Height = Int(Math.Abs(Val(CadData(k, 2)) - Val(CadData(k, 4))))
                                G.DrawRectangle(PG01, rec)
                            Else
                                If Val(CadData(k, 2)) = Val(CadData(k, 4)) Then
                                    rec.X = Int(Val(CadData(k, 1)))
                                    rec.Y = Int(Val(CadData(k, 2))) - 75
                                    rec.Width = Int(Math.Abs(Val(CadData(k, 1)) - Val(CadData(k, 3))))
                                    rec.Height = 150
                                    G.DrawRectangle(PG01, rec)
                                Else
                                    WW = Val(CadData(k, 1)) - Val(CadData(k, 3))
                                    EE = Val(CadData(k, 2)) - Val(CadData(k, 4))
                                    KOKA = 75 / Math.Sqrt(WW ^ 2 + EE ^ 2)
                                    For j = 1 To 4
                                        KK(j) = Int(Val(CadData(k, j)))
                                    Next j
                                    KK(5) = Int(WW * KOKA)
                                    KK(6) = Int(EE * KOKA)
                                    G.DrawLine(PG01, KK(1) + KK(6), KK(2) - KK(5), KK(3) + KK(6), KK(4) - KK(5))
                                    G.DrawLine(PG01, KK(1) - KK(6), KK(2) + KK(5), KK(3) - KK(6), KK(4) + KK(5))
                                    G.DrawLine(PG01, KK(1) + KK(6), KK(2) - KK(5), KK(1) - KK(6), KK(2) + KK(5))
                                    G.DrawLine(PG01, KK(3) + KK(6), KK(4) - KK(5), KK(3) - KK(6), KK(4) + KK(5))
                                End If
                            End If
                        End If
                    Else
                        If KabeSiyoHyoji = 0 Then
                            If Val(CadData(k, 7)) = 10 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 102)))
                            End If
                            If Val(CadData(k, 7)) = 11 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(0, 255, 255)))
                            End If
                            If Val(CadData(k, 7)) = 12 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 153, 204)))
                            End If
                            If Val(CadData(k, 7)) = 13 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(153, 102, 50)))
                            End If
                            If Val(CadData(k, 7)) = 14 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(51, 255, 51)))
                            End If
                            If Val(CadData(k, 7)) = 15 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(153, 0, 204)))
                            End If
                            If Val(CadData(k, 7)) = 16 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(204, 0, 0)))
                            End If
                            If Val(CadData(k, 7)) = 17 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(0, 102, 50)))
                            End If
                            If Val(CadData(k, 7)) = 18 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                            End If
                            If Val(CadData(k, 7)) = 19 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                            End If
                            If Val(CadData(k, 7)) = 20 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(119, 119, 119)))
                            End If
                            If Val(CadData(k, 7)) = 50 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(204, 0, 204)))
                            End If
                            If Val(CadData(k, 7)) = 51 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(0, 0, 204)))
                            End If
                            If Val(CadData(k, 7)) = 52 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(0, 153, 153)))
                            End If
                            If Val(CadData(k, 7)) = 53 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(204, 51, 51)))
                            End If
                            If Val(CadData(k, 7)) = 54 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(51, 0, 0)))
                            End If
                            If Val(CadData(k, 7)) = 55 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(153, 153, 0)))
                            End If
                            If Val(CadData(k, 7)) = 56 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(77, 77, 77)))
                            End If
                            If Val(CadData(k, 7)) = 57 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 153, 0)))
                            End If
                            If Val(CadData(k, 7)) = 58 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(51, 153, 204)))
                            End If
                            If Val(CadData(k, 7)) = 59 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(204, 153, 255)))
                            End If
                            PG01.Width = 80
                            For j = 1 To 4
                                KK(j) = Int(Val(CadData(k, j)))
                            Next j
                            G.DrawLine(PG01, KK(1), KK(2), KK(3), KK(4))
                        Else
                            ' Modes 1 to 5 repaint the white band, pick a colour, and fall through
                            ' to a 40-wide outline 60 units to either side. Modes 6, 7 and 8 skip
                            ' the band, draw an 80-wide centre line and jump to STR1, so they get
                            ' no outline.
                            If KabeSiyoHyoji = 1 Then
                                PG01 = New Pen(Brushes.White)
                                PG01.Width = 160
                                For j = 1 To 4
                                    KK(j) = Int(Val(CadData(k, j)))
                                Next j
                                G.DrawLine(PG01, KK(1), KK(2), KK(3), KK(4))

                                If Val(CadData(k, 16)) = 1 Then
                                    PG01 = New Pen(ColorTranslator.FromOle(RGB(128, 255, 255)))
                                End If
                                If Val(CadData(k, 16)) = 2 Then
                                    PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 208, 255)))
                                End If
                                If Val(CadData(k, 16)) = 3 Then
                                    PG01 = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                                End If
                                If Val(CadData(k, 16)) = 4 Then
                                    PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                End If

                            Else
                                If KabeSiyoHyoji = 2 Then
                                    PG01 = New Pen(Brushes.White)
                                    PG01.Width = 160
                                    For j = 1 To 4
                                        KK(j) = Int(Val(CadData(k, j)))
                                    Next j
                                    G.DrawLine(PG01, KK(1), KK(2), KK(3), KK(4))

                                    If (Kaidate = 1 And Kaisu = 2) Or (Kaidate = 2 And Kaisu = 3) Then
                                        PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 208, 255)))
                                    Else
                                        If Val(CadData(k, 23)) = 1 Then
                                            PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 208, 255)))
                                        ElseIf Val(CadData(k, 23)) = 2 Then
                                            PG01 = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                                        ElseIf Val(CadData(k, 23)) = 3 Then
                                            PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                        End If
                                        If Val(CadData(k, 26)) = 1 Then
                                            PG01 = New Pen(ColorTranslator.FromOle(RGB(128, 255, 255)))
                                        End If
                                    End If

                                Else
                                    ' Modes 3, 4 and 5 in this route repeat the colour rules of
                                    ' the TaiShindanKOHO 3 route. Only the thinner outline that
                                    ' follows is different.
                                    If KabeSiyoHyoji = 3 Then
                                        PG01 = New Pen(Brushes.White)
                                        PG01.Width = 160
                                        For j = 1 To 4
                                            KK(j) = Int(Val(CadData(k, j)))
                                        Next j
                                        G.DrawLine(PG01, KK(1), KK(2), KK(3), KK(4))

                                        If Val(CadData(k, 9)) > KaisyuHyojiNO + 20 And Val(CadData(k, 25)) = 1 Then
                                            PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                        Else
                                            If Val(CadData(k, 9)) > KaisyuHyojiNO + 20 Then
                                                PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 208, 255)))
                                            Else
                                                If Val(CadData(k, 25)) = 1 Then
                                                    PG01 = New Pen(ColorTranslator.FromOle(RGB(128, 255, 255)))
                                                Else
                                                    PG01 = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                                                End If
                                            End If
                                        End If
                                    Else
                                        If KabeSiyoHyoji = 4 Then
                                            PG01 = New Pen(Brushes.White)
                                            PG01.Width = 160
                                            For j = 1 To 4
                                                KK(j) = Int(Val(CadData(k, j)))
                                            Next j
                                            G.DrawLine(PG01, KK(1), KK(2), KK(3), KK(4))

                                            If Val(CadData(k, 18)) = 1 Then
                                                PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 208, 255)))
                                            ElseIf Val(CadData(k, 18)) = 2 Then
                                                PG01 = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                                            ElseIf Val(CadData(k, 18)) = 3 Then
                                                PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                            End If
                                            If Val(CadData(k, 24)) = 1 Then
                                                PG01 = New Pen(ColorTranslator.FromOle(RGB(128, 255, 255)))
                                            End If
                                        Else
                                            If KabeSiyoHyoji = 5 Then
                                                PG01 = New Pen(Brushes.White)
                                                PG01.Width = 160
                                                For j = 1 To 4
                                                    KK(j) = Int(Val(CadData(k, j)))
                                                Next j
                                                G.DrawLine(PG01, KK(1), KK(2), KK(3), KK(4))

                                                If Val(CadData(k, 27)) + Val(CadData(k, 28)) + Val(CadData(k, 29)) > 0 Then
                                                    PG01 = New Pen(ColorTranslator.FromOle(RGB(128, 0, 128)))
                                                Else
                                                    PG01 = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                                                End If
                                            ElseIf KabeSiyoHyoji = 6 Then
                                                ' Mode 6 draws no white band in this route, so its
                                                ' centre line sits directly on whatever G already
                                                ' shows.
                                                If Val(CadData(k, 1)) = Val(CadData(k, 3)) Or Val(CadData(k, 2)) = Val(CadData(k, 4)) Then
                                                    PG01 = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                                                Else
                                                    If Math.Abs(Val(CadData(k, 1)) - Val(CadData(k, 3))) < 50 Or Math.Abs(Val(CadData(k, 2)) - Val(CadData(k, 4))) < 50 Then
                                                        PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                                    Else
                                                        If Math.Abs(Val(CadData(k, 1)) - Val(CadData(k, 3))) < 100 Or Math.Abs(Val(CadData(k, 2)) - Val(CadData(k, 4))) < 100 Then
                                                            PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 208, 255)))
                                                        Else
                                                            PG01 = New Pen(ColorTranslator.FromOle(RGB(128, 255, 255)))
                                                        End If
                                                    End If
                                                End If
                                                PG01.Width = 80
                                                For j = 1 To 4
                                                    KK(j) = Int(Val(CadData(k, j)))
                                                Next j
                                                G.DrawLine(PG01, KK(1), KK(2), KK(3), KK(4))
                                                ' Jumping to STR1 skips the 60-offset outline but
                                                ' still reaches KabeBairituHyoji2 for this row.
                                                GoTo STR1
                                            ElseIf KabeSiyoHyoji = 7 Then
                                                If Val(CadData(k, 1)) = Val(CadData(k, 3)) Then
                                                    If Val(CadData(k, 32)) * 1000 / Math.Abs(Val(CadData(k, 2)) - Val(CadData(k, 4))) > 3.5 Then
                                                        PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                                    Else
                                                        PG01 = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                                                    End If
                                                Else
                                                    If Val(CadData(k, 2)) = Val(CadData(k, 4)) Then
                                                        If Val(CadData(k, 32)) * 1000 / Math.Abs(Val(CadData(k, 1)) - Val(CadData(k, 3))) > 3.5 Then
                                                            PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                                        Else
                                                            PG01 = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                                                        End If
                                                    Else
                                                        KOKA = Fix(Math.Sqrt((Val(CadData(k, 1)) - Val(CadData(k, 3))) ^ 2 + (Val(CadData(k, 2)) - Val(CadData(k, 4))) ^ 2))
                                                        If Val(CadData(k, 32)) * 1000 / KOKA > 3.5 Then
                                                            PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                                        Else
                                                            PG01 = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                                                        End If
                                                    End If
                                                End If
                                                PG01.Width = 80
                                                For j = 1 To 4
                                                    KK(j) = Int(Val(CadData(k, j)))
                                                Next j
                                                G.DrawLine(PG01, KK(1), KK(2), KK(3), KK(4))
                                                GoTo STR1
                                            ElseIf KabeSiyoHyoji = 8 Then
                                                If Val(CadData(k, 35)) > 0 And Val(CadData(k, 35)) < Val(CadData(k, 32)) And Val(CadData(k, 36)) > 0 And Val(CadData(k, 36)) < Val(CadData(k, 32)) Then
                                                    PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                                Else
                                                    If Val(CadData(k, 35)) > 0 And Val(CadData(k, 35)) < Val(CadData(k, 32)) Then
                                                        PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 208, 255)))
                                                    Else
                                                        If Val(CadData(k, 36)) > 0 And Val(CadData(k, 36)) < Val(CadData(k, 32)) Then
                                                            PG01 = New Pen(ColorTranslator.FromOle(RGB(128, 255, 255)))
                                                        Else
                                                            PG01 = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                                                        End If
                                                    End If
                                                End If
                                                PG01.Width = 80
                                                For j = 1 To 4
                                                    KK(j) = Int(Val(CadData(k, j)))
                                                Next j
                                                G.DrawLine(PG01, KK(1), KK(2), KK(3), KK(4))
                                                GoTo STR1
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            ' Modes 1 to 5 share this outline: a 40-wide pen and 120-wide
                            ' rectangles for axis-aligned segments. Angled segments get only the
                            ' two side lines, so their ends stay open.
                            PG01.Width = 40
                            If Val(CadData(k, 1)) = Val(CadData(k, 3)) Then
                                rec.X = Int(Val(CadData(k, 1))) - 60
                                rec.Y = Int(Val(CadData(k, 2)))
                                rec.Width = 120
                                rec.Height = Int(Math.Abs(Val(CadData(k, 2)) - Val(CadData(k, 4))))
                                G.DrawRectangle(PG01, rec)
                            Else
                                If Val(CadData(k, 2)) = Val(CadData(k, 4)) Then
                                    rec.X = Int(Val(CadData(k, 1)))
                                    rec.Y = Int(Val(CadData(k, 2))) - 60
                                    rec.Width = Int(Math.Abs(Val(CadData(k, 1)) - Val(CadData(k, 3))))
                                    rec.Height = 120
                                    G.DrawRectangle(PG01, rec)
                                Else
                                    WW = Val(CadData(k, 1)) - Val(CadData(k, 3))
                                    EE = Val(CadData(k, 2)) - Val(CadData(k, 4))
                                    ' KOKA scales the difference to length 60. Example: (0, 0) to
                                    ' (300, 400) gives KOKA 0.12, KK(5) -36 and KK(6) -48. The
                                    ' sides then run from (-48, 36) to (252, 436) and from (48,
                                    ' -36) to (348, 364).
                                    KOKA = 60 / Math.Sqrt(WW ^ 2 + EE ^ 2)
                                    For j = 1 To 4
                                        KK(j) = Int(Val(CadData(k, j)))
                                    Next j
                                    KK(5) = Int(WW * KOKA)
                                    KK(6) = Int(EE * KOKA)
                                    G.DrawLine(PG01, KK(1) + KK(6), KK(2) - KK(5), KK(3) + KK(6), KK(4) - KK(5))
                                    G.DrawLine(PG01, KK(1) - KK(6), KK(2) + KK(5), KK(3) - KK(6), KK(4) + KK(5))
                                End If
                            End If
                        End If
' STR1 is the jump target for modes 6 to 8 in this route. Execution continues with the KabeNumber
' assignment after the branch.
STR1:
                    End If
                Else
                    ' Column 20 non-zero: the colour rules mostly repeat, with these changes. Dark
                    ' grey becomes light grey (208) in modes 1, 2 and 4. Mode 3 tests only column
                    ' 9. Modes 7 and 8 are always light grey. The outline is a thin 20-wide pen 65
                    ' units to either side. These rows got a white band only in the earlier band
                    ' pass, and only when column 20 is positive or TaiShindanKOHO is 3.
                    If KabeSiyoHyoji = 0 Then
                        If Val(CadData(k, 7)) = 10 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 102)))
                        End If
                        If Val(CadData(k, 7)) = 11 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(0, 255, 255)))
                        End If
                        If Val(CadData(k, 7)) = 12 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 153, 204)))
                        End If
                        If Val(CadData(k, 7)) = 13 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(153, 102, 50)))
                        End If
                        If Val(CadData(k, 7)) = 14 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(51, 255, 51)))
                        End If
                        If Val(CadData(k, 7)) = 15 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(153, 0, 204)))
                        End If
                        If Val(CadData(k, 7)) = 16 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(204, 0, 0)))
                        End If
                        If Val(CadData(k, 7)) = 17 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(0, 102, 50)))
                        End If
                        If Val(CadData(k, 7)) = 18 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                        End If
                        If Val(CadData(k, 7)) = 19 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                        End If
                        If Val(CadData(k, 7)) = 20 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(119, 119, 119)))
                        End If
                        If Val(CadData(k, 7)) = 50 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(204, 0, 204)))
                        End If
                        If Val(CadData(k, 7)) = 51 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(0, 0, 204)))
                        End If
                        If Val(CadData(k, 7)) = 52 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(0, 153, 153)))
                        End If
                        If Val(CadData(k, 7)) = 53 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(204, 51, 51)))
                        End If
                        If Val(CadData(k, 7)) = 54 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(51, 0, 0)))
                        End If
                        If Val(CadData(k, 7)) = 55 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(153, 153, 0)))
                        End If
                        If Val(CadData(k, 7)) = 56 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(77, 77, 77)))
                        End If
                        If Val(CadData(k, 7)) = 57 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 153, 0)))
                        End If
                        If Val(CadData(k, 7)) = 58 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(51, 153, 204)))
                        End If
                        If Val(CadData(k, 7)) = 59 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(204, 153, 255)))
                        End If
                    ElseIf KabeSiyoHyoji = 1 Then
                        If Val(CadData(k, 16)) = 1 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(128, 255, 255)))
                        End If
                        If Val(CadData(k, 16)) = 2 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 208, 255)))
                        End If
                        If Val(CadData(k, 16)) = 3 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(208, 208, 208)))
                        End If
                        If Val(CadData(k, 16)) = 4 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                        End If
                    ElseIf KabeSiyoHyoji = 2 Then
                        If (Kaidate = 1 And Kaisu = 2) Or (Kaidate = 2 And Kaisu = 3) Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 208, 255)))
                        Else
                            If Val(CadData(k, 23)) = 1 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 208, 255)))
                            ElseIf Val(CadData(k, 23)) = 2 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(208, 208, 208)))
                            ElseIf Val(CadData(k, 23)) = 3 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                            End If
                            If Val(CadData(k, 26)) = 1 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(128, 255, 255)))
                            End If
                        End If
                    ElseIf KabeSiyoHyoji = 3 Then
                        ' Mode 3 in this route is red when column 9 exceeds KaisyuHyojiNO + 20 and
                        ' light grey otherwise; column 25 is not consulted.
                        If Val(CadData(k, 9)) > KaisyuHyojiNO + 20 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                        Else
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(208, 208, 208)))
                        End If
                    ElseIf KabeSiyoHyoji = 4 Then
                        If Val(CadData(k, 18)) = 1 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 208, 255)))
                        ElseIf Val(CadData(k, 18)) = 2 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(208, 208, 208)))
                        ElseIf Val(CadData(k, 18)) = 3 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                        End If
                        If Val(CadData(k, 24)) = 1 Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(128, 255, 255)))
                        End If
                    ElseIf KabeSiyoHyoji = 5 Then
                        ' Mode 5 skips this row entirely, with no outline and no KabeBairituHyoji2
                        ' call. The band from the earlier pass, when one was drawn, is the row's
                        ' only mark.
                        Continue For
                    ElseIf KabeSiyoHyoji = 6 Then
                        If Val(CadData(k, 1)) = Val(CadData(k, 3)) Or Val(CadData(k, 2)) = Val(CadData(k, 4)) Then
                            PG01 = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                        Else
                            If Math.Abs(Val(CadData(k, 1)) - Val(CadData(k, 3))) < 50 Or Math.Abs(Val(CadData(k, 2)) - Val(CadData(k, 4))) < 50 Then
                                PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                            Else
                                If Math.Abs(Val(CadData(k, 1)) - Val(CadData(k, 3))) < 100 Or Math.Abs(Val(CadData(k, 2)) - Val(CadData(k, 4))) < 100 Then
                                    PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 208, 255)))
                                Else
                                    PG01 = New Pen(ColorTranslator.FromOle(RGB(128, 255, 255)))
                                End If
                            End If
                        End If
                    ElseIf KabeSiyoHyoji = 7 Then
                        ' Modes 7 and 8 ignore their columns in this route; the ratio and range
                        ' tests apply only to rows whose column 20 is zero.
                        PG01 = New Pen(ColorTranslator.FromOle(RGB(208, 208, 208)))
                    ElseIf KabeSiyoHyoji = 8 Then
                        PG01 = New Pen(ColorTranslator.FromOle(RGB(208, 208, 208)))
                    End If
                    PG01.Width = 20
                    If Val(CadData(k, 1)) = Val(CadData(k, 3)) Then
                        rec.X = Int(Val(CadData(k, 1))) - 65
                        rec.Y = Int(Val(CadData(k, 2)))
                        rec.Width = 130
                        rec.Height = Int(Math.Abs(Val(CadData(k, 2)) - Val(CadData(k, 4))))
                        G.DrawRectangle(PG01, rec)
                    Else
                        If Val(CadData(k, 2)) = Val(CadData(k, 4)) Then
                            rec.X = Int(Val(CadData(k, 1)))
                            rec.Y = Int(Val(CadData(k, 2))) - 65
                            rec.Width = Int(Math.Abs(Val(CadData(k, 1)) - Val(CadData(k, 3))))
                            rec.Height = 130
                            G.DrawRectangle(PG01, rec)
                        Else
                            WW = Val(CadData(k, 1)) - Val(CadData(k, 3))
                            EE = Val(CadData(k, 2)) - Val(CadData(k, 4))
                            KOKA = 65 / Math.Sqrt(WW ^ 2 + EE ^ 2)
                            For j = 1 To 4
                                KK(j) = Int(Val(CadData(k, j)))
                            Next j
                            ' Continuing the earlier example, (0, 0) to (300, 400) gives KOKA 0.13
                            ' here, so KK(5) is -39 and KK(6) is -52.
                            KK(5) = Int(WW * KOKA)
                            KK(6) = Int(EE * KOKA)
                            G.DrawLine(PG01, KK(1) + KK(6), KK(2) - KK(5), KK(3) + KK(6), KK(4) - KK(5))
                            G.DrawLine(PG01, KK(1) - KK(6), KK(2) + KK(5), KK(3) - KK(6), KK(4) + KK(5))
                        End If
                    End If
                End If
                ' Every type-4 row that reaches this point, by any route, has KabeNumber set to
                ' its index just before KabeBairituHyoji2 runs. That routine therefore draws over
                ' this row's outline before the next row is processed.
                KabeNumber = k
                KabeBairituHyoji2()
            End If
        Next k

        ' This loop runs after all type-4 rows are drawn, so what TansenSentakuHyoji paints for
        ' rows with column 7 equal to 5 is not covered by later bands. And and AndAlso share one
        ' precedence level and group from the left, so the column-7 test runs only when the first
        ' two tests both hold.
        For k = 1 To LineCount
            If Val(CadData(k, 8)) = Kaisu And Val(CadData(k, 0)) = 4 AndAlso Val(CadData(k, 7)) = 5 Then
                KabeNumber = k
                TansenSentakuHyoji()
            End If
        Next k

        ' Type-201 rows are drawn only when Danper2UMUchk is True; otherwise control jumps past
        ' them to Suchk.
        If Danper2UMUchk = False Then GoTo Suchk
        For k = 1 To LineCount
            If Val(CadData(k, 8)) = Kaisu And Val(CadData(k, 0)) = 201 Then
                ' Magenta needs both conditions: column 5 equal to the text in Text制震壁付, and
                ' column 7 equal to 5. Every other type-201 row is green.
                If CadData(k, 5) = Text制震壁付.Text Then
                    If Val(CadData(k, 7)) = 5 Then
                        PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                    Else
                        PG01 = New Pen(ColorTranslator.FromOle(RGB(0, 153, 102)))
                    End If
                Else
                    PG01 = New Pen(ColorTranslator.FromOle(RGB(0, 153, 102)))
                End If
                PG01.Width = 60
                For j = 1 To 4
                    KK(j) = Int(Val(CadData(k, j)))
                Next j
                ' Column 12 chooses the diamond's axis around (x1, y1). A value of 1 lays it along
                ' X, with tips 200 to the left and right and sides 100 above and below. A value of
                ' 2 turns it along Y. Any other value takes the direction from columns 26 to 29.
                If CadData(k, 12) = 1 Then
                    ' Example for the X axis with centre (1000, 1000): the tips are (800, 1000)
                    ' and (1200, 1000), and the sides are (1000, 1100) and (1000, 900).
                    G.DrawLine(PG01, KK(1) - 200, KK(2), KK(1), KK(2) + 100)
                    G.DrawLine(PG01, KK(1) - 200, KK(2), KK(1), KK(2) - 100)
                    G.DrawLine(PG01, KK(1) + 200, KK(2), KK(1), KK(2) + 100)
                    G.DrawLine(PG01, KK(1) + 200, KK(2), KK(1), KK(2) - 100)
                Else
                    If CadData(k, 12) = 2 Then
                        G.DrawLine(PG01, KK(1), KK(2) - 200, KK(1) + 100, KK(2))
                        G.DrawLine(PG01, KK(1), KK(2) - 200, KK(1) - 100, KK(2))
                        G.DrawLine(PG01, KK(1), KK(2) + 200, KK(1) + 100, KK(2))
                        G.DrawLine(PG01, KK(1), KK(2) + 200, KK(1) - 100, KK(2))
                    Else
                        ' The direction runs from the point in columns 26 and 27 to the point in
                        ' columns 28 and 29. It sets only the angle; the diamond is still centred
                        ' on (x1, y1).
                        WW = Val(CadData(k, 28)) - Val(CadData(k, 26))
                        EE = Val(CadData(k, 29)) - Val(CadData(k, 27))
                        ' C and D are the unit direction, e.g. 0.6 and 0.8 for (300, 400).
                        C = WW / Math.Sqrt(WW ^ 2 + EE ^ 2)
                        D = EE / Math.Sqrt(WW ^ 2 + EE ^ 2)
                        ' Each stroke runs from a tip 200 along the axis from KK(1), KK(2), held in
                        ' KK(5), KK(6), to a side point 100 across it.
                        KK(5) = -200 * C + KK(1)
                        KK(6) = -200 * D + KK(2)
                        ' KK(3) and KK(4) are reused as the side point, overwriting x2 and y2,
                        ' which this row no longer needs. Assigning a Single to an Integer rounds
                        ' to the nearest whole number. Example with C 0.6, D 0.8 and centre (1000,
                        ' 1000): the tip is (880, 840) and this side point is (1080, 940).
                        KK(3) = 100 * D + KK(1)
                        KK(4) = (-100) * C + KK(2)
                        G.DrawLine(PG01, KK(5), KK(6), KK(3), KK(4))
                        ' The second stroke uses the same tip and the opposite side point, (920,
                        ' 1060) in the example.
                        KK(5) = -200 * C + KK(1)
                        KK(6) = -200 * D + KK(2)
                        KK(3) = (-100) * D + KK(1)
                        KK(4) = 100 * C + KK(2)
                        G.DrawLine(PG01, KK(5), KK(6), KK(3), KK(4))
                        ' The last two strokes start from the opposite tip, (1120, 1160) in the
                        ' example, and reach the same two side points, closing the diamond.
                        KK(5) = 200 * C + KK(1)
                        KK(6) = 200 * D + KK(2)
                        KK(3) = 100 * D + KK(1)
                        KK(4) = (-100) * C + KK(2)
                        G.DrawLine(PG01, KK(5), KK(6), KK(3), KK(4))
                        KK(5) = 200 * C + KK(1)
                        KK(6) = 200 * D + KK(2)
                        KK(3) = (-100) * D + KK(1)
                        KK(4) = 100 * C + KK(2)
                        G.DrawLine(PG01, KK(5), KK(6), KK(3), KK(4))
                    End If
                End If
            End If
        Next k
Suchk:

        ' The type-8 and type-9 markers are skipped when Check非木造割増 is ticked while Kaisu is 1,
        ' and always in TaiShindanKOHO mode 3.
        If Check非木造割増.Checked = True And Kaisu = 1 Then GoTo KASUKA2
        If TaiShindanKOHO = 3 Then GoTo KASUKA2
        For k = 1 To LineCount
            ' Type-8 rows are not filtered by column 8, so their red circle, radius 250 around
            ' (x1, y1), appears whatever Kaisu is. Only KK(1) and KK(2) are refreshed here, and
            ' they are the only slots used.
            If Val(CadData(k, 0)) = 8 Then
                PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                For j = 1 To 2
                    KK(j) = Int(Val(CadData(k, j)))
                Next j
                G.DrawEllipse(PG01, KK(1) - 250, KK(2) - 250, 500, 500)
            End If
            ' Type-9 rows on this Kaisu get a blue square 560 on a side, centred on (x1, y1).
            If Val(CadData(k, 8)) = Kaisu And Val(CadData(k, 0)) = 9 Then
                PG01 = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                For j = 1 To 2
                    KK(j) = Int(Val(CadData(k, j)))
                Next j
                G.DrawRectangle(PG01, KK(1) - 280, KK(2) - 280, 560, 560)
            End If
        Next k

KASUKA2:

        ' TaiShindanKOHO 2: each type-6 row becomes a filled 200-unit square around (x1, y1) with
        ' a 60-wide border. Column 7 equal to 5 makes both fill and border magenta; any other
        ' value gives a yellow fill with a black border.
        If TaiShindanKOHO = 2 Then
            For k = 1 To LineCount
                If Val(CadData(k, 8)) = Kaisu And Val(CadData(k, 0)) = 6 Then
                    If Val(CadData(k, 7)) = 5 Then
                        WB = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        For j = 1 To 2
                            KK(j) = Int(Val(CadData(k, j)))
                        Next j
                        ' The fill is painted before the border, so the border stays on top. The
                        ' 60-wide pen is centred on the square's edge, reaching 30 inside and 30
                        ' outside.
                        G.FillRectangle(WB, KK(1) - 100, KK(2) - 100, 200, 200)
                        PG01 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        PG01.Width = 60
                        G.DrawRectangle(PG01, KK(1) - 100, KK(2) - 100, 200, 200)
                    Else
                        WB = New SolidBrush(ColorTranslator.FromOle(RGB(255, 255, 0)))
                        For j = 1 To 2
                            KK(j) = Int(Val(CadData(k, j)))
                        Next j
                        G.FillRectangle(WB, KK(1) - 100, KK(2) - 100, 200, 200)
                        PG01 = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
                        PG01.Width = 60
                        G.DrawRectangle(PG01, KK(1) - 100, KK(2) - 100, 200, 200)
                    End If

                    ' Red 40-wide marks are added on top. When columns 15, 16 and 17 are all
                    ' positive, a line runs along the top 200 above the centre, with short ticks
                    ' from its ends toward the middle. When columns 22, 23 and 24 are all
                    ' positive, the same mark goes on the right side. Example with centre (1000,
                    ' 1000): the top line runs from (800, 800) to (1200, 800), with ticks ending
                    ' at (850, 850) and (1150, 850).
                    PG01 = New Pen(ColorTranslator.FromOle(RGB(&HFF, 0, 0)))
                    PG01.Width = 40
                    If Val(CadData(k, 15)) > 0 And Val(CadData(k, 16)) > 0 And Val(CadData(k, 17)) > 0 Then
                        G.DrawLine(PG01, KK(1) - 200, KK(2) - 200, KK(1) + 200, KK(2) - 200)
                        G.DrawLine(PG01, KK(1) - 200, KK(2) - 200, KK(1) - 150, KK(2) - 150)
                        G.DrawLine(PG01, KK(1) + 200, KK(2) - 200, KK(1) + 150, KK(2) - 150)
                    End If
                    If Val(CadData(k, 22)) > 0 And Val(CadData(k, 23)) > 0 And Val(CadData(k, 24)) > 0 Then
                        G.DrawLine(PG01, KK(1) + 200, KK(2) - 200, KK(1) + 200, KK(2) + 200)
                        G.DrawLine(PG01, KK(1) + 200, KK(2) - 200, KK(1) + 150, KK(2) - 150)
                        G.DrawLine(PG01, KK(1) + 200, KK(2) + 200, KK(1) + 150, KK(2) + 150)
                    End If
                End If
            Next k
        Else
            ' TaiShindanKOHO 1 draws type-6 rows as plain 160-unit squares, magenta for column 7
            ' equal to 5 and teal otherwise, with no border or red marks. Other modes draw no
            ' type-6 squares.
            If TaiShindanKOHO = 1 Then
                For k = 1 To LineCount
                    If Val(CadData(k, 8)) = Kaisu And Val(CadData(k, 0)) = 6 Then
                        If Val(CadData(k, 7)) = 5 Then
                            WB = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        Else
                            WB = New SolidBrush(ColorTranslator.FromOle(RGB(0, 153, 153)))
                        End If
                        For j = 1 To 2
                            KK(j) = Int(Val(CadData(k, j)))
                        Next j
                        G.FillRectangle(WB, KK(1) - 80, KK(2) - 80, 160, 160)
                    End If
                Next k
            End If
        End If

        ' SujikaiView symbols are drawn only when 筋かい方向表示ToolStripMenuItem is checked and
        ' KabeSiyoHyoji is 0, and only for type-4 rows whose column 20 is zero. They receive their
        ' data through the shared SujikaiZusi array, which is filled before each call.
        If 筋かい方向表示ToolStripMenuItem.Checked = True And KabeSiyoHyoji = 0 Then
            For k = 1 To LineCount
                If Val(CadData(k, 8)) = Kaisu And Val(CadData(k, 0)) = 4 And Val(CadData(k, 20)) = 0 Then
                    ' With KanaKeisanCHK at 0, the KabeYoso row at index column 9 minus 1 decides
                    ' the view. Its column 14 equal to 1 calls SujikaiView1, 2 calls SujikaiView3,
                    ' and anything else draws nothing. Column 9 therefore has to be at least 1 and
                    ' within KabeYoso's bounds.
                    If KanaKeisanCHK = 0 Then
                        SujikaiZusi(1) = CadData(k, 1)
                        SujikaiZusi(2) = CadData(k, 2)
                        SujikaiZusi(3) = CadData(k, 3)
                        SujikaiZusi(4) = CadData(k, 4)
                        SujikaiZusi(6) = CadData(k, 12)
                        If KabeYoso(Val(CadData(k, 9)) - 1, 14) = 1 Then
                            Call SujikaiView1()
                        ElseIf KabeYoso(Val(CadData(k, 9)) - 1, 14) = 2 Then
                            Call SujikaiView3()
                        End If
                    Else
                        ' Otherwise InStr returns the position of the text, and any non-zero
                        ' position counts as True. Rows whose KabeYoso column 1 contains either
                        ' literal use the same view choice as above; all other rows are counted
                        ' and drawn by SujikaiView10.
                        If InStr(KabeYoso(Val(CadData(k, 9)) - 1, 1), "鉄筋9φ") OrElse InStr(KabeYoso(Val(CadData(k, 9)) - 1, 1), "15*90") Then
                            SujikaiZusi(1) = CadData(k, 1)
                            SujikaiZusi(2) = CadData(k, 2)
                            SujikaiZusi(3) = CadData(k, 3)
                            SujikaiZusi(4) = CadData(k, 4)
                            SujikaiZusi(6) = CadData(k, 12)
                            If KabeYoso(Val(CadData(k, 9)) - 1, 14) = 1 Then
                                Call SujikaiView1()
                            ElseIf KabeYoso(Val(CadData(k, 9)) - 1, 14) = 2 Then
                                Call SujikaiView3()
                            End If
                        Else
                            ' Counting rules: column 13 of 1, 4 or 7 adds to slot 0 when column 12
                            ' is 1, and to slot 2 when it is 2. Column 13 of 2, 5 or 8 adds to
                            ' slot 1 and slot 3 the same way. Example: column 13 of 4 with column
                            ' 12 of 2 adds one to KataSujiHonsu(2). Other combinations are not
                            ' counted but are still drawn.
                            If Val(CadData(k, 13)) = 1 Or Val(CadData(k, 13)) = 4 Or Val(CadData(k, 13)) = 7 Then
                                If Val(CadData(k, 12)) = 1 Then
                                    KataSujiHonsu(0) = KataSujiHonsu(0) + 1
                                ElseIf Val(CadData(k, 12)) = 2 Then
                                    KataSujiHonsu(2) = KataSujiHonsu(2) + 1
                                End If
                            Else
                                If Val(CadData(k, 13)) = 2 Or Val(CadData(k, 13)) = 5 Or Val(CadData(k, 13)) = 8 Then
                                    If Val(CadData(k, 12)) = 1 Then
                                        KataSujiHonsu(1) = KataSujiHonsu(1) + 1
                                    ElseIf Val(CadData(k, 12)) = 2 Then
                                        KataSujiHonsu(3) = KataSujiHonsu(3) + 1
                                    End If
                                End If
                            End If
                            ' SujikaiView10 receives 30 in slot 0, the endpoints in slots 1 to 4,
                            ' column 13 in slot 5 and column 12 in slot 6. The two other calls
                            ' above set only slots 1 to 4 and slot 6.
                            SujikaiZusi(0) = 30
                            SujikaiZusi(1) = CadData(k, 1)
                            SujikaiZusi(2) = CadData(k, 2)
                            SujikaiZusi(3) = CadData(k, 3)
                            SujikaiZusi(4) = CadData(k, 4)
                            SujikaiZusi(5) = CadData(k, 13)
                            SujikaiZusi(6) = CadData(k, 12)
                            Call SujikaiView10()
                        End If
                    End If
                End If
            Next k

            '筋かい数の表示
            If KabeSiyoHyoji = 0 And KanaKeisanCHK >= 1 Then
                ' The counters were cleared at the top, so the labels show totals for this call
                ' only. When the menu item is unchecked the labels are not rewritten and keep
                ' their previous text.
                Label筋かい数１.Text = KataSujiHonsu(0)
                Label筋かい数２.Text = KataSujiHonsu(1)
                Label筋かい数３.Text = KataSujiHonsu(2)
                Label筋かい数４.Text = KataSujiHonsu(3)
            End If

        End If

' ExitSUB is the target of the empty-list jump at the start.
ExitSUB:
    End Sub


End Class
