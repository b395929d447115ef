' Draws one floor's overlay onto the supplied Graphics by reading CadData rows 1 to LineCount,
' choosing shapes by the type code in column 0 and the floor in column 8. Rows on the floor below
' MMkai are drawn first in gray, followed by type-8 circles and type-9 squares. Rows on floor
' MMkai are then drawn red or blue, depending on what TyokkaKabeHantei and TyokkaHasiraHantei
' leave in TyokkaZahyo(0). TaiShindanKOHO = 3 turns segments into outlined 150-wide bands laid
' over white lines, and drops the gray type-6 and type-9 markers and the final red/blue point
' pass. Later passes paint over earlier ones, so the pass order decides what stays visible.
Imports System.Drawing.Printing
Imports System.Math

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Coordinates from CadData columns 1–4 are used directly as drawing units, so every size below
    ''' (75 half-band, 80 and 100 half-squares, 250 radius, 280 half-square) is in those same units.
    ''' </summary>
    Private Sub 直下壁柱作図(ByVal g As System.Drawing.Graphics)
        Dim Ko As Integer
        ' LP(1..4) hold the current row's coordinates as Single, and LP(5) and LP(6) hold the
        ' perpendicular offset for slanted bands. Index 0 is not used.
        Dim LP(6) As Single
        Dim Bpen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Bbrush3 As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim InsTFLAG As Integer
        Dim no As Integer
        Dim rana As Rectangle
        Dim kyori, ag, bg As Object
        Dim L As Integer
        Dim Scale As Single

        Scale = 9.0

        ' Rows are indexed from 1, so an empty table has nothing to draw.
        If LineCount = 0 Then Exit Sub
        ' The circle and square passes further down only set Width, so they draw with whatever pen
        ' Bpen holds by then: this gray one or a gray band pen.
        Bpen = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
        Bbrush3 = New SolidBrush(ColorTranslator.FromOle(RGB(100, 100, 100)))

        '-----4/11 UP

        If TaiShindanKOHO = 3 Then
            ' Lower-floor type-4 rows with column 20 equal to 0 first get a white 20-wide line,
            ' which the gray band in the next loop then outlines.
            For Ko = 1 To LineCount
                If CadData(Ko, 8) = MMkai - 1 And CadData(Ko, 0) = 4 And CadData(Ko, 20) = 0 Then
                    Bpen = New Pen(Brushes.White)
                    Bpen.Width = 20
                    For L = 1 To 4
                        LP(L) = CSng(Val(CadData(Ko, L)))
                    Next
                    g.DrawLine(Bpen, LP(1), LP(2), LP(3), LP(4))
                End If
            Next
        End If

        For Ko = 1 To LineCount

            If CadData(Ko, 8) = MMkai - 1 And CadData(Ko, 0) = 4 And CadData(Ko, 20) = 0 Then
                If TaiShindanKOHO = 3 Then
                    Bpen = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                    Bpen.Width = 40

                    ' For a vertical segment, the band is a rectangle 150 wide centred on x,
                    ' starting at the smaller y. Int drops any fraction of the length.
                    If CadData(Ko, 1) = CadData(Ko, 3) Then
                        rana.X = Val(CadData(Ko, 1)) - 75
                        rana.Y = Min(Val(CadData(Ko, 2)), Val(CadData(Ko, 4)))
                        rana.Width = 150
                        rana.Height = Int(Abs(Val(CadData(Ko, 2)) - Val(CadData(Ko, 4))))
                        g.DrawRectangle(Bpen, rana)
                    ElseIf CadData(Ko, 2) = CadData(Ko, 4) Then
                        rana.X = Min(Val(CadData(Ko, 1)), Val(CadData(Ko, 3)))
                        rana.Y = Val(CadData(Ko, 2)) - 75
                        rana.Width = Int(Abs(Val(CadData(Ko, 1)) - Val(CadData(Ko, 3))))
                        rana.Height = 150
                        g.DrawRectangle(Bpen, rana)


                    Else

                        ' For a slanted segment, ag scales (kyori, bg) to length 75, and (LP(6),
                        ' -LP(5)) is that vector turned a quarter turn, so the four lines enclose
                        ' a 150-wide band. Example: (0,0)-(300,400) gives kyori -300, bg -400, ag
                        ' 0.15, LP(5) -45 and LP(6) -60. The long sides then run from (-60,45) to
                        ' (240,445) and from (60,-45) to (360,355).
                        kyori = Val(CadData(Ko, 1)) - Val(CadData(Ko, 3))
                        bg = Val(CadData(Ko, 2)) - Val(CadData(Ko, 4))
                        ag = 75 / Sqrt((kyori ^ 2 + bg ^ 2))
                        For L = 1 To 4
                            LP(L) = CSng(Val(CadData(Ko, L)))
                        Next
                        LP(5) = kyori * ag
                        LP(6) = bg * ag
                        g.DrawLine(Bpen, LP(1) + LP(6), LP(2) - LP(5), LP(3) + LP(6), LP(4) - LP(5))
                        g.DrawLine(Bpen, LP(1) - LP(6), LP(2) + LP(5), LP(3) - LP(6), LP(4) + LP(5))
                        g.DrawLine(Bpen, LP(1) + LP(6), LP(2) - LP(5), LP(1) - LP(6), LP(2) + LP(5))
                        g.DrawLine(Bpen, LP(3) + LP(6), LP(4) - LP(5), LP(3) - LP(6), LP(4) + LP(5))
                    End If
                Else
                    ' Outside mode 3, the segment is an 80-wide gray line capped by 160-square
                    ' fills centred on each end.
                    For L = 1 To 4
                        LP(L) = CSng(Val(CadData(Ko, L)))
                    Next
                    Bpen.Width = 80
                    g.DrawLine(Bpen, LP(1), LP(2), LP(3), LP(4))
                    g.FillRectangle(Bbrush3, LP(1) - 80, LP(2) - 80, 160, 160)
                    g.FillRectangle(Bbrush3, LP(3) - 80, LP(4) - 80, 160, 160)
                End If

            ElseIf CadData(Ko, 8) = MMkai - 1 And CadData(Ko, 0) = 6 Then
                ' Type-6 rows are single points taken from columns 1 and 2, and mode 3 leaves them
                ' out.
                If TaiShindanKOHO = 3 Then Continue For
                For L = 1 To 2
                    LP(L) = CSng(Val(CadData(Ko, L)))
                Next
                g.FillRectangle(Bbrush3, LP(1) - 80, LP(2) - 80, 160, 160)
            End If
        Next

        For Ko = 1 To LineCount

            ' Type-8 rows are taken from every floor, because column 8 is not checked here.
            If CadData(Ko, 0) = 8 Then

                ' On MMkai 3, the circle is drawn only when some floor-3 type-4 start or end
                ' point, or some type-6 point, lies within SakuzuGosa of it on both axes. For
                ' example, with SakuzuGosa 10 a marker at (1000,2000) matches a start at
                ' (1005,1996). The scan does not stop at the first match; InsTFLAG simply stays 1.
                ' On other floors, every type-8 row gets its circle.
                If MMkai = 3 Then


                    InsTFLAG = 0
                    For no = 1 To LineCount

                        If CadData(no, 8) = 3 And CadData(no, 0) = 4 _
                         And CadData(no, 1) >= CadData(Ko, 1) - SakuzuGosa _
                         And CadData(no, 1) <= CadData(Ko, 1) + SakuzuGosa _
                         And CadData(no, 2) >= CadData(Ko, 2) - SakuzuGosa _
                         And CadData(no, 2) <= CadData(Ko, 2) + SakuzuGosa Then
                            InsTFLAG = 1

                        ElseIf CadData(no, 8) = 3 And CadData(no, 0) = 4 _
                         And CadData(no, 3) >= CadData(Ko, 1) - SakuzuGosa _
                         And CadData(no, 3) <= CadData(Ko, 1) + SakuzuGosa _
                         And CadData(no, 4) >= CadData(Ko, 2) - SakuzuGosa _
                         And CadData(no, 4) <= CadData(Ko, 2) + SakuzuGosa Then
                            InsTFLAG = 1

                        ElseIf CadData(no, 8) = 3 And CadData(no, 0) = 6 _
                         And CadData(no, 1) >= CadData(Ko, 1) - SakuzuGosa _
                         And CadData(no, 1) <= CadData(Ko, 1) + SakuzuGosa _
                         And CadData(no, 2) >= CadData(Ko, 2) - SakuzuGosa _
                         And CadData(no, 2) <= CadData(Ko, 2) + SakuzuGosa Then
                            InsTFLAG = 1

                        End If
                    Next

                    If InsTFLAG = 1 Then

                        For L = 1 To 2
                            LP(L) = CSng(Val(CadData(Ko, L)))
                        Next

                        Bpen.Width = 20

                        ' Draws a circle of radius 250 centred on the point.
                        g.DrawEllipse(Bpen, LP(1) - 250, LP(2) - 250, 500, 500)

                    End If


                Else

                    For L = 1 To 2
                        LP(L) = CSng(Val(CadData(Ko, L)))
                    Next

                    Bpen.Width = 20


                    g.DrawEllipse(Bpen, LP(1) - 250, LP(2) - 250, 500, 500)

                End If


            End If

        Next

        ' Type-9 rows on the floor below get a 560-square outline centred on the point, and only
        ' outside mode 3.
        If TaiShindanKOHO <> 3 Then

            For Ko = 1 To LineCount

                If CadData(Ko, 8) = MMkai - 1 And CadData(Ko, 0) = 9 Then

                    For L = 1 To 2
                        LP(L) = CSng(Val(CadData(Ko, L)))
                    Next
                    Bpen.Width = 20
                    g.DrawRectangle(Bpen, LP(1) - 280, LP(2) - 280, 560, 560)
                End If

            Next

        End If



        '---------4/11 END

        If TaiShindanKOHO = 3 Then
            For Ko = 1 To LineCount

                ' Current-floor segments get the same white underline as the lower floor, before
                ' their coloured band is drawn.
                If CadData(Ko, 8) = MMkai And CadData(Ko, 0) = 4 And CadData(Ko, 20) = 0 Then
                    Bpen = New Pen(Brushes.White)
                    Bpen.Width = 20
                    For L = 1 To 4
                        LP(L) = CSng(Val(CadData(Ko, L)))
                    Next
                    g.DrawLine(Bpen, LP(1), LP(2), LP(3), LP(4))


                End If
            Next
        End If


        '直下壁柱のみ・・直下壁柱で判断する
        For Ko = 1 To LineCount

            If CadData(Ko, 8) = MMkai And CadData(Ko, 0) = 4 And CadData(Ko, 20) = 0 Then
                ' TyokkaZahyo carries the segment into TyokkaKabeHantei. Index 0 starts at 0 and
                ' index 5 is the floor. Indices 1–4 hold the endpoints, ordered so the first has
                ' the smaller x for a horizontal segment or the smaller y for a vertical one; for
                ' example, (500,100)-(200,100) is stored as 200,100,500,100.
                TyokkaZahyo(0) = 0 '0は直下壁       '(1)直下耐震壁を探す　20100120
                TyokkaZahyo(5) = MMkai

                If CadData(Ko, 2) = CadData(Ko, 4) And CadData(Ko, 1) < CadData(Ko, 3) Then
                    TyokkaZahyo(1) = CadData(Ko, 1)
                    TyokkaZahyo(2) = CadData(Ko, 2)
                    TyokkaZahyo(3) = CadData(Ko, 3)
                    TyokkaZahyo(4) = CadData(Ko, 4)
                ElseIf CadData(Ko, 2) = CadData(Ko, 4) And CadData(Ko, 3) < CadData(Ko, 1) Then
                    TyokkaZahyo(1) = CadData(Ko, 3)
                    TyokkaZahyo(2) = CadData(Ko, 4)
                    TyokkaZahyo(3) = CadData(Ko, 1)
                    TyokkaZahyo(4) = CadData(Ko, 2)
                ElseIf CadData(Ko, 1) = CadData(Ko, 3) And CadData(Ko, 2) < CadData(Ko, 4) Then
                    TyokkaZahyo(1) = CadData(Ko, 1)
                    TyokkaZahyo(2) = CadData(Ko, 2)
                    TyokkaZahyo(3) = CadData(Ko, 3)
                    TyokkaZahyo(4) = CadData(Ko, 4)
                ElseIf CadData(Ko, 1) = CadData(Ko, 3) And CadData(Ko, 4) < CadData(Ko, 2) Then
                    TyokkaZahyo(1) = CadData(Ko, 3)
                    TyokkaZahyo(2) = CadData(Ko, 4)
                    TyokkaZahyo(3) = CadData(Ko, 1)
                    TyokkaZahyo(4) = CadData(Ko, 2)
                Else
                    ' Slanted segments skip the check, so TyokkaZahyo(0) stays 0 and they are
                    ' drawn red.
                    GoTo wkp
                End If
                TyokkaKabeHantei()
