' Finds which four-cornered shape on the current Kaisu contains the point (WX, WY), then selects
' it and draws it. Rows of CadData that share a column-9 group number supply the corners in row
' order. For each group, a long horizontal line at WY is intersected with the four edges, and the
' group is hit when WX lies strictly between the first two crossings. On the first hit, the group
' is recorded. With WorkStyle 6 it goes into SentakuKaku4Count; otherwise its rows are moved from
' CadData into ItijiData and cleared. The shape is then drawn according to WorkStyle and row type,
' ItijiDataCount becomes 4 and the search stops. With no hit, SentakuKaku4Count and ItijiDataCount
' are reset to 0.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub YukaEriaSerch4()

        ' Coefficients of the scan line (A1, B1, C1) and of the current edge (A2, B2, C2), each in
        ' the form A*x + B*y + C = 0, solved together by Cramer's rule.
        Dim A1 As Double, B1 As Double, C1 As Double, A2 As Double, B2 As Double, C2 As Double
        Dim mDet As Double, dX1 As Double, dY1 As Double, dX2 As Double, dY2 As Double
        ' X and Y of the crossings found so far for one row. Two slots are enough because the edge
        ' loop always leaves once the second crossing is stored.
        Dim Ikisaki() As Double = New Double(1) {}
        Dim Motomoto() As Double = New Double(1) {}

        Dim PX1 As Double = 0, PY1 As Double = 0, PX2 As Double = 0, PY2 As Double = 0
        Dim PX3 As Double = 0, PY3 As Double = 0, PX4 As Double = 0, PY4 As Double = 0

        ' Smallest determinant still treated as a real crossing. Below it the edge runs parallel
        ' to the scan line and is skipped.
        Dim Kaku_X As Double = 0.000001

        ' Slots 0 to 3 hold the corners in row order. Slot 4 repeats corner 0 so that edge 3
        ' closes the shape. Slot 5 is scratch space for the current intersection point.
        Dim MmX() As Single = New Single(5) {}
        Dim MmY() As Single = New Single(5) {}

        Dim c As Integer
        Dim CenTenCount As Integer
        Dim SentakuJyouken As Integer
        Dim SentakuKaku As Object

        Dim MojiStyle As Integer

        MojiStyle = 250
        ' The label size is 250 units at scaleFactor 0.04 or less and shrinks in inverse
        ' proportion above that. For example, 0.08 gives Fix(10 / 0.08) = 125. Above
        ' scaleFactor 10 it is held at 1, since the Font constructor rejects a size of 0.
        If scaleFactor > 0.04 Then
            MojiStyle = Math.Max(1, Fix(MojiStyle * 0.04 / scaleFactor))
        End If

        Dim fa As New System.Drawing.Font("ＭＳ ゴシック", MojiStyle, System.Drawing.FontStyle.Regular)

        Dim sf As New System.Drawing.StringFormat

        Dim sizes As System.Drawing.SizeF

        ' These starting points are replaced before any drawing call reads the array.
        Dim pointsAA() As Point = {New Point(-3000, -3000), New Point(-1000, -3000), New Point(-2500, -500)}

        Dim myPen As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim myBrush As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))

        Dim LineDataA4(4) As Integer
        Dim LineDataE4(4) As Integer

        ' Ends up as the type code (2, 10 or 21) of the latest qualifying row. Because of the row
        ' filter, this is 2 when WorkSentakuSyile is 0, 21 when it is 10, and 10 when it is 6.
        Dim GbnAll As Object

        Dim rXX As Single, rYY As Single

        PX1 = 0
        PX2 = 0
        PY1 = 0
        PY2 = 0
        GbnAll = 0

        ' Cleared before the search and set True only on a hit with WorkStyle 4, 5 or 6.
        SentakuZumiChk = False

        If LineCount <> 0 And Kaku4Count <> 0 Then
            For kkk As Integer = 1 To Kaku4Count
                ' Counts the qualifying rows of group kkk. The first three rows only supply
                ' corners.
                c = 0
                For l As Integer = 1 To LineCount
                    ' A row qualifies when its column 9 equals the group number, its column 8
                    ' equals Kaisu and its column 11 is nonzero. Its type in column 0 must also
                    ' match WorkSentakuSyile: 0 requires 2, 10 requires 21 and 6 requires 10.
                    If Val(CadData(l, 9)) = kkk And Val(CadData(l, 8)) = Kaisu And ((WorkSentakuSyile = 0 And Val(CadData(l, 0)) = 2) Or (WorkSentakuSyile = 10 And Val(CadData(l, 0)) = 21) Or (WorkSentakuSyile = 6 And Val(CadData(l, 0)) = 10)) And Val(CadData(l, 11)) <> 0 Then
                        c = c + 1

                        ' The first corner is also copied into slot 4, so edge kak = 3 runs from
                        ' corner 3 back to corner 0.
                        If c = 1 Then
                            MmX(0) = Val(CadData(l, 1))
                            MmY(0) = Val(CadData(l, 2))
                            MmX(4) = Val(CadData(l, 1))
                            MmY(4) = Val(CadData(l, 2))

                        ElseIf c = 2 Then

                            MmX(1) = Val(CadData(l, 1))   'X2
                            MmY(1) = Val(CadData(l, 2))   'Y2

                        ElseIf c = 3 Then

                            MmX(2) = Val(CadData(l, 1))   'X3
                            MmY(2) = Val(CadData(l, 2))   'Y3

                        Else

                            ' Every row from the fourth on runs the full test below. Corner 3
                            ' stays the fourth row's point, while Situmei, SitumeiHyoji and
                            ' YukaZokuSei come from the current row.
                            If c = 4 Then
                                MmX(3) = Val(CadData(l, 1))   'X4
                                MmY(3) = Val(CadData(l, 2))   'Y4
                            End If

                            If Val(CadData(l, 0)) = 2 Then
                                Situmei = CadData(l, 5)
                                GbnAll = 2
                            End If

                            If Val(CadData(l, 0)) = 10 Then
                                ' Type 10 rows show a number with three decimals, for example 2.5
                                ' becomes "2.500".
                                Situmei = Format(Val(CadData(l, 5)), "0.000")
                                GbnAll = 10
                            End If

                            If Val(CadData(l, 0)) = 21 Then
                                Situmei = CadData(l, 5)
                                GbnAll = 21
                            End If

                            SitumeiHyoji = CadData(l, 14)
                            YukaZokuSei = CadData(l, 15)

                            ' The scan line is horizontal at height WY and spans x from -100000 to
                            ' 100000. This gives A1 = 0, B1 = 200000 and C1 = -200000 * WY.
                            PX1 = -100000
                            PY1 = WY

                            PX2 = 100000
                            PY2 = WY

                            dX1 = PX2 - PX1
                            dY1 = PY2 - PY1

                            A1 = -dY1
                            B1 = dX1
                            C1 = PX1 * PY2 - PX2 * PY1

                            '----Ｘ軸方向が終わる

                            CenTenCount = 0

                            ' Edges run from corner kak to corner kak + 1, so edge 3 ends at the
                            ' copy of corner 0 in slot 4.
                            For kak As Integer = 0 To 3

                                PX3 = MmX(kak)
                                PY3 = MmY(kak)

                                PX4 = MmX(kak + 1)
                                PY4 = MmY(kak + 1)

                                dX2 = PX4 - PX3
                                dY2 = PY4 - PY3

                                A2 = -dY2
                                B2 = dX2
                                C2 = PX3 * PY4 - PX4 * PY3

                                ' Since A1 is 0, the determinant reduces to 200000 * dY2. It is
                                ' zero exactly when the edge is horizontal.
                                mDet = A1 * B2 - A2 * B1

                                If Math.Abs(mDet) < Kaku_X Then
                                    GoTo SonTair
                                End If

                                ' Worked example: WY = 5 and an edge from (0,0) to (10,10) give A2
                                ' = -10, B2 = 10, C2 = 0, C1 = -1000000 and mDet = 2000000. This
                                ' yields x = 10000000 / 2000000 = 5 and y = 5. Fix after scaling
                                ' by 10 truncates each coordinate toward zero at one decimal
                                ' place.
                                MmX(5) = Fix((B1 * C2 - B2 * C1) / mDet * 10) / 10

                                MmY(5) = Fix((A2 * C1 - A1 * C2) / mDet * 10) / 10

                                ' The crossing must lie on the segment, not just on the edge's
                                ' infinite line. For a vertical edge only Y needs checking,
                                ' because X already equals the edge's X. When the first endpoint
                                ' is the smaller one, crossings at the endpoints count. When it is
                                ' the larger one, only crossings strictly inside count.
                                If MmX(kak) = MmX(kak + 1) Then
                                    If (MmY(kak) <= MmY(kak + 1) And MmY(kak) <= MmY(5) And MmY(5) <= MmY(kak + 1)) Then
                                    ElseIf (MmY(kak) > MmY(kak + 1) And MmY(kak) > MmY(5) And MmY(5) > MmY(kak + 1)) Then
                                    Else
                                        GoTo SonTair
                                    End If
                                Else

                                    ' A non-vertical edge must contain the crossing in both X and
                                    ' Y, with the same endpoint rule as above.
                                    If (MmX(kak) <= MmX(kak + 1) And MmX(kak) <= MmX(5) And MmX(5) <= MmX(kak + 1)) Then
                                    ElseIf (MmX(kak) > MmX(kak + 1) And MmX(kak) > MmX(5) And MmX(5) > MmX(kak + 1)) Then
                                    Else
                                        GoTo SonTair
                                    End If

                                    If (MmY(kak) <= MmY(kak + 1) And MmY(kak) <= MmY(5) And MmY(5) <= MmY(kak + 1)) Then
                                    ElseIf (MmY(kak) > MmY(kak + 1) And MmY(kak) > MmY(5) And MmY(5) > MmY(kak + 1)) Then
                                    Else
                                        GoTo SonTair
                                    End If

                                End If

                                ' Ikisaki keeps crossing X values and Motomoto keeps crossing Y
                                ' values. CenTenCount is reset for every row that reaches this
                                ' test.
                                Ikisaki(CenTenCount) = MmX(5)
                                Motomoto(CenTenCount) = MmY(5)
                                CenTenCount = CenTenCount + 1

                                If CenTenCount = 2 Then

                                    ' WX must lie strictly between the two crossing X values, in
                                    ' either order. Crossings at 100 and 900 accept WX = 500 but
                                    ' reject WX = 100. When two edges report the same shared
                                    ' corner, the two values are equal and the test fails. A
                                    ' failure jumps to the next group and skips the group's
                                    ' remaining rows.
                                    If Not (Ikisaki(0) <= Ikisaki(1) And Ikisaki(0) < WX And WX < Ikisaki(1)) Then
                                        If Not (Ikisaki(0) > Ikisaki(1) And Ikisaki(0) > WX And WX > Ikisaki(1)) Then
                                            GoTo JiKaku
                                        End If
                                    End If

                                    ' With WorkStyle 6 the hit group is only recorded, and CadData
                                    ' is left untouched.
                                    If WorkStyle = 6 Then

                                        SentakuKaku4Count = kkk

                                        ' For group 1, the number stays 1 only when group 1 has a
                                        ' row on Kaisu of type 2, 21 or 10 with a nonzero column
                                        ' 11. Otherwise Kaku4Count is used instead.
                                        If SentakuKaku4Count = 1 Then

                                            SentakuJyouken = 0

                                            For kk As Integer = 1 To LineCount
                                                If Val(CadData(kk, 9)) = 1 And Val(CadData(kk, 8)) = Kaisu And (Val(CadData(kk, 0)) = 2 Or Val(CadData(kk, 0)) = 21 Or Val(CadData(kk, 0)) = 10) And Val(CadData(kk, 11)) <> 0 Then
                                                    SentakuJyouken = 1
                                                End If
                                            Next kk

                                            If SentakuJyouken = 1 Then
                                                SentakuKaku4Count = 1
                                            Else
                                                SentakuKaku4Count = Kaku4Count

                                            End If
                                        End If
                                    Else

                                        ' SentakuKaku is declared As Object, so the comparisons
                                        ' and assignments below are resolved at run time.
                                        SentakuKaku = kkk

                                        If SentakuKaku = 1 Then
                                            SentakuJyouken = 0

                                            For kk As Integer = 1 To LineCount
                                                If Val(CadData(kk, 9)) = 1 And Val(CadData(kk, 8)) = Kaisu And (Val(CadData(kk, 0)) = 2 Or Val(CadData(kk, 0)) = 21 Or Val(CadData(kk, 0)) = 10) And Val(CadData(kk, 11)) <> 0 Then
                                                    SentakuJyouken = 1
                                                End If
                                            Next kk

                                            If SentakuJyouken = 1 Then
                                                SentakuKaku = 1
                                            Else
                                                SentakuKaku = Kaku4Count

                                            End If
                                        End If

                                        ' Every row of the chosen group on Kaisu with type 2, 21
                                        ' or 10 and a nonzero column 11 is moved here. The rows go
                                        ' into ItijiData starting at row 1. This is not limited to
                                        ' the type selected by WorkSentakuSyile.
                                        SentakuJyouken = 0

                                        For kk As Integer = 1 To LineCount
                                            If Val(CadData(kk, 9)) = SentakuKaku And Val(CadData(kk, 8)) = Kaisu And (Val(CadData(kk, 0)) = 2 Or Val(CadData(kk, 0)) = 21 Or Val(CadData(kk, 0)) = 10) And Val(CadData(kk, 11)) <> 0 Then
                                                SentakuJyouken = SentakuJyouken + 1

                                                ' Columns 0 to 38 are copied and then zeroed in
                                                ' CadData. The moved rows no longer have group or
                                                ' type values, so later searches pass over them.
                                                For match1 As Integer = 0 To 38
                                                    ItijiData(SentakuJyouken, match1) = CadData(kk, match1)
                                                    CadData(kk, match1) = 0
                                                Next match1
                                            End If
                                        Next kk
                                    End If

                                    ' Int floors each coordinate, so 12.7 becomes 12 and -12.7
                                    ' becomes -13.
                                    If WorkStyle = 1 Then  '入力時 始

                                        pointsAA = New Point() {
                                            New Point(Int(Val(MmX(0))), Int(Val(MmY(0)))),
                                            New Point(Int(Val(MmX(1))), Int(Val(MmY(1)))),
                                            New Point(Int(Val(MmX(2))), Int(Val(MmY(2)))),
                                            New Point(Int(Val(MmX(3))), Int(Val(MmY(3))))
                                        }
                                        g.DrawPolygon(System.Drawing.Pens.White, pointsAA)

                                    ElseIf WorkStyle = 4 Or WorkStyle = 5 Or WorkStyle = 6 Then

                                        ' Corners 0 and 2 are opposite corners of the shape, and
                                        ' the label below is centred between them.
                                        wxx1 = MmX(0)
                                        wyy1 = MmY(0)

                                        wxx2 = MmX(2)
                                        wyy2 = MmY(2)

                                        属性編集ToolStripMenuItem.Enabled = True
                                        SentakuZumiChk = True

                                        ' A type 21 hit falls through every drawing branch. For
                                        ' it, only the menu item and SentakuZumiChk change.
                                        If GbnAll = 2 Then

                                            ' Single values are converted to Integer by rounding
                                            ' to nearest with halves to even, so 12.5 becomes 12
                                            ' and 13.5 becomes 14.
                                            pointsAA = New Point() {
                                                New Point(MmX(0), MmY(0)),
                                                New Point(MmX(1), MmY(1)),
                                                New Point(MmX(2), MmY(2)),
                                                New Point(MmX(3), MmY(3))
                                            }

                                            If WorkStyle = 4 Or WorkStyle = 5 Or WorkStyle = 6 Then
                                                ' A selected shape is filled light pink and outlined
                                                ' in magenta. Each pen and brush being replaced is
                                                ' disposed first.
                                                myPen.Dispose() : myPen = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                                                myBrush.Dispose() : myBrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 204, 255)))
                                                g.FillPolygon(myBrush, pointsAA, System.Drawing.Drawing2D.FillMode.Winding)
                                                g.DrawPolygon(myPen, pointsAA)
                                                '--------------------------------------------------------------------------------------
                                                If 部屋名表示ToolStripMenuItem.Checked = True Then
                                                    ' The name label is drawn only when the menu item is
                                                    ' checked, SitumeiHyoji is not 1 and Heyamei is not
                                                    ' "0".
                                                    If SitumeiHyoji = 1 Then
                                                    ElseIf Heyamei = "0" Then
                                                    Else
                                                        ' ScaleTransform multiplies the current transform,
                                                        ' so the second call below restores it. Between the
                                                        ' two calls Y is mirrored, which is why the label's
                                                        ' Y is negated.
                                                        g.ScaleTransform(1, -1)
                                                        myBrush.Dispose() : myBrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                                                        ' Text is measured with a layout width of 3000 so
                                                        ' the label can be centred on its own size.
                                                        sizes = gM.MeasureString(Situmei, fa, 3000, sf)
                                                        ' Example: corners 0 and 2 at (0,0) and (1000,600)
                                                        ' with text 200 by 50 give rXX = 500 - 100 = 400 and
                                                        ' rYY = -300 - 25 = -325.
                                                        rXX = (MmX(0) + MmX(2)) / 2 - sizes.Width / 2
                                                        rYY = -((MmY(0) + MmY(2)) / 2) - sizes.Height / 2

                                                        g.DrawString(Situmei, fa, myBrush, rXX, rYY)

                                                        g.ScaleTransform(1, -1)
                                                    End If
                                                End If

                                            Else
                                                If 床入力時塗床表示ToolStripMenuItem.Checked = True Then
                                                    If WorkSentakuSyile = 0 Then
                                                        If YukaZokuSei = 1 Then
                                                            myBrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(215, 215, 255)))
                                                        ElseIf YukaZokuSei = 2 Then
                                                            myBrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(235, 235, 235)))
                                                        Else
                                                            myBrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))

                                                        End If

                                                    ElseIf WorkSentakuSyile = 10 Then
                                                        myBrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 235)))

                                                    End If
                                                    g.FillPolygon(myBrush, pointsAA, System.Drawing.Drawing2D.FillMode.Winding)

                                                End If
                                                myPen = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                                g.DrawPolygon(myPen, pointsAA)

                                                '--------------------------------------------------------------------------------------
                                                If 部屋名表示ToolStripMenuItem.Checked = True Then
                                                    If SitumeiHyoji = 1 Then
                                                    ElseIf Heyamei = "0" Then
                                                    Else
                                                        g.ScaleTransform(1, -1)
                                                        myBrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                                        sizes = g.MeasureString(Situmei, fa, 3000, sf)
                                                        rXX = (MmX(0) + MmX(2)) / 2 - sizes.Width / 2
                                                        rYY = -((MmY(0) + MmY(2)) / 2) - sizes.Height / 2

                                                        g.DrawString(Situmei, fa, myBrush, rXX, rYY)

                                                        g.ScaleTransform(1, -1)
                                                    End If

                                                End If

                                            End If

                                        ElseIf GbnAll = 10 Then
                                            pointsAA = New Point() {
                                                New Point(MmX(0), MmY(0)),
                                                New Point(MmX(1), MmY(1)),
                                                New Point(MmX(2), MmY(2)),
                                                New Point(MmX(3), MmY(3))
                                            }

                                            ' Type 10 shapes get the same pink selection fill and
                                            ' magenta outline as type 2 shapes.
                                            If WorkStyle = 4 Or WorkStyle = 5 Or WorkStyle = 6 Then
                                                myPen.Dispose() : myPen = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                                                myBrush.Dispose() : myBrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 204, 255)))
                                                g.FillPolygon(myBrush, pointsAA, System.Drawing.Drawing2D.FillMode.Winding)
                                                g.DrawPolygon(myPen, pointsAA)
                                            Else

                                                If 床入力時塗床表示ToolStripMenuItem.Checked = True Then
                                                    If WorkSentakuSyile = 0 Then
                                                        If YukaZokuSei = 1 Then
                                                            myBrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(215, 215, 255)))
                                                        ElseIf YukaZokuSei = 2 Then
                                                            myBrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(235, 235, 235)))
                                                        Else
                                                            myBrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))

                                                        End If

                                                    ElseIf WorkSentakuSyile = 10 Then
                                                        myBrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 235)))
                                                    End If
                                                    g.FillPolygon(myBrush, pointsAA, System.Drawing.Drawing2D.FillMode.Winding)

                                                End If
                                                myPen = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                                g.DrawPolygon(myPen, pointsAA)
                                            End If

                                            ' Unlike the type 2 name, this label does not depend
                                            ' on any menu item. It uses the same mirrored-Y
                                            ' centring between corners 0 and 2.
                                            g.ScaleTransform(1, -1)
                                            myBrush.Dispose() : myBrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                                            ' The value is prefixed, for example "2.500" becomes
                                            ' "h=2.500".
                                            Situmei = "h=" & Situmei
                                            sizes = g.MeasureString(Situmei, fa, 3000, sf)
                                            rXX = (MmX(0) + MmX(2)) / 2 - sizes.Width / 2
                                            rYY = -((MmY(0) + MmY(2)) / 2) - sizes.Height / 2
                                            g.DrawString(Situmei, fa, myBrush, rXX, rYY)
                                            g.ScaleTransform(1, -1)

                                        ElseIf GbnAll = 21 Then

                                        End If

                                    End If

                                    ' Only the first hit is handled. The jump also skips the reset
                                    ' below, so SentakuKaku4Count and ItijiDataCount keep their
                                    ' new values.
                                    ItijiDataCount = 4
                                    GoTo OutMaxMini3
                                End If

SonTair:
                            Next kak

                        End If
                    End If
                Next l
JiKaku:
            Next kkk

        End If
        ' This is reached only when no group was hit or there was no data to search.
        SentakuKaku4Count = 0
        ItijiDataCount = 0

' Both the hit path and the no-hit path end here, so the font, format, pen and brush are released
' on either path.
OutMaxMini3:
        fa.Dispose()
        sf.Dispose()
        myPen.Dispose()
        myBrush.Dispose()
    End Sub
End Class
