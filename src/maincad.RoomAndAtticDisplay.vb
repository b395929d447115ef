' Draws overlays on the shared Graphics `g` from rows of the `CadData` table. In each row, column
' 0 is a kind code, columns 1–4 are the two endpoints, and column 8 is the floor, matched against
' `Kaisu`. The kind-11 routines draw segments in red and the `HiHyoji` variants redraw the same
' segments in white or near-white. `KoyauraHyoji` builds zone rectangles from kind-10 rows and
' uses the `wxx1`/`wxx2`/`wyy1`/`wyy2` and `Heyamei` fields as scratch state. `NanameJikuHyoji`
' and `KoyauraHyoji` flip the y axis around each text call and flip it back afterwards, so `g` is
' left with the transform it had on entry. `WorAqp` only fills the four `RG*REED` fields.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '耐震診断時、開口を部材で表示する 2003/01/29--------------------------
    Private Sub HeyaSyokyoHyoji()
        Dim FligDel(4), LineMAX, I, J, ritu As Integer
        Dim Syokyo As New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
        Syokyo.Width = 60


        ' Rows are numbered from 1, so an empty table skips the loop entirely. `Val` gives 0 for
        ' text that is not numeric, so such rows fail the kind-11 test and are not drawn.
        If LineCount > 0 Then
            For I = 1 To LineCount
                If Val(CadData(I, 8)) = Kaisu And Val(CadData(I, 0)) = 11 Then
                    For J = 1 To 4
                        ' `Int` rounds toward negative infinity, so a stored value of -2.5 becomes
                        ' -3 and 2.5 becomes 2.
                        FligDel(J) = Int(Val(CadData(I, J)))
                    Next J
                    g.DrawLine(Syokyo, FligDel(1), FligDel(2), FligDel(3), FligDel(4))
                End If
            Next
        End If
    End Sub
    '耐震診断時、開口を部材で表示する 2003/01/29--------------------------
    Private Sub HeyaSyokyoHiHyoji1()
        Dim FligDel(4), LineMAX, I, J, ritu As Integer
        ' Same selection and geometry as `HeyaSyokyoHyoji`, but drawn with a near-white pen of
        ' width 40 over the red lines of width 60.
        Dim Syokyo As New Pen(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Syokyo.Width = 40
        If LineCount > 0 Then
            For I = 1 To LineCount
                If Val(CadData(I, 8)) = Kaisu And Val(CadData(I, 0)) = 11 Then
                    For J = 1 To 4
                        FligDel(J) = Int(Val(CadData(I, J)))
                    Next J
                    g.DrawLine(Syokyo, FligDel(1), FligDel(2), FligDel(3), FligDel(4))
                End If
            Next
        End If
    End Sub
    '耐震診断時、開口を部材で表示する 2003/01/29--------------------------
    Private Sub HeyaSyokyoHiHyoji2()
        Dim FligDel(4), LineMAX, I, J, ritu As Integer
        ' Differs from `HeyaSyokyoHiHyoji1` only in using pure white rather than the near-white
        ' shade.
        Dim Syokyo As New Pen(ColorTranslator.FromOle(RGB(255, 255, 255)))
        Syokyo.Width = 40
        If LineCount > 0 Then
            For I = 1 To LineCount
                If Val(CadData(I, 8)) = Kaisu And Val(CadData(I, 0)) = 11 Then
                    For J = 1 To 4
                        FligDel(J) = Int(Val(CadData(I, J)))
                    Next J
                    g.DrawLine(Syokyo, FligDel(1), FligDel(2), FligDel(3), FligDel(4))
                End If
            Next
        End If
    End Sub
    Private Sub HeyaSyokyoHiHyoji3()
        Dim FligDel(4), LineMAX, I, J, ritu As Integer
        Dim Syokyo As New Pen(ColorTranslator.FromOle(RGB(255, 255, 255)))
        Dim kai As Integer
        Syokyo.Width = 40

        ' The adjacent floor is used only in this mode. If neither radio button is checked, `kai`
        ' keeps its default of 0, and only rows whose column 8 is 0 match.
        If GenHasiraKabeNo = 2 And GenHasiraKabeHyoji = False Then
            If RadioButton下階.Checked = True Then
                kai = Kaisu - 1
            ElseIf RadioButton上階.Checked = True Then
                kai = Kaisu + 1
            End If
        Else
            kai = Kaisu
        End If
        If LineCount > 0 Then
            For I = 1 To LineCount
                If Val(CadData(I, 8)) = kai And Val(CadData(I, 0)) = 11 Then
                    For J = 1 To 4
                        FligDel(J) = Int(Val(CadData(I, J)))
                    Next J
                    g.DrawLine(Syokyo, FligDel(1), FligDel(2), FligDel(3), FligDel(4))
                End If
            Next
        End If
    End Sub
    Private Sub NanameJikuHyoji()
        Dim FligDel(4) As Integer

        Dim I, J, ritu As Integer
        Dim ItemSizeFont As Font

        Dim Syokyo As New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
        Dim fb As New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
        Dim poi As New PointF
        Dim tyari As String = ""
        Dim stringFormat1 As New StringFormat()
        Dim drawSize1, currentSize As New SizeF
        Dim FontSize As Integer
        Dim X, Y As Single
        FontSize = 500
        ' The label shrinks as `scaleFactor` grows past 0.04. For example, a factor of 0.08 gives
        ' Fix(500*0.04/0.08) = 250.
        If scaleFactor > 0.04 Then
            FontSize = Fix(FontSize * 0.04 / scaleFactor)
        End If
        ItemSizeFont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
        stringFormat1.Dispose()
        stringFormat1 = New StringFormat
        If NanameSinCount > 0 Then
            For I = 1 To NanameSinCount
                For J = 1 To 4
                    FligDel(J) = Int(Val(NanameSinData(I, J)))
                Next J
                Syokyo.Width = 80
                ' Each row is drawn regardless of floor. The label text is the row index `I`, so
                ' the first line is labelled "1".
                g.DrawLine(Syokyo, FligDel(1), FligDel(2), FligDel(3), FligDel(4))
                tyari = I
                ' The flip keeps the text upright. The midpoint's y coordinate is therefore
                ' negated when the label is positioned, and the second `ScaleTransform` restores
                ' the original orientation.
                g.ScaleTransform(1, -1)
                ' `FligDel(0)` and `FligDel(1)` are reused for the midpoint after the line has
                ' been drawn. For example, (0,0)-(1000,500) gives a midpoint of (500,250).
                FligDel(0) = Int((Val(NanameSinData(I, 1)) + Val(NanameSinData(I, 3))) / 2)
                FligDel(1) = Int((Val(NanameSinData(I, 2)) + Val(NanameSinData(I, 4))) / 2)
                drawSize1 = g.MeasureString(tyari, ItemSizeFont, 3000, stringFormat1)
                ' Subtracting half the measured width and height centres the label on the
                ' midpoint.
                X = FligDel(0) - Math.Round(drawSize1.Width / 2, 0)
                Y = -FligDel(1) - Math.Round(drawSize1.Height / 2, 0)
                g.DrawString(tyari, ItemSizeFont, fb, X, Y)
                g.ScaleTransform(1, -1)
            Next
        End If
        ItemSizeFont.Dispose()
        Syokyo.Dispose()
        fb.Dispose()
        stringFormat1.Dispose()
    End Sub
    Private Sub WorAqp()
        ' Each of the four fields is set to a Base64 literal, and the lines below replace it with
        ' the UTF-8 text decoded from that literal.
        RG1REED = "VGFpQ2hrNQ=="
        RG2REED = "VXNlcg=="
        RG3REED = "UGFzc3dvcmQx"
        RG4REED = "UGFzc3dvcmQz"
        Dim data As Byte()
        data = Convert.FromBase64String(RG1REED)
        RG1REED = System.Text.Encoding.UTF8.GetString(data)
        data = Convert.FromBase64String(RG2REED)
        RG2REED = System.Text.Encoding.UTF8.GetString(data)
        data = Convert.FromBase64String(RG3REED)
        RG3REED = System.Text.Encoding.UTF8.GetString(data)
        data = Convert.FromBase64String(RG4REED)
        RG4REED = System.Text.Encoding.UTF8.GetString(data)

    End Sub
    Private Sub KoyauraHyoji()
        Dim FligDel(4), LineMAX, I, KukanNo, J, ritu As Integer

        Dim H1, H2 As Single
        Dim ItemSizeFont As Font
        Dim C1count As Object
        Dim Syokyo As New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
        Dim fb As New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
        Dim poi As New PointF
        Dim tyari As String
        Dim kazu, lines As Integer
        Dim stringFormat1 As New StringFormat()
        Dim drawSize1, currentSize As New SizeF
        Dim FontSize As Integer
        Dim recRect As New Rectangle()
        Dim X, Y As Single
        ' The base size of 250 shrinks the same way as in `NanameJikuHyoji`. For example, a
        ' `scaleFactor` of 0.1 gives Fix(250*0.04/0.1) = 100.
        FontSize = 250
        If scaleFactor > 0.04 Then
            FontSize = Fix(FontSize * 0.04 / scaleFactor)
        End If
        ItemSizeFont = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Regular)
        stringFormat1 = New StringFormat()
        ReDim FligDel(4)
        ' Rows are grouped by zone through column 9. Only kind-10 rows on the current floor whose
        ' column 11 is 0 take part.
        If LineCount > 0 And Kaku4Count > 0 Then
            For KukanNo = 1 To Kaku4Count
                kazu = 0
                For I = 1 To LineCount
                    If Val(CadData(I, 9)) = KukanNo And Val(CadData(I, 8)) = Kaisu And Val(CadData(I, 0)) = 10 And Val(CadData(I, 11)) = 0 Then
                        kazu = kazu + 1
                        ' The first matching edge starts the bounding box, with its endpoints
                        ' ordered so that `wxx1` is at most `wxx2` and `wyy1` is at most `wyy2`.
                        If kazu = 1 Then
                            If Val(CadData(I, 1)) <= Val(CadData(I, 3)) Then
                                wxx1 = Val(CadData(I, 1))
                                wxx2 = Val(CadData(I, 3))
                            Else
                                wxx2 = Val(CadData(I, 1))
                                wxx1 = Val(CadData(I, 3))
                            End If
                            If Val(CadData(I, 2)) <= Val(CadData(I, 4)) Then
                                wyy1 = Val(CadData(I, 2))
                                wyy2 = Val(CadData(I, 4))
                            Else
                                wyy2 = Val(CadData(I, 2))
                                wyy1 = Val(CadData(I, 4))
                            End If
                        ElseIf kazu = 2 Or kazu = 3 Or kazu = 4 Then
                            'X軸方向判定
                            If Val(CadData(I, 1)) <= Val(CadData(I, 3)) Then
                                ' Edges two to four widen the box to cover their endpoints,
                                ' whichever end of each edge is the smaller one.
                                If wxx1 > Val(CadData(I, 1)) Then
                                    wxx1 = Val(CadData(I, 1))
                                End If
                                If wxx2 < Val(CadData(I, 3)) Then
                                    wxx2 = Val(CadData(I, 3))
                                End If
                            Else
                                If wxx1 > Val(CadData(I, 3)) Then
                                    wxx1 = Val(CadData(I, 3))
                                End If
                                If wxx2 < Val(CadData(I, 1)) Then
                                    wxx2 = Val(CadData(I, 1))
                                End If
                            End If
                            'Y軸方向判定
                            If Val(CadData(I, 2)) <= Val(CadData(I, 4)) Then
                                If wyy1 > Val(CadData(I, 2)) Then
                                    wyy1 = Val(CadData(I, 2))
                                End If
                                If wyy2 < Val(CadData(I, 4)) Then
                                    wyy2 = Val(CadData(I, 4))
                                End If
                            Else
                                If wyy1 > Val(CadData(I, 4)) Then
                                    wyy1 = Val(CadData(I, 4))
                                End If
                                If wyy2 < Val(CadData(I, 2)) Then
                                    wyy2 = Val(CadData(I, 2))
                                End If
                            End If
                        End If
                        ' Drawing happens only on the fourth matching edge, and `Exit For` then
                        ' stops the row scan. A zone with fewer than four such rows draws nothing.
                        ' For example, the edges (0,0)-(1000,0), (1000,0)-(1000,800),
                        ' (1000,800)-(0,800) and (0,800)-(0,0) give X=0, Y=0, Width=1000,
                        ' Height=800.
                        If kazu = 4 Then
                            recRect.X = Fix(Val(wxx1))
                            recRect.Y = Fix(Val(wyy1))
                            recRect.Width = Fix(Math.Abs(Val(wxx2) - Val(wxx1)))
                            recRect.Height = Fix(Math.Abs(Val(wyy2) - Val(wyy1)))
                            FligDel(1) = Int(Val(wxx1))
                            FligDel(2) = Int(Val(wyy1))
                            FligDel(3) = Int(Val(wxx2))
                            FligDel(4) = Int(Val(wyy2))
                            ' The label comes from column 5 of the fourth edge only. A value of
                            ' 2.4 becomes "2.400".
                            Heyamei = Format(Val(CadData(I, 5)), "0.000")
                            ' When the menu option is checked, the rectangle is filled near-white;
                            ' otherwise a red dashed cross is drawn corner to corner. In both
                            ' cases the solid red outline and the label follow.
                            If 床入力時塗床表示ToolStripMenuItem.Checked = True Then
                                fb.Dispose()
                                fb = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
                                g.FillRectangle(fb, recRect)
                            Else
                                Syokyo.Dispose()
                                Syokyo = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                Syokyo.DashStyle = Drawing2D.DashStyle.Dash
                                Syokyo.Width = 30
                                g.DrawLine(Syokyo, FligDel(1), FligDel(2), FligDel(3), FligDel(4))
                                g.DrawLine(Syokyo, FligDel(1), FligDel(4), FligDel(3), FligDel(2))

                            End If
                            Syokyo.Dispose()
                            Syokyo = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                            Syokyo.Width = 30
                            g.DrawRectangle(Syokyo, recRect)
                            g.ScaleTransform(1, -1)
                            fb.Dispose()
                            fb = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                            '塗床面積表示
                            Heyamei = "h=" & Heyamei
                            drawSize1 = g.MeasureString(Heyamei, ItemSizeFont, 3000, stringFormat1)
                            ' The label is centred on the box centre, (500,400) in the example
                            ' above. The y coordinate is negated to match the flipped axis.
                            H1 = Int((Val(wxx1) + Val(wxx2)) / 2) - Math.Round(drawSize1.Width / 2, 0)
                            H2 = -Int((Val(wyy1) + Val(wyy2)) / 2) - Math.Round(drawSize1.Height / 2, 0)
                            g.DrawString(Heyamei, ItemSizeFont, fb, H1, H2)
                            g.ScaleTransform(1, -1)
                            Exit For
                        End If
                    End If
                Next
            Next
        End If
        ItemSizeFont.Dispose()
        Syokyo.Dispose()
        fb.Dispose()
    End Sub
    Private Sub HeyaHiHyoji()
        Dim I, J As Integer
        Dim Kist As String = ""
        Dim dsScale As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim FligDel(4) As Integer
        If LineCount = 0 Then
            Exit Sub
        End If
        For I = 1 To LineCount
            If Val(CadData(I, 8)) = Kaisu Then
                ' Only in this work mode is a kind-2 or kind-5 row whose column 5 reads "Bal"
                ' drawn as a grey dotted line. `Val("Bal")` is 0, so that text passes the test on
                ' the next line.
                If WorkSentakuSyile = 5 Then    'ｺｸﾘｰ
                    Kist = ""
                    If (Val(CadData(I, 0)) = 2 Or Val(CadData(I, 0)) = 5) And Val(CadData(I, 5)) = 0 Then
                        Kist = CadData(I, 5)
                    End If
                    ' When `Kist` is not "Bal", the row is drawn solid in the blue-violet colour,
                    ' the same as in every other mode.
                    If (Val(CadData(I, 0)) = 2 Or Val(CadData(I, 0)) = 5) And Kist <> "Bal" Then
                        ' A new pen is created for each row, and the previous one is disposed
                        ' first.
                        dsScale.Dispose()
                        dsScale = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                        dsScale.DashStyle = Drawing2D.DashStyle.Solid
                        For J = 1 To 4
                            FligDel(J) = Int(Val(CadData(I, J)))
                        Next J
                        g.DrawLine(dsScale, FligDel(1), FligDel(2), FligDel(3), FligDel(4))
                    ElseIf (Val(CadData(I, 0)) = 2 Or Val(CadData(I, 0)) = 5) And Kist = "Bal" Then
                        dsScale.Dispose()
                        dsScale = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                        dsScale.DashStyle = Drawing2D.DashStyle.Dot
                        For J = 1 To 4
                            FligDel(J) = Int(Val(CadData(I, J)))
                        Next J
                        g.DrawLine(dsScale, FligDel(1), FligDel(2), FligDel(3), FligDel(4))
                    End If
                Else
                    If Val(CadData(I, 0)) = 2 Or Val(CadData(I, 0)) = 5 Then
                        dsScale.Dispose()
                        dsScale = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                        dsScale.DashStyle = Drawing2D.DashStyle.Solid
                        For J = 1 To 4
                            FligDel(J) = Int(Val(CadData(I, J)))
                        Next J
                        g.DrawLine(dsScale, FligDel(1), FligDel(2), FligDel(3), FligDel(4))
                    End If
                End If
            End If
        Next I
        dsScale.Dispose()
    End Sub
    Private Sub HeyaHiHyoji2()
        Dim FligDel(4) As Integer
        Dim I, J As Integer
        Dim dsScale As New Pen(ColorTranslator.FromOle(RGB(0, 208, 0)))
        ' Runs only while the current floor is below 2, and then shows the kind-2 and kind-5 rows
        ' of floor 2 in green with width 50.
        If Kaisu >= 2 Then
            Exit Sub
        End If
        If LineCount = 0 Then
            Exit Sub
        End If
        For I = 1 To LineCount
            If Val(CadData(I, 8)) = 2 And (Val(CadData(I, 0)) = 2 Or Val(CadData(I, 0)) = 5) Then
                dsScale.Width = 50
                For J = 1 To 4
                    FligDel(J) = Int(Val(CadData(I, J)))
                Next J
                g.DrawLine(dsScale, FligDel(1), FligDel(2), FligDel(3), FligDel(4))
            End If
        Next I
    End Sub


End Class