wkp:

                ' The band is red when TyokkaZahyo(0) is still 0 after the check, and blue when
                ' TyokkaKabeHantei changed it.
                If TyokkaZahyo(0) = 0 Then Bpen = New Pen(Brushes.Red) Else Bpen = New Pen(Brushes.Blue)
                If TaiShindanKOHO = 3 Then
                    Bpen.Width = 40
                    If CadData(Ko, 1) = CadData(Ko, 3) Then
                        rana.X = Val(CadData(Ko, 1)) - 75
                        rana.Y = Min(Val(CadData(Ko, 2)), Val(CadData(Ko, 4)))
                        rana.Width = 150
                        rana.Height = Int(Abs(Val(CadData(Ko, 2)) - Val(CadData(Ko, 4))))
                        g.DrawRectangle(Bpen, rana)
                    ElseIf CadData(Ko, 2) = CadData(Ko, 4) Then
                        rana.X = Min(Val(CadData(Ko, 1)), Val(CadData(Ko, 3)))
                        rana.Y = Val(CadData(Ko, 2)) - 75
                        rana.Width = Int(Abs(Val(CadData(Ko, 1)) - Val(CadData(Ko, 3))))
                        rana.Height = 150
                        g.DrawRectangle(Bpen, rana)
                    Else

                        kyori = Val(CadData(Ko, 1)) - Val(CadData(Ko, 3))
                        bg = Val(CadData(Ko, 2)) - Val(CadData(Ko, 4))
                        ag = 75 / Sqrt((kyori ^ 2 + bg ^ 2))
                        For L = 1 To 4

                            LP(L) = CSng(Val(CadData(Ko, L)))
                        Next
                        LP(5) = kyori * ag
                        LP(6) = bg * ag
                        g.DrawLine(Bpen, LP(1) + LP(6), LP(2) - LP(5), LP(3) + LP(6), LP(4) - LP(5))
                        g.DrawLine(Bpen, LP(1) - LP(6), LP(2) + LP(5), LP(3) - LP(6), LP(4) + LP(5))
                        g.DrawLine(Bpen, LP(1) + LP(6), LP(2) - LP(5), LP(1) - LP(6), LP(2) + LP(5))
                        g.DrawLine(Bpen, LP(3) + LP(6), LP(4) - LP(5), LP(3) - LP(6), LP(4) + LP(5))
                    End If
                Else
                    ' Outside mode 3, the segment is a 100-wide coloured line without end squares;
                    ' the coloured squares come from the final pass.
                    Bpen.Width = 100
                    For L = 1 To 4

                        LP(L) = CSng(Val(CadData(Ko, L)))
                    Next
                    g.DrawLine(Bpen, LP(1), LP(2), LP(3), LP(4))
                End If

            End If

        Next


        If TaiShindanKOHO = 3 Then

            ' Mode 3 ends here, so no coloured point squares are drawn.
            GoTo skp

        End If

        For Ko = 1 To LineCount

            ' For the first point of each type-4 or type-6 row, TyokkaZahyo(1–2) hold the point
            ' and indices 3–4 are zeroed before TyokkaHasiraHantei runs. The 200-square fill is
            ' red if index 0 stays 0, and blue otherwise.
            If CadData(Ko, 8) = MMkai And (CadData(Ko, 0) = 4 Or CadData(Ko, 0) = 6) Then
                TyokkaZahyo(0) = 0 '0は直下壁       '(1)直下耐震壁を探す　20100120
                TyokkaZahyo(5) = MMkai
                TyokkaZahyo(1) = CadData(Ko, 1)
                TyokkaZahyo(2) = CadData(Ko, 2)
                TyokkaZahyo(3) = 0
                TyokkaZahyo(4) = 0
                TyokkaHasiraHantei()
                If TyokkaZahyo(0) = 0 Then
                    Bbrush3 = New SolidBrush(Color.Red)
                Else
                    Bbrush3 = New SolidBrush(Color.Blue)
                End If

                For L = 1 To 2
                    LP(L) = CSng(Val(CadData(Ko, L)))
                Next

                g.FillRectangle(Bbrush3, LP(1) - 100, LP(2) - 100, 200, 200)

            End If

            '20101118 開口付柱を判定して同じ
            If CadData(Ko, 8) = MMkai And CadData(Ko, 0) = 4 Then
                ' Type-4 rows also get their end point (columns 3 and 4) checked the same way, so
                ' each segment ends up with a square at both ends.
                TyokkaZahyo(0) = 0 '0は直下壁       '(1)直下耐震壁を探す　20100120
                TyokkaZahyo(5) = MMkai
                TyokkaZahyo(1) = CadData(Ko, 3)
                TyokkaZahyo(2) = CadData(Ko, 4)
                TyokkaZahyo(3) = 0
                TyokkaZahyo(4) = 0
                TyokkaHasiraHantei()
                If TyokkaZahyo(0) = 0 Then
                    Bbrush3 = New SolidBrush(Color.Red)
                Else
                    Bbrush3 = New SolidBrush(Color.Blue)
                End If

                For L = 1 To 2
                    ' Int rounds the end point down to a whole number, unlike the CSng used for
                    ' the start point, so 1234.7 is drawn at 1234.
                    LP(L) = Int(Val(CadData(Ko, L + 2)))
                Next

                g.FillRectangle(Bbrush3, LP(1) - 100, LP(2) - 100, 200, 200)

            End If
        Next
skp:

    End Sub

End Class
