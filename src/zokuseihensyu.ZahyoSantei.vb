' Recomputes the selected element's X/Y lengths and reference-point coordinates from the shared
' extent fields WWxx1, WWxx2, WWyy1 and WWyy2, according to the reference mode Kijunten. It then
' resets the offset and increment boxes and marks the new reference point on maincad.main_bord.
' Before recomputing, it overdraws the previously marked point in white. The graphics object gZO
' is created at the start and disposed at the end, so it is valid only during this call.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    Private Sub ZahyoSantei()

        ' And binds tighter than Or, so this exits when SentakuKaku3Count is nonzero, or when
        ' SentakuKaku4Count is nonzero and KaitenChk is True.
        If SentakuKaku3Count <> 0 Or SentakuKaku4Count <> 0 And KaitenChk Then Exit Sub


        Dim SentakuZahyo(2) As Integer

        Dim wPenColor As New Pen(ColorTranslator.FromOle(RGB(245, 255, 255)))

        gZO = maincad.main_bord.CreateGraphics     'Initialize drawing  surface

        wZO = maincad.main_bord.Width
        hZO = maincad.main_bord.Height

        ' Moves the origin to the board centre, shifted by the fractions GentenX and GentenY of
        ' the board size; for example, a width of 800 with GentenX 0.1 puts x = 0 at pixel 480.
        gZO.TranslateTransform(wZO / 2 + wZO * GentenX, hZO / 2 + hZO * GentenY)
        ' The negative Y scale makes Y grow upward, so the coordinates from the text boxes can be
        ' drawn directly.
        gZO.ScaleTransform(scaleFactor, -scaleFactor)

        ' Val takes the leading number and Int floors it; these are the old reference coordinates,
        ' read before the Select below overwrites the text boxes, so the old mark can be erased.
        SentakuZahyo(1) = Int(Val(Me.TextＸ座標基準.Text)) '選択点座標
        SentakuZahyo(2) = Int(Val(Me.TextＹ座標基準.Text))

        wPenColor.Width = 50

        If WorkSentakuSyile = 1 Then
            ' A new wall number is only recorded, with no erase.
            If WWorkLine <> SentakuKabeNo Then
                SentakuKabeNo = WWorkLine
            ElseIf Me.TextＸ座標基準.Text <> Format((WWxx1 + WWxx2) / 2, "0.0") Or Me.TextＹ座標基準.Text <> Format((WWyy1 + WWyy2) / 2, "0.0") Then
                wPenColor.Color = ColorTranslator.FromOle(RGB(255, 255, 255))
                wPenColor.Width = 50
                ' A 100-by-100 ellipse with a 50-wide pen, centred on the point, covers the blue
                ' mark drawn at the end of a previous call.
                gZO.DrawEllipse(wPenColor, SentakuZahyo(1) - 50, SentakuZahyo(2) - 50, 100, 100)  '黄色以外のマークを消去
            End If
        ElseIf WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
            ' New extents are stored for the next comparison; when the extents are unchanged, the
            ' old mark is erased instead.
            If SentakuYukaZahyo(1) <> WWxx1 Or SentakuYukaZahyo(2) <> WWxx2 Or SentakuYukaZahyo(3) <> WWyy1 Or SentakuYukaZahyo(4) <> WWyy2 Then

                SentakuYukaZahyo(1) = WWxx1
                SentakuYukaZahyo(2) = WWxx2
                SentakuYukaZahyo(3) = WWyy1
                SentakuYukaZahyo(4) = WWyy2
            Else
                wPenColor.Color = ColorTranslator.FromOle(RGB(255, 255, 255))
                wPenColor.Width = 50
                gZO.DrawEllipse(wPenColor, SentakuZahyo(1) - 50, SentakuZahyo(2) - 50, 100, 100)  '黄色以外のマークを消去
            End If
        End If

        Select Case Kijunten


            Case 0

                ' Lengths are absolute differences and are independent of order; for example,
                ' WWxx1 = 100 and WWxx2 = 300 give "200.0", and the midpoint gives "200.0".
                Me.TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                Me.TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")
                Me.TextＸ座標基準.Text = Format((WWxx1 + WWxx2) / 2, "0.0")
                Me.TextＹ座標基準.Text = Format((WWyy1 + WWyy2) / 2, "0.0")

            Case 1  '左上
                Me.TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                Me.TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")
                Me.TextＸ座標基準.Text = Format((WWxx1 + WWxx2) / 2, "0.0")
                Me.TextＹ座標基準.Text = Format(WWyy2, "0.0")
            Case 2  '右上
                Me.TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                Me.TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")
                Me.TextＸ座標基準.Text = Format((WWxx1 + WWxx2) / 2, "0.0")
                Me.TextＹ座標基準.Text = Format(WWyy1, "0.0")
            Case 3  '左下
                Me.TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                Me.TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")
                Me.TextＸ座標基準.Text = Format(WWxx1, "0.0")
                Me.TextＹ座標基準.Text = Format((WWyy1 + WWyy2) / 2, "0.0")
            Case 4  '右下
                Me.TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                Me.TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")
                Me.TextＸ座標基準.Text = Format(WWxx2, "0.0")
                Me.TextＹ座標基準.Text = Format((WWyy1 + WWyy2) / 2, "0.0")
            Case 5  '右上 
                Me.TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                Me.TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")
                Me.TextＸ座標基準.Text = Format(WWxx2, "0.0")
                Me.TextＹ座標基準.Text = Format(WWyy2, "0.0")
            Case 6  '始点
                Me.TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                Me.TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")
                ' For these selection kinds, the start point depends on whether WWorkLine is zero;
                ' otherwise it is the end whose Y is lower.
                If (WorkSentakuSyile = 0 And CadData(WWorkLine, 0) <> 1) Or WorkSentakuSyile = 6 Then

                    If WWorkLine <> 0 Then
                        Me.TextＸ座標基準.Text = Format((WWxx2), "0.0")
                        Me.TextＹ座標基準.Text = Format((WWyy2), "0.0")
                    Else
                        Me.TextＸ座標基準.Text = Format((WWxx2), "0.0")
                        Me.TextＹ座標基準.Text = Format((WWyy1), "0.0")
                    End If

                Else
                    ' For example, WWyy1 = 10 and WWyy2 = 40 pick (WWxx1, 10); if WWyy2 ≤ WWyy1,
                    ' the other end is used.
                    If WWyy2 > WWyy1 Then
                        Me.TextＸ座標基準.Text = Format((WWxx1), "0.0")
                        Me.TextＹ座標基準.Text = Format((WWyy1), "0.0")
                    Else
                        Me.TextＸ座標基準.Text = Format((WWxx2), "0.0")
                        Me.TextＹ座標基準.Text = Format((WWyy2), "0.0")
                    End If
                End If

            Case 7  '終点
                Me.TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                Me.TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")

                Me.TextＸ座標基準.Text = Format((WWxx1), "0.0")
                Me.TextＹ座標基準.Text = Format((WWyy1), "0.0")
            Case 8  '終点
                Me.TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                Me.TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")

                ' This mirrors case 6, choosing the opposite corner in each branch.
                If (WorkSentakuSyile = 0 And CadData(WWorkLine, 0) <> 1) Or WorkSentakuSyile = 6 Then

                    If WWorkLine <> 0 Then
                        Me.TextＸ座標基準.Text = Format((WWxx1), "0.0")
                        Me.TextＹ座標基準.Text = Format((WWyy1), "0.0")
                    Else
                        Me.TextＸ座標基準.Text = Format((WWxx1), "0.0")
                        Me.TextＹ座標基準.Text = Format((WWyy2), "0.0")
                    End If
                Else
                    If WWyy2 > WWyy1 Then
                        Me.TextＸ座標基準.Text = Format((WWxx2), "0.0")
                        Me.TextＹ座標基準.Text = Format((WWyy2), "0.0")
                    Else
                        Me.TextＸ座標基準.Text = Format((WWxx1), "0.0")
                        Me.TextＹ座標基準.Text = Format((WWyy1), "0.0")
                    End If

                End If

        End Select

        ' Offsets and increments restart at zero because the reference point has just been
        ' recomputed.
        Me.TextＸ座標オフセット.Text = "0.0"
        Me.TextＹ座標オフセット.Text = "0.0"

        Me.TextＸ方向増減.Text = "0.0"
        Me.TextＹ方向増減.Text = "0.0"
        Me.Text斜め軸増減.Text = "0.0"

        wPenColor.Color = ColorTranslator.FromOle(RGB(0, 0, 255))

        ' The reference point is read back from the freshly formatted text, so the mark lands on
        ' the displayed value, floored to an integer.
        SentakuZahyo(1) = Int(Val(Me.TextＸ座標基準.Text)) '選択点座標
        SentakuZahyo(2) = Int(Val(Me.TextＹ座標基準.Text))

        wPenColor.Width = 50

        If WorkSentakuSyile = 1 Then
            ' The comparison is between strings with one decimal place; a point equal to the
            ' midpoint gets no mark, and rotation mode (KaitenChk) suppresses drawing.
            If Me.TextＸ座標基準.Text <> Format((WWxx1 + WWxx2) / 2, "0.0") Or Me.TextＹ座標基準.Text <> Format((WWyy1 + WWyy2) / 2, "0.0") Then
                If KaitenChk = False Then gZO.DrawEllipse(wPenColor, SentakuZahyo(1) - 50, SentakuZahyo(2) - 50, 100, 100)
            End If
        ElseIf WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
            If Me.TextＸ座標基準.Text <> Format((WWxx1 + WWxx2) / 2, "0.0") Or Me.TextＹ座標基準.Text <> Format((WWyy1 + WWyy2) / 2, "0.0") Then
                If KaitenChk = False Then gZO.DrawEllipse(wPenColor, SentakuZahyo(1) - 50, SentakuZahyo(2) - 50, 100, 100)
            End If
        End If

        ' Both objects are disposed here, and gZO is rebuilt on the next call.
        wPenColor.Dispose()
        gZO.Dispose()

    End Sub

End Class
