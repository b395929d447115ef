' Projects the CadData lines that lie on one selected SinData row onto gSub as vertical bars,
' placed by their coordinate along that row and stacked in three height bands chosen by column 8.
' JikuHyoji 1 matches kind-2 rows against YTori and positions bars by X; JikuHyoji 2 matches
' kind-1 rows against XTori and positions them by Y. Three passes run in order. The first outlines
' types 4, 41 and 6, rebuilds ItijiData, and may call RenkabeChk and SujikaiHyoji. The second
' fills red bars at type 8 points, sized by Kaidate and by which bands touch them. The third fills
' bars for type 9 lines.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Imports VB = Microsoft.VisualBasic
Partial Public Class maincad
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Expects gSub to be a live drawing surface, CadData filled for rows 1 to LineCount, and
    ''' SinData filled for rows 1 to SinCount. Every "lies on the row" test is an inclusive window
    ''' of plus or minus SakuzuGosa around the row's coordinate. Drawing heights are fixed
    ''' constants: band 1 covers 500 to 3000, band 2 covers 3300 to 6000, and band 3 covers 6300 to
    ''' 9000. Bars are 100 wide when outlined and 120 wide when filled, each centred on the
    ''' projected coordinate.
    ''' </summary>
    Private Sub HasiraHyoji()

        ' Itiji is the CadData row under test and Loop2 is the SinData row. Hyoujiflg, Itiflg and
        ' Band record whether band 1, 2 or 3 has a line endpoint touching the current type 8 point
        ' in the second pass.
        Dim Itiji, Band, Hyoujiflg, Itiflg, Loop2 As Integer
        ' i and j first drive the clearing of ItijiData. i is reused later as the inner scan index
        ' over every CadData row when a type 8 point is checked against all other lines.
        Dim i, j As Integer
        ' PenMidori starts as Nothing and is only created by the first outline that is actually
        ' drawn, so a call that draws no outline never allocates it. It is disposed at the end of
        ' the method.
        Dim PenMidori, PenHaiiro As System.Drawing.Pen
        ' BrushRed serves two colours in turn. It is red during the second pass, then disposed and
        ' reset, then recreated in the outline colour for the third pass.
        Dim BrushRed, BrushHaiiro As System.Drawing.SolidBrush
        ' Rec is a Rectangle structure reused for every draw. Where two bars share the same height
        ' band, only X is changed before the second draw, so Y, Width and Height must still hold
        ' the values set just before.
        Dim Rec As Rectangle

        PenHaiiro = New System.Drawing.Pen _
             (System.Drawing.ColorTranslator.FromOle(RGB(240, 240, 240)))
        BrushHaiiro = New System.Drawing.SolidBrush _
   (System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))
        ' Clears the whole 1001 by 39 table rather than only the old rows. Each new record
        ' therefore has zeros in the columns this method never writes (5, 6, 8, 13, 14 and from 16
        ' upward), and no rows from an earlier call survive beyond the new count.
        For i = 0 To 1000
            For j = 0 To 38
                ItijiData(i, j) = 0
            Next j
        Next i
        ' The count starts at 0 and is incremented before each write, so records occupy rows 1 to
        ' ItijiDataCount and row 0 is never filled here.
        ItijiDataCount = 0
        ' First pass. It finds the SinData row that matches the current view, then outlines every
        ' type 4, 41 or 6 line lying fully or partly on that row, in the band given by the line's
        ' column 8.
        For Loop2 = 1 To SinCount
            ' A row qualifies when JikuHyoji is 1, the row's kind in column 0 is 2, and column 9
            ' equals YTori. The comparison line is then the row's column 2, and CadData Y values
            ' in columns 2 and 4 are measured against it.
            If (JikuHyoji = 1 And Val(SinData(Loop2, 0)) = 2) And Val(SinData(Loop2, 9)) = YTori Then
                ' Every CadData line is tested against the matched row. A line may produce zero,
                ' one or two bars, and at most one ItijiData record.
                For Itiji = 1 To LineCount
                    ' Only types 4, 41 and 6 are considered in this pass. A line whose column 8 is
                    ' anything other than 1, 2 or 3 falls through every branch below and draws
                    ' nothing.
                    If Val(CadData(Itiji, 0)) = 4 Or Val(CadData(Itiji, 0)) = 41 Or Val(CadData(Itiji, 0)) = 6 Then

                        ' Column 8 equal to 1 selects band 1, so bars span Y 500 to 3000 and any
                        ' record spans 550 to 2950.
                        If Val(CadData(Itiji, 8)) = 1 Then
                            ' Type 4 with both endpoints on the row. If the row's column 2 were
                            ' 2000 and SakuzuGosa were 5, both Y values would have to lie in 1995
                            ' to 2005 inclusive. Only this case writes an ItijiData record and
                            ' goes on to the length test.
                            If Val(CadData(Itiji, 0)) = 4 And _
                       Val(CadData(Itiji, 2)) >= Val(SinData(Loop2, 2)) - SakuzuGosa And _
                       Val(CadData(Itiji, 2)) <= Val(SinData(Loop2, 2)) + SakuzuGosa And _
                       Val(CadData(Itiji, 4)) >= Val(SinData(Loop2, 2)) - SakuzuGosa And _
                       Val(CadData(Itiji, 4)) <= Val(SinData(Loop2, 2)) + SakuzuGosa Then
                                ' The outline colour is built with RGB and converted with
                                ' ColorTranslator.FromOle. The same colour is reused for the type
                                ' 9 fills in the third pass.
                                If PenMidori Is Nothing Then PenMidori = New System.Drawing.Pen _
                                          (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                ' Int floors the coordinate before the 50 offset centres a
                                ' 100-wide bar on the start point. For a start X of 1000.7, Int
                                ' gives 1000, so the bar spans X 950 to 1050 and Y 500 to 3000.
                                Rec.X = Int(Val(CadData(Itiji, 1))) - 50
                                Rec.Y = 500
                                Rec.Width = 100
                                Rec.Height = 2500
                                gSub.DrawRectangle(PenMidori, Rec)
                                ' The second bar marks the end point and reuses the Y, Width and
                                ' Height set just above.
                                Rec.X = Int(Val(CadData(Itiji, 3))) - 50
                                gSub.DrawRectangle(PenMidori, Rec)
                                ' The count is incremented first, so this record lands in the next
                                ' free row.
                                ItijiDataCount = ItijiDataCount + 1
                                ' Orders the two endpoints so column 1 is always the left edge and
                                ' column 3 the right. Each edge is pulled 100 inward from its
                                ' endpoint, just inside both bars. A line from X 4600 to 1000
                                ' takes the else branch and yields 1100 to 4500, the same as 1000
                                ' to 4600.
                                If Val(CadData(Itiji, 1)) < Val(CadData(Itiji, 3)) Then
                                    ItijiData(ItijiDataCount, 1) = Val(CadData(Itiji, 1)) + 100
                                    ' The record's vertical extent sits 50 inside the band on each
                                    ' side, giving 550 to 2950 against the band's 500 to 3000.
                                    ItijiData(ItijiDataCount, 2) = 550
                                    ItijiData(ItijiDataCount, 3) = Val(CadData(Itiji, 3)) - 100
                                    ItijiData(ItijiDataCount, 4) = 2950
                                Else
                                    ItijiData(ItijiDataCount, 1) = Val(CadData(Itiji, 3)) + 100
                                    ItijiData(ItijiDataCount, 2) = 550
                                    ItijiData(ItijiDataCount, 3) = Val(CadData(Itiji, 1)) - 100
                                    ItijiData(ItijiDataCount, 4) = 2950
                                End If
                                ' Column 0 links the record back to its CadData row. Column 10 is
                                ' always 30. Columns 7, 9, 11, 12 and 15 copy CadData columns 7,
                                ' 10, 13, 12 and 20 in that order.
                                ItijiData(ItijiDataCount, 0) = Itiji
                                ItijiData(ItijiDataCount, 7) = CadData(Itiji, 7)
                                ItijiData(ItijiDataCount, 9) = CadData(Itiji, 10)
                                ItijiData(ItijiDataCount, 10) = 30
                                ItijiData(ItijiDataCount, 11) = CadData(Itiji, 13)
                                ItijiData(ItijiDataCount, 12) = CadData(Itiji, 12)
                                ItijiData(ItijiDataCount, 15) = CadData(Itiji, 20)
                                ' ItijiHyoji is set to the row just written, before the length
                                ' test and before SujikaiHyoji can run. This means it points at
                                ' the new record even when the line is skipped below.
                                ItijiHyoji = ItijiDataCount
                                ' SumSyahen is the straight-line distance between the two
                                ' endpoints, truncated toward zero by Fix. For endpoints 600 apart
                                ' in X and 600 apart in Y, the root of 720000 is about 848.5,
                                ' which gives 848.
                                SumSyahen = Fix(Math.Sqrt((Val(CadData(Itiji, 3)) - Val(CadData(Itiji, 1))) ^ 2 + _
                                (Val(CadData(Itiji, 4)) - Val(CadData(Itiji, 2))) ^ 2))
                                ' The record above is already written, so a line skipped here
                                ' still stays in ItijiData; only the SujikaiHyoji call depends on
                                ' the outcome. With Miman900Chk False, lines shorter than 899 are
                                ' short. With it True, the limit drops to 599.
                                If Miman900Chk = False Then
                                    If SumSyahen < 899 Then
                                        ' For a short line, DFRenkabe decides whether RenkabeChk
                                        ' may still accept it. The type, both endpoints, column 8
                                        ' and column 12 are packed into slots 0 to 6 of
                                        ' RenkabeDATAChk before the call, and Renkabe is read
                                        ' straight after it as the verdict.
                                        If DFRenkabe = True Then
                                            RenkabeDATAChk(0) = CadData(Itiji, 0)
                                            RenkabeDATAChk(1) = CadData(Itiji, 1)
                                            RenkabeDATAChk(2) = CadData(Itiji, 2)
                                            RenkabeDATAChk(3) = CadData(Itiji, 3)
                                            RenkabeDATAChk(4) = CadData(Itiji, 4)
                                            RenkabeDATAChk(5) = CadData(Itiji, 8)
                                            RenkabeDATAChk(6) = CadData(Itiji, 12)
                                            RenkabeChk()
                                            ' Continue For applies to the innermost loop, the
                                            ' Itiji loop, so a rejected line goes straight to the
                                            ' next CadData row without reaching SujikaiHyoji.
                                            If Renkabe = False Then Continue For
                                        Else
                                            ' Without DFRenkabe, every line under the limit is
                                            ' skipped. A line exactly 899 long is not under it and
                                            ' carries on.
                                            Continue For
                                        End If
                                    End If
                                Else
                                    If SumSyahen < 599 Then
                                        If DFRenkabe = True Then
                                            RenkabeDATAChk(0) = CadData(Itiji, 0)
                                            RenkabeDATAChk(1) = CadData(Itiji, 1)
                                            RenkabeDATAChk(2) = CadData(Itiji, 2)
                                            RenkabeDATAChk(3) = CadData(Itiji, 3)
                                            RenkabeDATAChk(4) = CadData(Itiji, 4)
                                            RenkabeDATAChk(5) = CadData(Itiji, 8)
                                            RenkabeDATAChk(6) = CadData(Itiji, 12)
                                            RenkabeChk()
                                            If Renkabe = False Then Continue For
                                        Else
                                            Continue For
                                        End If
                                    End If
                                End If
                                ' SujikaiHyoji runs only when column 20 is not greater than 0. A
                                ' positive column 20 ends processing of this line, and its value
                                ' is already saved in record column 15.
                                If CadData(Itiji, 20) > 0 Then
                                Else
                                    SujikaiHyoji()
                                End If

                            Else
                                ' Type 41 lying fully on the row gets both endpoint bars but no
                                ' record, no length test and no SujikaiHyoji call.
                                If Val(CadData(Itiji, 0)) = 41 And _
                                Val(CadData(Itiji, 2)) >= Val(SinData(Loop2, 2)) - SakuzuGosa And _
                                Val(CadData(Itiji, 2)) <= Val(SinData(Loop2, 2)) + SakuzuGosa And _
                                Val(CadData(Itiji, 4)) >= Val(SinData(Loop2, 2)) - SakuzuGosa And _
                                Val(CadData(Itiji, 4)) <= Val(SinData(Loop2, 2)) + SakuzuGosa Then
                                    If PenMidori Is Nothing Then PenMidori = New System.Drawing.Pen _
                                              (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                    Rec.X = Int(Val(CadData(Itiji, 1))) - 50
                                    Rec.Y = 500
                                    Rec.Width = 100
                                    Rec.Height = 2500
                                    gSub.DrawRectangle(PenMidori, Rec)
                                    Rec.X = Int(Val(CadData(Itiji, 3))) - 50
                                    gSub.DrawRectangle(PenMidori, Rec)
                                Else
                                    ' Reached only when neither full-row case applied. If the
                                    ' start point's Y is on the row, a single bar is drawn at the
                                    ' start X. Type 6 lines are drawn only through this test, so a
                                    ' type 6 line gets at most one bar, at its start.
                                    If (Val(CadData(Itiji, 0)) = 4 Or Val(CadData(Itiji, 0)) = 41 Or Val(CadData(Itiji, 0)) = 6) And _
                                    (Val(CadData(Itiji, 2)) >= Val(SinData(Loop2, 2)) - SakuzuGosa And _
                                    Val(CadData(Itiji, 2)) <= Val(SinData(Loop2, 2)) + SakuzuGosa) Then
                                        If PenMidori Is Nothing Then PenMidori = New System.Drawing.Pen _
                                                  (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                        Rec.X = Int(Val(CadData(Itiji, 1))) - 50
                                        Rec.Y = 500
                                        Rec.Width = 100
                                        Rec.Height = 2500
                                        gSub.DrawRectangle(PenMidori, Rec)
                                    Else
                                        ' End point on the row but start point off it, for types 4
                                        ' and 41 only. The single bar goes at the end point's X,
                                        ' column 3.
                                        If (Val(CadData(Itiji, 0)) = 4 Or Val(CadData(Itiji, 0)) = 41) And _
                                       Val(CadData(Itiji, 4)) >= Val(SinData(Loop2, 2)) - SakuzuGosa And _
                                       Val(CadData(Itiji, 4)) <= Val(SinData(Loop2, 2)) + SakuzuGosa Then
                                            If PenMidori Is Nothing Then PenMidori = New System.Drawing.Pen _
                                                      (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                            Rec.X = Int(Val(CadData(Itiji, 3))) - 50
                                            Rec.Y = 500
                                            Rec.Width = 100
                                            Rec.Height = 2500
                                            gSub.DrawRectangle(PenMidori, Rec)
                                        End If
                                    End If
                                End If
                            End If
                        Else
                            ' Column 8 equal to 2 selects band 2. Bars span Y 3300 to 6000 (height
                            ' 2700) and any record spans 3350 to 5950. The branch structure is
                            ' otherwise the same as band 1.
                            If Val(CadData(Itiji, 8)) = 2 Then
                                If Val(CadData(Itiji, 0)) = 4 And _
                           Val(CadData(Itiji, 2)) >= Val(SinData(Loop2, 2)) - SakuzuGosa And _
                           Val(CadData(Itiji, 2)) <= Val(SinData(Loop2, 2)) + SakuzuGosa And _
                           Val(CadData(Itiji, 4)) >= Val(SinData(Loop2, 2)) - SakuzuGosa And _
                           Val(CadData(Itiji, 4)) <= Val(SinData(Loop2, 2)) + SakuzuGosa Then
                                    ' Pen created on first use, as in band 1.
                                    If PenMidori Is Nothing Then PenMidori = New System.Drawing.Pen _
                                              (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                    ' A 100-wide bar centred on the start X in band 2, then the
                                    ' end-point bar reuses the same Y and height.
                                    Rec.X = Int(Val(CadData(Itiji, 1))) - 50
                                    Rec.Y = 3300
                                    Rec.Width = 100
                                    Rec.Height = 2700
                                    gSub.DrawRectangle(PenMidori, Rec)
                                    Rec.X = Int(Val(CadData(Itiji, 3))) - 50
                                    gSub.DrawRectangle(PenMidori, Rec)
                                    ' As in band 1, the record row is reserved by incrementing the
                                    ' count first.
                                    ItijiDataCount = ItijiDataCount + 1
                                    ' Left and right edges are ordered and inset by 100. The
                                    ' vertical extent 3350 to 5950 keeps the 50 margin inside the
                                    ' band.
                                    If Val(CadData(Itiji, 1)) < Val(CadData(Itiji, 3)) Then
                                        ItijiData(ItijiDataCount, 1) = Val(CadData(Itiji, 1)) + 100
                                        ItijiData(ItijiDataCount, 2) = 3350
                                        ItijiData(ItijiDataCount, 3) = Val(CadData(Itiji, 3)) - 100
                                        ItijiData(ItijiDataCount, 4) = 5950
                                    Else
                                        ItijiData(ItijiDataCount, 1) = Val(CadData(Itiji, 3)) + 100
                                        ItijiData(ItijiDataCount, 2) = 3350
                                        ItijiData(ItijiDataCount, 3) = Val(CadData(Itiji, 1)) - 100
                                        ItijiData(ItijiDataCount, 4) = 5950
                                    End If
                                    ' Same column mapping as in band 1, including the constant 30
                                    ' in column 10.
                                    ItijiData(ItijiDataCount, 0) = Itiji
                                    ItijiData(ItijiDataCount, 7) = CadData(Itiji, 7)
                                    ItijiData(ItijiDataCount, 9) = CadData(Itiji, 10)
                                    ItijiData(ItijiDataCount, 10) = 30
                                    ItijiData(ItijiDataCount, 11) = CadData(Itiji, 13)
                                    ItijiData(ItijiDataCount, 12) = CadData(Itiji, 12)
                                    ItijiData(ItijiDataCount, 15) = CadData(Itiji, 20)
                                    ItijiHyoji = ItijiDataCount
                                    ' Same truncated endpoint distance as in band 1.
                                    SumSyahen = Fix(Math.Sqrt((Val(CadData(Itiji, 3)) - Val(CadData(Itiji, 1))) ^ 2 + _
                                    (Val(CadData(Itiji, 4)) - Val(CadData(Itiji, 2))) ^ 2))
                                    ' The threshold and RenkabeChk gating match band 1 exactly.
                                    ' The record above remains in the table whatever the outcome.
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(Itiji, 0)
                                                RenkabeDATAChk(1) = CadData(Itiji, 1)
                                                RenkabeDATAChk(2) = CadData(Itiji, 2)
                                                RenkabeDATAChk(3) = CadData(Itiji, 3)
                                                RenkabeDATAChk(4) = CadData(Itiji, 4)
                                                RenkabeDATAChk(5) = CadData(Itiji, 8)
                                                RenkabeDATAChk(6) = CadData(Itiji, 12)
                                                RenkabeChk()
                                                If Renkabe = False Then Continue For
                                            Else
                                                Continue For
                                            End If
                                        End If
                                    Else
                                        If SumSyahen < 599 Then
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(Itiji, 0)
                                                RenkabeDATAChk(1) = CadData(Itiji, 1)
                                                RenkabeDATAChk(2) = CadData(Itiji, 2)
                                                RenkabeDATAChk(3) = CadData(Itiji, 3)
                                                RenkabeDATAChk(4) = CadData(Itiji, 4)
                                                RenkabeDATAChk(5) = CadData(Itiji, 8)
                                                RenkabeDATAChk(6) = CadData(Itiji, 12)
                                                RenkabeChk()
                                                If Renkabe = False Then Continue For
                                            Else
                                                Continue For
                                            End If
                                        End If
                                    End If
                                    ' SujikaiHyoji is called only for a non-positive column 20.
                                    If CadData(Itiji, 20) > 0 Then
                                    Else
                                        SujikaiHyoji()
                                    End If

                                Else
                                    ' Type 41 fully on the row: two band 2 bars, no record.
                                    If Val(CadData(Itiji, 0)) = 41 And _
                                    Val(CadData(Itiji, 2)) >= Val(SinData(Loop2, 2)) - SakuzuGosa And _
                                    Val(CadData(Itiji, 2)) <= Val(SinData(Loop2, 2)) + SakuzuGosa And _
                                    Val(CadData(Itiji, 4)) >= Val(SinData(Loop2, 2)) - SakuzuGosa And _
                                    Val(CadData(Itiji, 4)) <= Val(SinData(Loop2, 2)) + SakuzuGosa Then
                                        If PenMidori Is Nothing Then PenMidori = New System.Drawing.Pen _
                                                  (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                        Rec.X = Int(Val(CadData(Itiji, 1))) - 50
                                        Rec.Y = 3300
                                        Rec.Width = 100
                                        Rec.Height = 2700
                                        gSub.DrawRectangle(PenMidori, Rec)
                                        Rec.X = Int(Val(CadData(Itiji, 3))) - 50
                                        gSub.DrawRectangle(PenMidori, Rec)
                                    Else
                                        ' Start point on the row: one band 2 bar at the start X.
                                        ' Type 6 is drawn only through this test.
                                        If (Val(CadData(Itiji, 0)) = 4 Or Val(CadData(Itiji, 0)) = 41 Or Val(CadData(Itiji, 0)) = 6) And _
                                   (Val(CadData(Itiji, 2)) >= Val(SinData(Loop2, 2)) - SakuzuGosa And _
                                   Val(CadData(Itiji, 2)) <= Val(SinData(Loop2, 2)) + SakuzuGosa) Then
                                            If PenMidori Is Nothing Then PenMidori = New System.Drawing.Pen _
                                                      (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                            Rec.X = Int(Val(CadData(Itiji, 1))) - 50
                                            Rec.Y = 3300
                                            Rec.Width = 100
                                            Rec.Height = 2700
                                            gSub.DrawRectangle(PenMidori, Rec)
                                        Else
                                            ' End point on the row for types 4 and 41: one band 2
                                            ' bar at the end X.
                                            If (Val(CadData(Itiji, 0)) = 4 Or Val(CadData(Itiji, 0)) = 41) And _
                                       Val(CadData(Itiji, 4)) >= Val(SinData(Loop2, 2)) - SakuzuGosa And _
                                       Val(CadData(Itiji, 4)) <= Val(SinData(Loop2, 2)) + SakuzuGosa Then
                                                If PenMidori Is Nothing Then PenMidori = New System.Drawing.Pen _
                                                          (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                                Rec.X = Int(Val(CadData(Itiji, 3))) - 50
                                                Rec.Y = 3300
                                                Rec.Width = 100
                                                Rec.Height = 2700
                                                gSub.DrawRectangle(PenMidori, Rec)
                                            End If
                                        End If
                                    End If
                                End If
                            Else
                                ' Column 8 equal to 3 selects band 3. Bars span Y 6300 to 9000 and
                                ' any record spans 6350 to 8950.
                                If Val(CadData(Itiji, 8)) = 3 Then
                                    If Val(CadData(Itiji, 0)) = 4 And _
                               Val(CadData(Itiji, 2)) >= Val(SinData(Loop2, 2)) - SakuzuGosa And _
                               Val(CadData(Itiji, 2)) <= Val(SinData(Loop2, 2)) + SakuzuGosa And _
                               Val(CadData(Itiji, 4)) >= Val(SinData(Loop2, 2)) - SakuzuGosa And _
                               Val(CadData(Itiji, 4)) <= Val(SinData(Loop2, 2)) + SakuzuGosa Then
                                        ' Pen created on first use.
                                        If PenMidori Is Nothing Then PenMidori = New System.Drawing.Pen _
                                                  (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                        ' Start and end bars for a type 4 line fully on the row,
                                        ' placed in band 3.
                                        Rec.X = Int(Val(CadData(Itiji, 1))) - 50
                                        Rec.Y = 6300
                                        Rec.Width = 100
                                        Rec.Height = 2700
                                        gSub.DrawRectangle(PenMidori, Rec)
                                        Rec.X = Int(Val(CadData(Itiji, 3))) - 50
                                        gSub.DrawRectangle(PenMidori, Rec)
                                        ' The next ItijiData row is reserved before it is filled.
                                        ItijiDataCount = ItijiDataCount + 1
                                        ' Ordered, inset edges as in the other bands, with the
                                        ' vertical extent 6350 to 8950.
                                        If Val(CadData(Itiji, 1)) < Val(CadData(Itiji, 3)) Then
                                            ItijiData(ItijiDataCount, 1) = Val(CadData(Itiji, 1)) + 100
                                            ItijiData(ItijiDataCount, 2) = 6350
                                            ItijiData(ItijiDataCount, 3) = Val(CadData(Itiji, 3)) - 100
                                            ItijiData(ItijiDataCount, 4) = 8950
                                        Else
                                            ItijiData(ItijiDataCount, 1) = Val(CadData(Itiji, 3)) + 100
                                            ItijiData(ItijiDataCount, 2) = 6350
                                            ItijiData(ItijiDataCount, 3) = Val(CadData(Itiji, 1)) - 100
                                            ItijiData(ItijiDataCount, 4) = 8950
                                        End If
                                        ItijiData(ItijiDataCount, 0) = Itiji
                                        ItijiData(ItijiDataCount, 7) = CadData(Itiji, 7)
                                        ItijiData(ItijiDataCount, 9) = CadData(Itiji, 10)
                                        ItijiData(ItijiDataCount, 10) = 30
                                        ItijiData(ItijiDataCount, 11) = CadData(Itiji, 13)
                                        ItijiData(ItijiDataCount, 12) = CadData(Itiji, 12)
                                        ItijiData(ItijiDataCount, 15) = CadData(Itiji, 20)
                                        ItijiHyoji = ItijiDataCount
                                        ' Same length calculation; the threshold tests below
                                        ' decide whether SujikaiHyoji runs.
                                        SumSyahen = Fix(Math.Sqrt((Val(CadData(Itiji, 3)) - Val(CadData(Itiji, 1))) ^ 2 + _
                                        (Val(CadData(Itiji, 4)) - Val(CadData(Itiji, 2))) ^ 2))
                                        ' As in the other bands, short lines go to RenkabeChk only
                                        ' when DFRenkabe is True, and are otherwise skipped.
                                        If Miman900Chk = False Then
                                            If SumSyahen < 899 Then
                                                If DFRenkabe = True Then
                                                    RenkabeDATAChk(0) = CadData(Itiji, 0)
                                                    RenkabeDATAChk(1) = CadData(Itiji, 1)
                                                    RenkabeDATAChk(2) = CadData(Itiji, 2)
                                                    RenkabeDATAChk(3) = CadData(Itiji, 3)
                                                    RenkabeDATAChk(4) = CadData(Itiji, 4)
                                                    RenkabeDATAChk(5) = CadData(Itiji, 8)
                                                    RenkabeDATAChk(6) = CadData(Itiji, 12)
                                                    RenkabeChk()
                                                    If Renkabe = False Then Continue For
                                                Else
                                                    Continue For
                                                End If
                                            End If
                                        Else
                                            If SumSyahen < 599 Then
                                                If DFRenkabe = True Then
                                                    RenkabeDATAChk(0) = CadData(Itiji, 0)
                                                    RenkabeDATAChk(1) = CadData(Itiji, 1)
                                                    RenkabeDATAChk(2) = CadData(Itiji, 2)
                                                    RenkabeDATAChk(3) = CadData(Itiji, 3)
                                                    RenkabeDATAChk(4) = CadData(Itiji, 4)
                                                    RenkabeDATAChk(5) = CadData(Itiji, 8)
                                                    RenkabeDATAChk(6) = CadData(Itiji, 12)
                                                    RenkabeChk()
                                                    If Renkabe = False Then Continue For
                                                Else
                                                    Continue For
                                                End If
                                            End If
                                        End If
                                        ' SujikaiHyoji is called only for a non-positive column
                                        ' 20.
                                        If CadData(Itiji, 20) > 0 Then
                                        Else
                                            SujikaiHyoji()
                                        End If

                                    Else
                                        ' Type 41 fully on the row: two band 3 bars, no record.
                                        If Val(CadData(Itiji, 0)) = 41 And _
                                        Val(CadData(Itiji, 2)) >= Val(SinData(Loop2, 2)) - SakuzuGosa And _
                                        Val(CadData(Itiji, 2)) <= Val(SinData(Loop2, 2)) + SakuzuGosa And _
                                       Val(CadData(Itiji, 4)) >= Val(SinData(Loop2, 2)) - SakuzuGosa And _
                                       Val(CadData(Itiji, 4)) <= Val(SinData(Loop2, 2)) + SakuzuGosa Then
                                            If PenMidori Is Nothing Then PenMidori = New System.Drawing.Pen _
                                                      (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                            Rec.X = Int(Val(CadData(Itiji, 1))) - 50
                                            Rec.Y = 6300
                                            Rec.Width = 100
                                            Rec.Height = 2700
                                            gSub.DrawRectangle(PenMidori, Rec)
                                            Rec.X = Int(Val(CadData(Itiji, 3))) - 50
                                            gSub.DrawRectangle(PenMidori, Rec)
                                        Else
                                            ' Start point on the row: one band 3 bar at the start
                                            ' X.
                                            If (Val(CadData(Itiji, 0)) = 4 Or Val(CadData(Itiji, 0)) = 41 Or Val(CadData(Itiji, 0)) = 6) And _
                                       (Val(CadData(Itiji, 2)) >= Val(SinData(Loop2, 2)) - SakuzuGosa And _
                                       Val(CadData(Itiji, 2)) <= Val(SinData(Loop2, 2)) + SakuzuGosa) Then
                                                If PenMidori Is Nothing Then PenMidori = New System.Drawing.Pen _
                                                          (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                                Rec.X = Int(Val(CadData(Itiji, 1))) - 50
                                                Rec.Y = 6300
                                                Rec.Width = 100
                                                Rec.Height = 2700
                                                gSub.DrawRectangle(PenMidori, Rec)
                                            Else
                                                ' End point on the row for types 4 and 41: one band
                                                ' 3 bar at the end X.
                                                If (Val(CadData(Itiji, 0)) = 4 Or Val(CadData(Itiji, 0)) = 41) And _
                                           Val(CadData(Itiji, 4)) >= Val(SinData(Loop2, 2)) - SakuzuGosa And _
                                           Val(CadData(Itiji, 4)) <= Val(SinData(Loop2, 2)) + SakuzuGosa Then
                                                    If PenMidori Is Nothing Then PenMidori = New System.Drawing.Pen _
                                                              (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                                    Rec.X = Int(Val(CadData(Itiji, 3))) - 50
                                                    Rec.Y = 6300
                                                    Rec.Width = 100
                                                    Rec.Height = 2700
                                                    gSub.DrawRectangle(PenMidori, Rec)
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next Itiji
                ' Leaves the SinData loop after the first matching row, so in this orientation
                ' only one row's lines are ever drawn and recorded.
                Exit For

            Else
                ' Mirror case for JikuHyoji 2. The row's kind must be 1 and column 9 must equal
                ' XTori. The comparison uses the row's column 1 against CadData X values in
                ' columns 1 and 3, and bars are placed by the Y values in columns 2 and 4. No Exit
                ' For follows this branch, so every matching row is processed and their records
                ' accumulate.
                If (JikuHyoji = 2 And Val(SinData(Loop2, 0)) = 1) And Val(SinData(Loop2, 9)) = XTori Then
                    For Itiji = 1 To LineCount
                        If Val(CadData(Itiji, 0)) = 4 Or Val(CadData(Itiji, 0)) = 41 Or Val(CadData(Itiji, 0)) = 6 Then

                            ' Band 1 in the Y-positioned orientation.
                            If Val(CadData(Itiji, 8)) = 1 Then
                                ' Type 4 with both endpoint X values within the tolerance of the
                                ' row's column 1.
                                If Val(CadData(Itiji, 0)) = 4 And _
                                   Val(CadData(Itiji, 1)) >= Val(SinData(Loop2, 1)) - SakuzuGosa And _
                                   Val(CadData(Itiji, 1)) <= Val(SinData(Loop2, 1)) + SakuzuGosa And _
                                   Val(CadData(Itiji, 3)) >= Val(SinData(Loop2, 1)) - SakuzuGosa And _
                                   Val(CadData(Itiji, 3)) <= Val(SinData(Loop2, 1)) + SakuzuGosa Then
                                    If PenMidori Is Nothing Then PenMidori = New System.Drawing.Pen _
                                              (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                    ' Bars are centred on the Y coordinates here. For a start Y of
                                    ' 2500, the bar spans 2450 to 2550 across the page.
                                    Rec.X = Int(Val(CadData(Itiji, 2))) - 50
                                    Rec.Y = 500
                                    Rec.Width = 100
                                    Rec.Height = 2500
                                    gSub.DrawRectangle(PenMidori, Rec)
                                    Rec.X = Int(Val(CadData(Itiji, 4))) - 50
                                    gSub.DrawRectangle(PenMidori, Rec)
                                    ' The next ItijiData row is reserved before it is filled.
                                    ItijiDataCount = ItijiDataCount + 1
                                    ' Records are ordered by Y instead of X. Columns 1 and 3 hold
                                    ' the smaller and larger Y pulled 100 inward, so Y values 3000
                                    ' and 500 give 600 to 2900.
                                    If Val(CadData(Itiji, 2)) < Val(CadData(Itiji, 4)) Then
                                        ItijiData(ItijiDataCount, 1) = Val(CadData(Itiji, 2)) + 100
                                        ItijiData(ItijiDataCount, 2) = 550
                                        ItijiData(ItijiDataCount, 3) = Val(CadData(Itiji, 4)) - 100
                                        ItijiData(ItijiDataCount, 4) = 2950
                                    Else
                                        ItijiData(ItijiDataCount, 1) = Val(CadData(Itiji, 4)) + 100
                                        ItijiData(ItijiDataCount, 2) = 550
                                        ItijiData(ItijiDataCount, 3) = Val(CadData(Itiji, 2)) - 100
                                        ItijiData(ItijiDataCount, 4) = 2950
                                    End If
                                    ItijiData(ItijiDataCount, 0) = Itiji
                                    ItijiData(ItijiDataCount, 7) = CadData(Itiji, 7)
                                    ItijiData(ItijiDataCount, 9) = CadData(Itiji, 10)
                                    ItijiData(ItijiDataCount, 10) = 30
                                    ItijiData(ItijiDataCount, 11) = CadData(Itiji, 13)
                                    ItijiData(ItijiDataCount, 12) = CadData(Itiji, 12)
                                    ItijiData(ItijiDataCount, 15) = CadData(Itiji, 20)
                                    ItijiHyoji = ItijiDataCount
                                    ' The distance formula is unchanged from the X case because
                                    ' swapping axes does not alter the Euclidean length.
                                    SumSyahen = Fix(Math.Sqrt((Val(CadData(Itiji, 3)) - Val(CadData(Itiji, 1))) ^ 2 + _
                                    (Val(CadData(Itiji, 4)) - Val(CadData(Itiji, 2))) ^ 2))
                                    ' Threshold and RenkabeChk gating as in the X orientation.
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(Itiji, 0)
                                                RenkabeDATAChk(1) = CadData(Itiji, 1)
                                                RenkabeDATAChk(2) = CadData(Itiji, 2)
                                                RenkabeDATAChk(3) = CadData(Itiji, 3)
                                                RenkabeDATAChk(4) = CadData(Itiji, 4)
                                                RenkabeDATAChk(5) = CadData(Itiji, 8)
                                                RenkabeDATAChk(6) = CadData(Itiji, 12)
                                                RenkabeChk()
                                                If Renkabe = False Then Continue For
                                            Else
                                                Continue For
                                            End If
                                        End If
                                    Else
                                        If SumSyahen < 599 Then
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(Itiji, 0)
                                                RenkabeDATAChk(1) = CadData(Itiji, 1)
                                                RenkabeDATAChk(2) = CadData(Itiji, 2)
                                                RenkabeDATAChk(3) = CadData(Itiji, 3)
                                                RenkabeDATAChk(4) = CadData(Itiji, 4)
                                                RenkabeDATAChk(5) = CadData(Itiji, 8)
                                                RenkabeDATAChk(6) = CadData(Itiji, 12)
                                                RenkabeChk()
                                                If Renkabe = False Then Continue For
                                            Else
                                                Continue For
                                            End If
                                        End If
                                    End If
                                    ' SujikaiHyoji is called only for a non-positive column 20.
                                    If CadData(Itiji, 20) > 0 Then
                                    Else
                                        SujikaiHyoji()
                                    End If

                                Else
                                    ' Type 41 with both X values on the row: two bars at the two Y
                                    ' values, no record.
                                    If Val(CadData(Itiji, 0)) = 41 And _
                                    Val(CadData(Itiji, 1)) >= Val(SinData(Loop2, 1)) - SakuzuGosa And _
                                    Val(CadData(Itiji, 1)) <= Val(SinData(Loop2, 1)) + SakuzuGosa And _
                                    Val(CadData(Itiji, 3)) >= Val(SinData(Loop2, 1)) - SakuzuGosa And _
                                    Val(CadData(Itiji, 3)) <= Val(SinData(Loop2, 1)) + SakuzuGosa Then
                                        If PenMidori Is Nothing Then PenMidori = New System.Drawing.Pen _
                                                  (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                        Rec.X = Int(Val(CadData(Itiji, 2))) - 50
                                        Rec.Y = 500
                                        Rec.Width = 100
                                        Rec.Height = 2500
                                        gSub.DrawRectangle(PenMidori, Rec)
                                        Rec.X = Int(Val(CadData(Itiji, 4))) - 50
                                        gSub.DrawRectangle(PenMidori, Rec)
                                    Else
                                        ' Start X on the row: one bar at the start Y. Type 6 is
                                        ' drawn only through this test.
                                        If (Val(CadData(Itiji, 0)) = 4 Or Val(CadData(Itiji, 0)) = 41 Or Val(CadData(Itiji, 0)) = 6) And _
                                        (Val(CadData(Itiji, 1)) >= Val(SinData(Loop2, 1)) - SakuzuGosa And _
                                        Val(CadData(Itiji, 1)) <= Val(SinData(Loop2, 1)) + SakuzuGosa) Then
                                            If PenMidori Is Nothing Then PenMidori = New System.Drawing.Pen _
                                                      (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                            Rec.X = Int(Val(CadData(Itiji, 2))) - 50
                                            Rec.Y = 500
                                            Rec.Width = 100
                                            Rec.Height = 2500
                                            gSub.DrawRectangle(PenMidori, Rec)
                                        Else
                                            ' End X on the row for types 4 and 41: one bar at the
                                            ' end Y.
                                            If (Val(CadData(Itiji, 0)) = 4 Or Val(CadData(Itiji, 0)) = 41) And _
                                            Val(CadData(Itiji, 3)) >= Val(SinData(Loop2, 1)) - SakuzuGosa And _
                                            Val(CadData(Itiji, 3)) <= Val(SinData(Loop2, 1)) + SakuzuGosa Then
                                                If PenMidori Is Nothing Then PenMidori = New System.Drawing.Pen _
                                                          (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                                Rec.X = Int(Val(CadData(Itiji, 4))) - 50
                                                Rec.Y = 500
                                                Rec.Width = 100
                                                Rec.Height = 2500
                                                gSub.DrawRectangle(PenMidori, Rec)
                                            End If
                                        End If
                                    End If
                                End If
                            Else
                                ' Band 2 in the Y-positioned orientation. Bars span 3300 to 6000.
                                If Val(CadData(Itiji, 8)) = 2 Then

                                    ' Type 4 with both X values on the row.
                                    If Val(CadData(Itiji, 0)) = 4 And _
                                       Val(CadData(Itiji, 1)) >= Val(SinData(Loop2, 1)) - SakuzuGosa And _
                                       Val(CadData(Itiji, 1)) <= Val(SinData(Loop2, 1)) + SakuzuGosa And _
                                       Val(CadData(Itiji, 3)) >= Val(SinData(Loop2, 1)) - SakuzuGosa And _
                                       Val(CadData(Itiji, 3)) <= Val(SinData(Loop2, 1)) + SakuzuGosa Then
                                        If PenMidori Is Nothing Then PenMidori = New System.Drawing.Pen _
                                                  (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                        ' Two band 2 bars at the start and end Y values.
                                        Rec.X = Int(Val(CadData(Itiji, 2))) - 50
                                        Rec.Y = 3300
                                        Rec.Width = 100
                                        Rec.Height = 2700
                                        gSub.DrawRectangle(PenMidori, Rec)
                                        Rec.X = Int(Val(CadData(Itiji, 4))) - 50
                                        gSub.DrawRectangle(PenMidori, Rec)
                                        ' The next ItijiData row is reserved before it is filled.
                                        ItijiDataCount = ItijiDataCount + 1
                                        ' Ordered, inset Y edges with vertical extent 3350 to
                                        ' 5950.
                                        If Val(CadData(Itiji, 2)) < Val(CadData(Itiji, 4)) Then
                                            ItijiData(ItijiDataCount, 1) = Val(CadData(Itiji, 2)) + 100
                                            ItijiData(ItijiDataCount, 2) = 3350
                                            ItijiData(ItijiDataCount, 3) = Val(CadData(Itiji, 4)) - 100
                                            ItijiData(ItijiDataCount, 4) = 5950
                                        Else
                                            ItijiData(ItijiDataCount, 1) = Val(CadData(Itiji, 4)) + 100
                                            ItijiData(ItijiDataCount, 2) = 3350
                                            ItijiData(ItijiDataCount, 3) = Val(CadData(Itiji, 2)) - 100
                                            ItijiData(ItijiDataCount, 4) = 5950
                                        End If
                                        ItijiData(ItijiDataCount, 0) = Itiji
                                        ItijiData(ItijiDataCount, 7) = CadData(Itiji, 7)
                                        ItijiData(ItijiDataCount, 9) = CadData(Itiji, 10)
                                        ItijiData(ItijiDataCount, 10) = 30
                                        ItijiData(ItijiDataCount, 11) = CadData(Itiji, 13)
                                        ItijiData(ItijiDataCount, 12) = CadData(Itiji, 12)
                                        ItijiData(ItijiDataCount, 15) = CadData(Itiji, 20)
                                        ItijiHyoji = ItijiDataCount
                                        ' Same length and gating as elsewhere.
                                        SumSyahen = Fix(Math.Sqrt((Val(CadData(Itiji, 3)) - Val(CadData(Itiji, 1))) ^ 2 + _
                                        (Val(CadData(Itiji, 4)) - Val(CadData(Itiji, 2))) ^ 2))
                                        If Miman900Chk = False Then
                                            If SumSyahen < 899 Then
                                                If DFRenkabe = True Then
                                                    RenkabeDATAChk(0) = CadData(Itiji, 0)
                                                    RenkabeDATAChk(1) = CadData(Itiji, 1)
                                                    RenkabeDATAChk(2) = CadData(Itiji, 2)
                                                    RenkabeDATAChk(3) = CadData(Itiji, 3)
                                                    RenkabeDATAChk(4) = CadData(Itiji, 4)
                                                    RenkabeDATAChk(5) = CadData(Itiji, 8)
                                                    RenkabeDATAChk(6) = CadData(Itiji, 12)
                                                    RenkabeChk()
                                                    If Renkabe = False Then Continue For
                                                Else
                                                    Continue For
                                                End If
                                            End If
                                        Else
                                            If SumSyahen < 599 Then
                                                If DFRenkabe = True Then
                                                    RenkabeDATAChk(0) = CadData(Itiji, 0)
                                                    RenkabeDATAChk(1) = CadData(Itiji, 1)
                                                    RenkabeDATAChk(2) = CadData(Itiji, 2)
                                                    RenkabeDATAChk(3) = CadData(Itiji, 3)
                                                    RenkabeDATAChk(4) = CadData(Itiji, 4)
                                                    RenkabeDATAChk(5) = CadData(Itiji, 8)
                                                    RenkabeDATAChk(6) = CadData(Itiji, 12)
                                                    RenkabeChk()
                                                    If Renkabe = False Then Continue For
                                                Else
                                                    Continue For
                                                End If
                                            End If
                                        End If
                                        ' SujikaiHyoji is called only for a non-positive column
                                        ' 20.
                                        If CadData(Itiji, 20) > 0 Then
                                        Else
                                            SujikaiHyoji()
                                        End If

                                    Else
                                        ' Type 41 fully on the row: bars only.
                                        If Val(CadData(Itiji, 0)) = 41 And _
                                        Val(CadData(Itiji, 1)) >= Val(SinData(Loop2, 1)) - SakuzuGosa And _
                                        Val(CadData(Itiji, 1)) <= Val(SinData(Loop2, 1)) + SakuzuGosa And _
                                      Val(CadData(Itiji, 3)) >= Val(SinData(Loop2, 1)) - SakuzuGosa And _
                                      Val(CadData(Itiji, 3)) <= Val(SinData(Loop2, 1)) + SakuzuGosa Then
                                            If PenMidori Is Nothing Then PenMidori = New System.Drawing.Pen _
                                                      (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                            Rec.X = Int(Val(CadData(Itiji, 2))) - 50
                                            Rec.Y = 3300
                                            Rec.Width = 100
                                            Rec.Height = 2700
                                            gSub.DrawRectangle(PenMidori, Rec)
                                            Rec.X = Int(Val(CadData(Itiji, 4))) - 50
                                            gSub.DrawRectangle(PenMidori, Rec)
                                        Else
                                            ' Start X on the row: one bar at the start Y.
                                            If (Val(CadData(Itiji, 0)) = 4 Or Val(CadData(Itiji, 0)) = 41 Or Val(CadData(Itiji, 0)) = 6) And _
                                          (Val(CadData(Itiji, 1)) >= Val(SinData(Loop2, 1)) - SakuzuGosa And _
                                          Val(CadData(Itiji, 1)) <= Val(SinData(Loop2, 1)) + SakuzuGosa) Then
                                                If PenMidori Is Nothing Then PenMidori = New System.Drawing.Pen _
                                                          (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                                Rec.X = Int(Val(CadData(Itiji, 2))) - 50
                                                Rec.Y = 3300
                                                Rec.Width = 100
                                                Rec.Height = 2700
                                                gSub.DrawRectangle(PenMidori, Rec)
                                            Else
                                                ' End X on the row for types 4 and 41: one bar at
                                                ' the end Y.
                                                If (Val(CadData(Itiji, 0)) = 4 Or Val(CadData(Itiji, 0)) = 41) And _
                                              Val(CadData(Itiji, 3)) >= Val(SinData(Loop2, 1)) - SakuzuGosa And _
                                              Val(CadData(Itiji, 3)) <= Val(SinData(Loop2, 1)) + SakuzuGosa Then
                                                    If PenMidori Is Nothing Then PenMidori = New System.Drawing.Pen _
                                                              (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                                    Rec.X = Int(Val(CadData(Itiji, 4))) - 50
                                                    Rec.Y = 3300
                                                    Rec.Width = 100
                                                    Rec.Height = 2700
                                                    gSub.DrawRectangle(PenMidori, Rec)
                                                End If
                                            End If
                                        End If
                                    End If
                                Else
                                    ' Band 3 in the Y-positioned orientation. Bars span 6300 to
                                    ' 9000.
                                    If Val(CadData(Itiji, 8)) = 3 Then

                                        ' Type 4 with both X values on the row.
                                        If Val(CadData(Itiji, 0)) = 4 And _
                                            Val(CadData(Itiji, 1)) >= Val(SinData(Loop2, 1)) - SakuzuGosa And _
                                            Val(CadData(Itiji, 1)) <= Val(SinData(Loop2, 1)) + SakuzuGosa And _
                                            Val(CadData(Itiji, 3)) >= Val(SinData(Loop2, 1)) - SakuzuGosa And _
                                            Val(CadData(Itiji, 3)) <= Val(SinData(Loop2, 1)) + SakuzuGosa Then
                                            If PenMidori Is Nothing Then PenMidori = New System.Drawing.Pen _
                                                      (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                            ' Two band 3 bars at the start and end Y values.
                                            Rec.X = Int(Val(CadData(Itiji, 2))) - 50
                                            Rec.Y = 6300
                                            Rec.Width = 100
                                            Rec.Height = 2700
                                            gSub.DrawRectangle(PenMidori, Rec)
                                            Rec.X = Int(Val(CadData(Itiji, 4))) - 50
                                            gSub.DrawRectangle(PenMidori, Rec)
                                            ' The next ItijiData row is reserved before it is
                                            ' filled.
                                            ItijiDataCount = ItijiDataCount + 1
                                            ' Ordered, inset Y edges with vertical extent 6350 to
                                            ' 8950.
                                            If Val(CadData(Itiji, 2)) < Val(CadData(Itiji, 4)) Then
                                                ItijiData(ItijiDataCount, 1) = Val(CadData(Itiji, 2)) + 100
                                                ItijiData(ItijiDataCount, 2) = 6350
                                                ItijiData(ItijiDataCount, 3) = Val(CadData(Itiji, 4)) - 100
                                                ItijiData(ItijiDataCount, 4) = 8950
                                            Else
                                                ItijiData(ItijiDataCount, 1) = Val(CadData(Itiji, 4)) + 100
                                                ItijiData(ItijiDataCount, 2) = 6350
                                                ItijiData(ItijiDataCount, 3) = Val(CadData(Itiji, 2)) - 100
                                                ItijiData(ItijiDataCount, 4) = 8950
                                            End If
                                            ItijiData(ItijiDataCount, 0) = Itiji
                                            ItijiData(ItijiDataCount, 7) = CadData(Itiji, 7)
                                            ItijiData(ItijiDataCount, 9) = CadData(Itiji, 10)
                                            ItijiData(ItijiDataCount, 10) = 30
                                            ItijiData(ItijiDataCount, 11) = CadData(Itiji, 13)
                                            ItijiData(ItijiDataCount, 12) = CadData(Itiji, 12)
                                            ItijiData(ItijiDataCount, 15) = CadData(Itiji, 20)
                                            ItijiHyoji = ItijiDataCount
                                            ' Same length and gating as elsewhere.
                                            SumSyahen = Fix(Math.Sqrt((Val(CadData(Itiji, 3)) - Val(CadData(Itiji, 1))) ^ 2 + _
    (Val(CadData(Itiji, 4)) - Val(CadData(Itiji, 2))) ^ 2))
                                            If Miman900Chk = False Then
                                                If SumSyahen < 899 Then
                                                    If DFRenkabe = True Then
                                                        RenkabeDATAChk(0) = CadData(Itiji, 0)
                                                        RenkabeDATAChk(1) = CadData(Itiji, 1)
                                                        RenkabeDATAChk(2) = CadData(Itiji, 2)
                                                        RenkabeDATAChk(3) = CadData(Itiji, 3)
                                                        RenkabeDATAChk(4) = CadData(Itiji, 4)
                                                        RenkabeDATAChk(5) = CadData(Itiji, 8)
                                                        RenkabeDATAChk(6) = CadData(Itiji, 12)
                                                        RenkabeChk()
                                                        If Renkabe = False Then Continue For
                                                    Else
                                                        Continue For
                                                    End If
                                                End If
                                            Else
                                                If SumSyahen < 599 Then
                                                    If DFRenkabe = True Then
                                                        RenkabeDATAChk(0) = CadData(Itiji, 0)
                                                        RenkabeDATAChk(1) = CadData(Itiji, 1)
                                                        RenkabeDATAChk(2) = CadData(Itiji, 2)
                                                        RenkabeDATAChk(3) = CadData(Itiji, 3)
                                                        RenkabeDATAChk(4) = CadData(Itiji, 4)
                                                        RenkabeDATAChk(5) = CadData(Itiji, 8)
                                                        RenkabeDATAChk(6) = CadData(Itiji, 12)
                                                        RenkabeChk()
                                                        If Renkabe = False Then Continue For
                                                    Else
                                                        Continue For
                                                    End If
                                                End If
                                            End If
                                            ' SujikaiHyoji is called only for a non-positive
                                            ' column 20.
                                            If CadData(Itiji, 20) > 0 Then
                                            Else
                                                SujikaiHyoji()
                                            End If
                                        Else
                                            ' Type 41 fully on the row: bars only.
                                            If Val(CadData(Itiji, 0)) = 41 And _
                                            Val(CadData(Itiji, 1)) >= Val(SinData(Loop2, 1)) - SakuzuGosa And _
                                            Val(CadData(Itiji, 1)) <= Val(SinData(Loop2, 1)) + SakuzuGosa And _
                                           Val(CadData(Itiji, 3)) >= Val(SinData(Loop2, 1)) - SakuzuGosa And _
                                           Val(CadData(Itiji, 3)) <= Val(SinData(Loop2, 1)) + SakuzuGosa Then
                                                If PenMidori Is Nothing Then PenMidori = New System.Drawing.Pen _
                                                          (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                                Rec.X = Int(Val(CadData(Itiji, 2))) - 50
                                                Rec.Y = 6300
                                                Rec.Width = 100
                                                Rec.Height = 2700
                                                gSub.DrawRectangle(PenMidori, Rec)
                                                Rec.X = Int(Val(CadData(Itiji, 4))) - 50
                                                gSub.DrawRectangle(PenMidori, Rec)
                                            Else
                                                ' Start X on the row: one bar at the start Y.
                                                If (Val(CadData(Itiji, 0)) = 4 Or Val(CadData(Itiji, 0)) = 41 Or Val(CadData(Itiji, 0)) = 6) And _
                                               (Val(CadData(Itiji, 1)) >= Val(SinData(Loop2, 1)) - SakuzuGosa And _
                                               Val(CadData(Itiji, 1)) <= Val(SinData(Loop2, 1)) + SakuzuGosa) Then
                                                    If PenMidori Is Nothing Then PenMidori = New System.Drawing.Pen _
                                                              (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                                    Rec.X = Int(Val(CadData(Itiji, 2))) - 50
                                                    Rec.Y = 6300
                                                    Rec.Width = 100
                                                    Rec.Height = 2700
                                                    gSub.DrawRectangle(PenMidori, Rec)
                                                Else
                                                    ' End X on the row for types 4 and 41: one bar at
                                                    ' the end Y.
                                                    If (Val(CadData(Itiji, 0)) = 4 Or Val(CadData(Itiji, 0)) = 41) And _
                                           Val(CadData(Itiji, 3)) >= Val(SinData(Loop2, 1)) - SakuzuGosa And _
                                           Val(CadData(Itiji, 3)) <= Val(SinData(Loop2, 1)) + SakuzuGosa Then
                                                        If PenMidori Is Nothing Then PenMidori = New System.Drawing.Pen _
                                                                  (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                                        Rec.X = Int(Val(CadData(Itiji, 4))) - 50
                                                        Rec.Y = 6300
                                                        Rec.Width = 100
                                                        Rec.Height = 2700
                                                        gSub.DrawRectangle(PenMidori, Rec)
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next Itiji
                End If
            End If
        Next Loop2
        'KENOBU KAI TYUU SUICHOKU SEN
        For Loop2 = 1 To SinCount
            ' Second pass, over type 8 entries. Each one's start point is checked against every
            ' line endpoint to find which bands touch it, then a red filled bar is drawn whose
            ' vertical span depends on Kaidate and those bands. This pass compares CadData and
            ' SinData without Val, relying on the implicit conversions that Option Strict Off
            ' allows.
            If JikuHyoji = 1 And SinData(Loop2, 0) = 2 And SinData(Loop2, 9) = YTori Then
                For Itiji = 1 To LineCount
                    ' Only the type 8 entry's start Y, column 2, is tested against the row. Its
                    ' position along the row then comes from column 1.
                    If CadData(Itiji, 0) = 8 And _
                       CadData(Itiji, 2) >= SinData(Loop2, 2) - SakuzuGosa And _
                       CadData(Itiji, 2) <= SinData(Loop2, 2) + SakuzuGosa Then
                        ' Flags are reset for each type 8 entry so a touch found for one point
                        ' never carries over to the next.
                        Hyoujiflg = 0
                        Itiflg = 0
                        Band = 0
                        ' Scans every CadData row, with no early exit. The type 8 entry itself
                        ' never matches because each test below requires type 4, 41 or 6.
                        For i = 1 To LineCount
                            'PEN Yellow OK
                            If CadData(i, 8) = 1 And _
                               (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And _
                               CadData(i, 1) >= CadData(Itiji, 1) - SakuzuGosa And _
                               CadData(i, 1) <= CadData(Itiji, 1) + SakuzuGosa And _
                               CadData(i, 2) >= CadData(Itiji, 2) - SakuzuGosa And _
                               CadData(i, 2) <= CadData(Itiji, 2) + SakuzuGosa Then
                                ' Band 1 touch: a type 4 or 41 line whose start point lies within
                                ' the tolerance of the type 8 point in both X and Y.
                                Hyoujiflg = 1

                                'PEN Yellow OK
                            ElseIf CadData(i, 8) = 1 And _
                                   (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And _
                                   CadData(i, 3) >= CadData(Itiji, 1) - SakuzuGosa And _
                                   CadData(i, 3) <= CadData(Itiji, 1) + SakuzuGosa And _
                                   CadData(i, 4) >= CadData(Itiji, 2) - SakuzuGosa And _
                                   CadData(i, 4) <= CadData(Itiji, 2) + SakuzuGosa Then
                                ' Band 1 touch through the other end: the line's end point,
                                ' columns 3 and 4, matches the type 8 point.
                                Hyoujiflg = 1

                            ElseIf CadData(i, 8) = 1 And CadData(i, 0) = 6 And _
                                CadData(i, 1) >= CadData(Itiji, 1) - SakuzuGosa And _
                                CadData(i, 1) <= CadData(Itiji, 1) + SakuzuGosa And _
                                CadData(i, 2) >= CadData(Itiji, 2) - SakuzuGosa And _
                                CadData(i, 2) <= CadData(Itiji, 2) + SakuzuGosa Then
                                ' Type 6 lines count only through their start point, as in the
                                ' first pass.
                                Hyoujiflg = 1

                            End If


                            'PEN Redd OK
                            If CadData(i, 8) = 2 And _
                               (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And _
                               CadData(i, 1) >= CadData(Itiji, 1) - SakuzuGosa And _
                               CadData(i, 1) <= CadData(Itiji, 1) + SakuzuGosa And _
                               CadData(i, 2) >= CadData(Itiji, 2) - SakuzuGosa And _
                               CadData(i, 2) <= CadData(Itiji, 2) + SakuzuGosa Then
                                ' Band 2 touch by a type 4 or 41 start point.
                                Itiflg = 1

                            ElseIf CadData(i, 8) = 2 And _
                                   (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And _
                                   CadData(i, 3) >= CadData(Itiji, 1) - SakuzuGosa And _
                                   CadData(i, 3) <= CadData(Itiji, 1) + SakuzuGosa And _
                                   CadData(i, 4) >= CadData(Itiji, 2) - SakuzuGosa And _
                                   CadData(i, 4) <= CadData(Itiji, 2) + SakuzuGosa Then
                                ' Band 2 touch by a type 4 or 41 end point.
                                Itiflg = 1

                            ElseIf CadData(i, 8) = 2 And CadData(i, 0) = 6 And _
                                CadData(i, 1) >= CadData(Itiji, 1) - SakuzuGosa And _
                                CadData(i, 1) <= CadData(Itiji, 1) + SakuzuGosa And _
                                CadData(i, 2) >= CadData(Itiji, 2) - SakuzuGosa And _
                                CadData(i, 2) <= CadData(Itiji, 2) + SakuzuGosa Then
                                ' Band 2 touch by a type 6 start point.
                                Itiflg = 1

                            End If


                            'PEN Midori
                            If CadData(i, 8) = 3 And _
                               (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And _
                               CadData(i, 1) >= CadData(Itiji, 1) - SakuzuGosa And _
                               CadData(i, 1) <= CadData(Itiji, 1) + SakuzuGosa And _
                               CadData(i, 2) >= CadData(Itiji, 2) - SakuzuGosa And _
                               CadData(i, 2) <= CadData(Itiji, 2) + SakuzuGosa Then
                                ' Band 3 touch by a type 4 or 41 start point.
                                Band = 1

                            ElseIf CadData(i, 8) = 3 And _
                                   (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And _
                                   CadData(i, 3) >= CadData(Itiji, 1) - SakuzuGosa And _
                                   CadData(i, 3) <= CadData(Itiji, 1) + SakuzuGosa And _
                                   CadData(i, 4) >= CadData(Itiji, 2) - SakuzuGosa And _
                                   CadData(i, 4) <= CadData(Itiji, 2) + SakuzuGosa Then
                                ' Band 3 touch by a type 4 or 41 end point.
                                Band = 1

                            ElseIf CadData(i, 8) = 3 And CadData(i, 0) = 6 And _
                                CadData(i, 1) >= CadData(Itiji, 1) - SakuzuGosa And _
                                CadData(i, 1) <= CadData(Itiji, 1) + SakuzuGosa And _
                                CadData(i, 2) >= CadData(Itiji, 2) - SakuzuGosa And _
                                CadData(i, 2) <= CadData(Itiji, 2) + SakuzuGosa Then
                                ' Band 3 touch by a type 6 start point.
                                Band = 1
                            End If
                        Next i

                        ' With Kaidate 1, Band is ignored and only bands 1 and 2 matter. When both
                        ' are touched, the bar runs from 500 to 6000. Combinations not listed in
                        ' this chain, such as Kaidate 1 with neither band touched, draw nothing.
                        If Kaidate = 1 And Hyoujiflg = 1 And Itiflg = 1 Then
                            ' The red brush is created on first use and shared by every fill in
                            ' this pass.
                            If BrushRed Is Nothing Then BrushRed = New System.Drawing.SolidBrush _
                            (System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                            ' A 120-wide bar centred on the point's X. For X 3000, it spans 2940
                            ' to 3060.
                            Rec.X = Int(Val(CadData(Itiji, 1))) - 60
                            Rec.Y = 500
                            Rec.Width = 120
                            Rec.Height = 5500
                            gSub.FillRectangle(BrushRed, Rec)
                        ElseIf Kaidate = 1 And Hyoujiflg = 0 And Itiflg = 1 Then
                            If BrushRed Is Nothing Then BrushRed = New System.Drawing.SolidBrush _
                            (System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                            ' Band 2 only: the bar starts at 3000, the bottom of band 1, and ends
                            ' at 6000.
                            Rec.X = Int(Val(CadData(Itiji, 1))) - 60
                            Rec.Y = 3000
                            Rec.Width = 120
                            Rec.Height = 3000
                            gSub.FillRectangle(BrushRed, Rec)

                        ElseIf Kaidate = 1 And Hyoujiflg = 1 And Itiflg = 0 Then
                            If BrushRed Is Nothing Then BrushRed = New System.Drawing.SolidBrush _
                            (System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                            ' Band 1 only: 500 to 3300, which stops at the top of band 2.
                            Rec.X = Int(Val(CadData(Itiji, 1))) - 60
                            Rec.Y = 500
                            Rec.Width = 120
                            Rec.Height = 2800
                            gSub.FillRectangle(BrushRed, Rec)
                        ElseIf Kaidate = 2 And Hyoujiflg = 1 And Itiflg = 1 And Band = 1 Then
                            If BrushRed Is Nothing Then BrushRed = New System.Drawing.SolidBrush _
                            (System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                            Rec.X = Int(Val(CadData(Itiji, 1))) - 60
                            Rec.Y = 500
                            Rec.Width = 120
                            Rec.Height = 8500
                            gSub.FillRectangle(BrushRed, Rec)

                        ElseIf Kaidate = 2 And Hyoujiflg = 0 And Itiflg = 1 And Band = 1 Then
                            If BrushRed Is Nothing Then BrushRed = New System.Drawing.SolidBrush _
                            (System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                            ' Bands 2 and 3 without band 1 give 3000 to 9000.
                            Rec.X = Int(Val(CadData(Itiji, 1))) - 60
                            Rec.Y = 3000
                            Rec.Width = 120
                            Rec.Height = 6000
                            gSub.FillRectangle(BrushRed, Rec)

                        ElseIf Kaidate = 2 And Hyoujiflg = 1 And Itiflg = 1 And Band = 0 Then
                            If BrushRed Is Nothing Then BrushRed = New System.Drawing.SolidBrush _
                            (System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                            ' Bands 1 and 2 without band 3 give 500 to 6000, the same span as the
                            ' Kaidate 1 full case.
                            Rec.X = Int(Val(CadData(Itiji, 1))) - 60
                            Rec.Y = 500
                            Rec.Width = 120
                            Rec.Height = 5500
                            gSub.FillRectangle(BrushRed, Rec)
                        ElseIf Kaidate = 2 And Hyoujiflg = 1 And Itiflg = 0 And Band = 1 Then
                            ' Bands 1 and 3 without band 2 give two separate bars, 500 to 3300 and
                            ' 6000 to 9000, leaving band 2 unfilled. Kaidate 2 with only one band
                            ' touched, or with bands 2 alone, draws nothing.
                            If BrushRed Is Nothing Then BrushRed = New System.Drawing.SolidBrush _
                            (System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                            Rec.X = Int(Val(CadData(Itiji, 1))) - 60
                            Rec.Y = 500
                            Rec.Width = 120
                            Rec.Height = 2800
                            gSub.FillRectangle(BrushRed, Rec)
                            ' Only Y and Height change for the lower piece, so the X and width of
                            ' the first piece carry over.
                            Rec.Y = 6000
                            Rec.Height = 3000
                            gSub.FillRectangle(BrushRed, Rec)
                        End If
                    End If
                Next Itiji
                ' As in the first pass, only the first matching row is used in the X-positioned
                ' orientation.
                Exit For
            Else
                ' Mirror for JikuHyoji 2. The type 8 entry's X, column 1, is tested against the
                ' row's column 1, and bars are placed at its Y, column 2. No Exit For follows, so
                ' every matching row is handled.
                If JikuHyoji = 2 And SinData(Loop2, 0) = 1 And SinData(Loop2, 9) = XTori Then
                    For Itiji = 1 To LineCount
                        If CadData(Itiji, 0) = 8 And _
                           CadData(Itiji, 1) >= SinData(Loop2, 1) - SakuzuGosa And _
                           CadData(Itiji, 1) <= SinData(Loop2, 1) + SakuzuGosa Then
                            ' Per-point flag reset, as above.
                            Hyoujiflg = 0
                            Itiflg = 0
                            Band = 0
                            ' The endpoint matching is identical to the X case because it compares
                            ' full two-dimensional points.
                            For i = 1 To LineCount
                                'PEN Yellow OK
                                If CadData(i, 8) = 1 And _
                                   (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And _
                                   CadData(i, 1) >= CadData(Itiji, 1) - SakuzuGosa And _
                                   CadData(i, 1) <= CadData(Itiji, 1) + SakuzuGosa And _
                                   CadData(i, 2) >= CadData(Itiji, 2) - SakuzuGosa And _
                                   CadData(i, 2) <= CadData(Itiji, 2) + SakuzuGosa Then
                                    ' Band 1 touch by a start point.
                                    Hyoujiflg = 1

                                    'PEN Yellow OK
                                ElseIf CadData(i, 8) = 1 And _
                                       (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And _
                                       CadData(i, 3) >= CadData(Itiji, 1) - SakuzuGosa And _
                                       CadData(i, 3) <= CadData(Itiji, 1) + SakuzuGosa And _
                                       CadData(i, 4) >= CadData(Itiji, 2) - SakuzuGosa And _
                                       CadData(i, 4) <= CadData(Itiji, 2) + SakuzuGosa Then
                                    ' Band 1 touch by an end point.
                                    Hyoujiflg = 1

                                ElseIf CadData(i, 8) = 1 And CadData(i, 0) = 6 And _
                                CadData(i, 1) >= CadData(Itiji, 1) - SakuzuGosa And _
                                CadData(i, 1) <= CadData(Itiji, 1) + SakuzuGosa And _
                                CadData(i, 2) >= CadData(Itiji, 2) - SakuzuGosa And _
                                CadData(i, 2) <= CadData(Itiji, 2) + SakuzuGosa Then
                                    ' Band 1 touch by a type 6 start point.
                                    Hyoujiflg = 1

                                End If


                                'PEN Redd OK
                                If CadData(i, 8) = 2 And _
                                   (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And _
                                   CadData(i, 1) >= CadData(Itiji, 1) - SakuzuGosa And _
                                   CadData(i, 1) <= CadData(Itiji, 1) + SakuzuGosa And _
                                   CadData(i, 2) >= CadData(Itiji, 2) - SakuzuGosa And _
                                   CadData(i, 2) <= CadData(Itiji, 2) + SakuzuGosa Then
                                    ' Band 2 touch by a start point.
                                    Itiflg = 1

                                ElseIf CadData(i, 8) = 2 And _
                                       (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And _
                                       CadData(i, 3) >= CadData(Itiji, 1) - SakuzuGosa And _
                                       CadData(i, 3) <= CadData(Itiji, 1) + SakuzuGosa And _
                                       CadData(i, 4) >= CadData(Itiji, 2) - SakuzuGosa And _
                                       CadData(i, 4) <= CadData(Itiji, 2) + SakuzuGosa Then
                                    ' Band 2 touch by an end point.
                                    Itiflg = 1

                                ElseIf CadData(i, 8) = 2 And CadData(i, 0) = 6 And _
                                CadData(i, 1) >= CadData(Itiji, 1) - SakuzuGosa And _
                                CadData(i, 1) <= CadData(Itiji, 1) + SakuzuGosa And _
                                CadData(i, 2) >= CadData(Itiji, 2) - SakuzuGosa And _
                                CadData(i, 2) <= CadData(Itiji, 2) + SakuzuGosa Then
                                    ' Band 2 touch by a type 6 start point.
                                    Itiflg = 1

                                End If


                                'PEN Midori
                                If CadData(i, 8) = 3 And _
                                   (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And _
                                   CadData(i, 1) >= CadData(Itiji, 1) - SakuzuGosa And _
                                   CadData(i, 1) <= CadData(Itiji, 1) + SakuzuGosa And _
                                   CadData(i, 2) >= CadData(Itiji, 2) - SakuzuGosa And _
                                   CadData(i, 2) <= CadData(Itiji, 2) + SakuzuGosa Then
                                    ' Band 3 touch by a start point.
                                    Band = 1

                                ElseIf CadData(i, 8) = 3 And _
                                       (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And _
                                       CadData(i, 3) >= CadData(Itiji, 1) - SakuzuGosa And _
                                       CadData(i, 3) <= CadData(Itiji, 1) + SakuzuGosa And _
                                       CadData(i, 4) >= CadData(Itiji, 2) - SakuzuGosa And _
                                       CadData(i, 4) <= CadData(Itiji, 2) + SakuzuGosa Then
                                    ' Band 3 touch by an end point.
                                    Band = 1

                                ElseIf CadData(i, 8) = 3 And CadData(i, 0) = 6 And _
                                CadData(i, 1) >= CadData(Itiji, 1) - SakuzuGosa And _
                                CadData(i, 1) <= CadData(Itiji, 1) + SakuzuGosa And _
                                CadData(i, 2) >= CadData(Itiji, 2) - SakuzuGosa And _
                                CadData(i, 2) <= CadData(Itiji, 2) + SakuzuGosa Then
                                    ' Band 3 touch by a type 6 start point.
                                    Band = 1

                                End If
                            Next i

                            ' Same Kaidate decision table as the X case, with the bar centred on
                            ' the point's Y.
                            If Kaidate = 1 And Hyoujiflg = 1 And Itiflg = 1 Then
                                If BrushRed Is Nothing Then BrushRed = New System.Drawing.SolidBrush _
                                (System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                                Rec.X = Int(Val(CadData(Itiji, 2))) - 60
                                Rec.Y = 500
                                Rec.Width = 120
                                Rec.Height = 5500
                                gSub.FillRectangle(BrushRed, Rec)

                            ElseIf Kaidate = 1 And Hyoujiflg = 0 And Itiflg = 1 Then
                                If BrushRed Is Nothing Then BrushRed = New System.Drawing.SolidBrush _
                                (System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                                ' Band 2 only under Kaidate 1: 3000 to 6000.
                                Rec.X = Int(Val(CadData(Itiji, 2))) - 60
                                Rec.Y = 3000
                                Rec.Width = 120
                                Rec.Height = 3000
                                gSub.FillRectangle(BrushRed, Rec)

                            ElseIf Kaidate = 1 And Hyoujiflg = 1 And Itiflg = 0 Then
                                If BrushRed Is Nothing Then BrushRed = New System.Drawing.SolidBrush _
                                (System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                                ' Band 1 only under Kaidate 1: 500 to 3300.
                                Rec.X = Int(Val(CadData(Itiji, 2))) - 60
                                Rec.Y = 500
                                Rec.Width = 120
                                Rec.Height = 2800
                                gSub.FillRectangle(BrushRed, Rec)

                            ElseIf Kaidate = 2 And Hyoujiflg = 1 And Itiflg = 1 And Band = 1 Then
                                If BrushRed Is Nothing Then BrushRed = New System.Drawing.SolidBrush _
                                (System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                                ' All three bands under Kaidate 2: 500 to 9000.
                                Rec.X = Int(Val(CadData(Itiji, 2))) - 60
                                Rec.Y = 500
                                Rec.Width = 120
                                Rec.Height = 8500
                                gSub.FillRectangle(BrushRed, Rec)

                            ElseIf Kaidate = 2 And Hyoujiflg = 0 And Itiflg = 1 And Band = 1 Then
                                If BrushRed Is Nothing Then BrushRed = New System.Drawing.SolidBrush _
                               (System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                                ' Bands 2 and 3 under Kaidate 2: 3000 to 9000.
                                Rec.X = Int(Val(CadData(Itiji, 2))) - 60
                                Rec.Y = 3000
                                Rec.Width = 120
                                Rec.Height = 6000
                                gSub.FillRectangle(BrushRed, Rec)

                            ElseIf Kaidate = 2 And Hyoujiflg = 1 And Itiflg = 1 And Band = 0 Then
                                If BrushRed Is Nothing Then BrushRed = New System.Drawing.SolidBrush _
                               (System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                                ' Bands 1 and 2 under Kaidate 2: 500 to 6000.
                                Rec.X = Int(Val(CadData(Itiji, 2))) - 60
                                Rec.Y = 500
                                Rec.Width = 120
                                Rec.Height = 5500
                                gSub.FillRectangle(BrushRed, Rec)

                            ElseIf Kaidate = 2 And Hyoujiflg = 1 And Itiflg = 0 And Band = 1 Then
                                If BrushRed Is Nothing Then BrushRed = New System.Drawing.SolidBrush _
                               (System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                                ' Bands 1 and 3 under Kaidate 2: two pieces, 500 to 3300 and 6000
                                ' to 9000.
                                Rec.X = Int(Val(CadData(Itiji, 2))) - 60
                                Rec.Y = 500
                                Rec.Width = 120
                                Rec.Height = 2800
                                gSub.FillRectangle(BrushRed, Rec)
                                Rec.Y = 6000
                                Rec.Height = 3000
                                gSub.FillRectangle(BrushRed, Rec)
                            End If
                        End If
                    Next Itiji
                End If
            End If
        Next Loop2
        ' The red brush is released and set to Nothing so the Is Nothing checks in the next pass
        ' build a fresh brush in the outline colour. If only Dispose were called, the next pass
        ' would find a non-Nothing brush and fill with a disposed object.
        If BrushRed IsNot Nothing Then BrushRed.Dispose()
        BrushRed = Nothing
        ' Third pass, over type 9 entries on the row. Each gets a 120-wide filled bar in the band
        ' given by its column 8, drawn in the same colour as the first-pass outlines.
        For Loop2 = 1 To SinCount
            If JikuHyoji = 1 And SinData(Loop2, 0) = 2 And SinData(Loop2, 9) = YTori Then
                For Itiji = 1 To LineCount
                    ' Band 1: the fill spans 500 to 3000, the same height as band 1 outlines. Only
                    ' the start point's Y is tested against the row.
                    If CadData(Itiji, 0) = 9 And _
                    CadData(Itiji, 8) = 1 And _
                    CadData(Itiji, 2) >= SinData(Loop2, 2) - SakuzuGosa And _
                    CadData(Itiji, 2) <= SinData(Loop2, 2) + SakuzuGosa Then

                        ' The brush is recreated here in the outline colour after the reset above.
                        If BrushRed Is Nothing Then BrushRed = New System.Drawing.SolidBrush _
                                        (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                        Rec.X = Int(Val(CadData(Itiji, 1))) - 60
                        Rec.Y = 500
                        Rec.Width = 120
                        Rec.Height = 2500
                        gSub.FillRectangle(BrushRed, Rec)
                    Else
                        ' Band 2: the fill spans 3300 to 6000.
                        If CadData(Itiji, 0) = 9 And _
                        CadData(Itiji, 8) = 2 And _
                        CadData(Itiji, 2) >= SinData(Loop2, 2) - SakuzuGosa And _
                        CadData(Itiji, 2) <= SinData(Loop2, 2) + SakuzuGosa Then

                            If BrushRed Is Nothing Then BrushRed = New System.Drawing.SolidBrush _
                                       (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                            Rec.X = Int(Val(CadData(Itiji, 1))) - 60
                            Rec.Y = 3300
                            Rec.Width = 120
                            Rec.Height = 2700
                            gSub.FillRectangle(BrushRed, Rec)
                        Else
                            ' Band 3: the fill spans 6300 to 9000. Any other column 8 value draws
                            ' nothing.
                            If CadData(Itiji, 0) = 9 And _
                            CadData(Itiji, 8) = 3 And _
                            CadData(Itiji, 2) >= SinData(Loop2, 2) - SakuzuGosa And _
                            CadData(Itiji, 2) <= SinData(Loop2, 2) + SakuzuGosa Then

                                If BrushRed Is Nothing Then BrushRed = New System.Drawing.SolidBrush _
                                      (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                Rec.X = Int(Val(CadData(Itiji, 1))) - 60
                                Rec.Y = 6300
                                Rec.Width = 120
                                Rec.Height = 2700
                                gSub.FillRectangle(BrushRed, Rec)
                            End If
                        End If
                    End If
                Next Itiji
                ' Only the first matching row is used in the X-positioned orientation, matching
                ' the earlier passes.
                Exit For
            Else
                ' Mirror for JikuHyoji 2. The start X is tested against the row's column 1, and
                ' the fill is centred on the start Y.
                If JikuHyoji = 2 And SinData(Loop2, 0) = 1 And SinData(Loop2, 9) = XTori Then
                    For Itiji = 1 To LineCount
                        If CadData(Itiji, 0) = 9 And _
                            CadData(Itiji, 8) = 1 And _
                        CadData(Itiji, 1) >= SinData(Loop2, 1) - SakuzuGosa And _
                        CadData(Itiji, 1) <= SinData(Loop2, 1) + SakuzuGosa Then

                            If BrushRed Is Nothing Then BrushRed = New System.Drawing.SolidBrush _
                                       (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                            ' Band 1 fill centred on the Y coordinate.
                            Rec.X = Int(Val(CadData(Itiji, 2))) - 60
                            Rec.Y = 500
                            Rec.Width = 120
                            Rec.Height = 2500
                            gSub.FillRectangle(BrushRed, Rec)
                        Else
                            If CadData(Itiji, 0) = 9 And _
                            CadData(Itiji, 8) = 2 And _
                            CadData(Itiji, 1) >= SinData(Loop2, 1) - SakuzuGosa And _
                            CadData(Itiji, 1) <= SinData(Loop2, 1) + SakuzuGosa Then

                                If BrushRed Is Nothing Then BrushRed = New System.Drawing.SolidBrush _
                                           (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                ' Band 2 fill centred on the Y coordinate.
                                Rec.X = Int(Val(CadData(Itiji, 2))) - 60
                                Rec.Y = 3300
                                Rec.Width = 120
                                Rec.Height = 2700
                                gSub.FillRectangle(BrushRed, Rec)

                            Else
                                If CadData(Itiji, 0) = 9 And _
                                    CadData(Itiji, 8) = 3 And _
                                CadData(Itiji, 1) >= SinData(Loop2, 1) - SakuzuGosa And _
                                CadData(Itiji, 1) <= SinData(Loop2, 1) + SakuzuGosa Then
                                    If BrushRed Is Nothing Then BrushRed = New System.Drawing.SolidBrush _
                                               (System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                    ' Band 3 fill centred on the Y coordinate.
                                    Rec.X = Int(Val(CadData(Itiji, 2))) - 60
                                    Rec.Y = 6300
                                    Rec.Width = 120
                                    Rec.Height = 2700
                                    gSub.FillRectangle(BrushRed, Rec)
                                End If
                            End If
                        End If
                    Next Itiji
                End If
            End If
        Next Loop2
        ' Either object may still be Nothing if no outline or type 9 bar was drawn, hence the
        ' checks before Dispose.
        If PenMidori IsNot Nothing Then PenMidori.Dispose()
        If BrushRed IsNot Nothing Then BrushRed.Dispose()
    End Sub
End Class
