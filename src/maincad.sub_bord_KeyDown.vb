' Handles mouse dragging of the horizontal split between sub_bord and ShigutiMainBord, and
' keyboard panning and zooming of sub_bord's view. Both mouse handlers do nothing when JikuHyoji
' is 0 or 4. During a drag, MouseMove resizes both controls from baseline sizes and the drag start
' point; MouseUp ends the drag, redraws through GamenSaiHyoji2 and sets MouseIdoChk. KeyDown
' changes GentenX, GentenY or scaleFactor, undoes any step that leaves its allowed range, and
' calls JikuGamenHyoji only when a change is kept.
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region " Declaration "
    ''' <summary>
    ''' Pointer position at the start of a split drag; MouseMove measures the drag as e.Y minus its
    ''' Y.
    ''' </summary>
    Private DiffPoint As Point
    ''' <summary>
    ''' These baselines are what the drag offset is applied to, rather than the current sizes, so
    ''' repeated MouseMove events do not accumulate the offset.
    ''' </summary>
    Private SubBordhight As Integer
    Private SubPaneltop As Integer
    Private SubPanelHight As Integer
    Private MouseIdoChk As Boolean
#End Region
#Region " マウス制御 "

    Private Sub maincad_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If JikuHyoji = 0 Or JikuHyoji = 4 Then Exit Sub

        If IsDragging = False Then
            ' The split zone is the strip under sub_bord's bottom edge and above ShigutiMainBord's
            ' top, within sub_bord's horizontal extent; the strict comparisons exclude the edges
            ' themselves.
            If e.X > sub_bord.Left And e.X < sub_bord.Left + sub_bord.Width And e.Y > sub_bord.Top + sub_bord.Height And e.Y < ShigutiMainBord.Top Then
                Cursor.Current = Cursors.HSplit
            Else
                Cursor.Current = Cursors.Default
            End If
        ElseIf IsDragging = True Then
            ' A drag only continues while the left button is held; moves without it leave the
            ' layout unchanged.
            If (Windows.Forms.Control.MouseButtons And Windows.Forms.MouseButtons.Left) <> Windows.Forms.MouseButtons.Left Then Exit Sub
            ' Example: SubBordhight 300, DiffPoint.Y 320, e.Y 350 gives sub_bord height 330,
            ' ShigutiMainBord top moves down 30 and its height shrinks 30, so the two heights keep
            ' the same total.
            sub_bord.Height = SubBordhight + e.Y - DiffPoint.Y
            ShigutiMainBord.Top = SubPaneltop + e.Y - DiffPoint.Y
            ShigutiMainBord.Height = SubPanelHight - e.Y + DiffPoint.Y
        End If

    End Sub

    Private Sub maincad_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        If JikuHyoji = 0 Or JikuHyoji = 4 Then Exit Sub

        ' Only the left button clears IsDragging, but other buttons still reach the redraw and the
        ' MouseIdoChk flag below.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            IsDragging = False

            Cursor.Current = Cursors.Default
        End If
        If JikuHyoji = 0 Or JikuHyoji = 4 Then Exit Sub
        GamenSaiHyoji2()
        MouseIdoChk = True

    End Sub
#End Region

#Region " キーボード制御 "

    Private Sub sub_bord_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sub_bord.KeyDown
        ' SF holds the scale before the key so an out-of-range zoom step can be restored exactly.
        Dim SF As Double = scaleFactor
        Select Case e.KeyCode
            Case Keys.Up
                ' IdoKakuninCHK reverses the direction of every arrow and page key.
                If IdoKakuninCHK Then
                    GentenY += 0.1
                    ' h is the board height in drawing units; example: height 600 at scaleFactor
                    ' 0.03 gives h 20000, so GentenY 2.6 yields 10000 + 52000 = 62000, over 60000,
                    ' and the step is undone.
                    h = Int(sub_bord.Height / scaleFactor)
                    If Int(h / 2 + h * GentenY) > 60000 Then
                        GentenY -= 0.1
                        Exit Sub
                    End If
                Else
                    GentenY -= 0.1
                    h = Int(sub_bord.Height / scaleFactor)
                    If Int(-h / 2 + h * GentenY) < -60000 Then
                        GentenY += 0.1
                        Exit Sub
                    End If
                End If
            Case Keys.Down
                If IdoKakuninCHK Then
                    GentenY -= 0.1
                    h = Int(sub_bord.Height / scaleFactor)
                    If Int(-h / 2 + h * GentenY) < -60000 Then
                        GentenY += 0.1
                        Exit Sub
                    End If
                Else
                    GentenY += 0.1
                    h = Int(sub_bord.Height / scaleFactor)
                    If Int(h / 2 + h * GentenY) > 60000 Then
                        GentenY -= 0.1
                        Exit Sub
                    End If
                End If
            Case Keys.Left

                If IdoKakuninCHK Then
                    GentenX += 0.1
                    w = Int(sub_bord.Width / scaleFactor)
                    ' The X limits subtract w * GentenX, so a positive GentenX moves the range the
                    ' opposite way to a positive GentenY.
                    If Int(-w / 2 - w * GentenX) < -60000 Then
                        GentenX -= 0.1
                        Exit Sub
                    End If
                Else
                    GentenX -= 0.1
                    w = Int(sub_bord.Width / scaleFactor)
                    If Int(w / 2 - w * GentenX) > 60000 Then
                        GentenX += 0.1
                        Exit Sub
                    End If
                End If
            Case Keys.Right
                If IdoKakuninCHK Then
                    GentenX -= 0.1
                    w = Int(sub_bord.Width / scaleFactor)
                    If Int(w / 2 - w * GentenX) > 60000 Then
                        GentenX += 0.1
                        Exit Sub
                    End If
                Else
                    GentenX += 0.1
                    w = Int(sub_bord.Width / scaleFactor)
                    If Int(-w / 2 - w * GentenX) < -60000 Then
                        GentenX -= 0.1
                        Exit Sub
                    End If
                End If
            Case Keys.PageDown ' Keys.Next
                If IdoKakuninCHK Then
                    ' Zoom moves in steps of 0.005 and is kept between 0.01 and 0.08; a step past
                    ' either limit is reverted without redrawing.
                    scaleFactor -= 0.005F
                    If scaleFactor < 0.01 Then
                        scaleFactor = SF
                        Exit Sub
                    End If
                Else
                    scaleFactor += 0.005F
                    If scaleFactor > 0.08 Then
                        scaleFactor = SF
                        Exit Sub
                    End If
                End If
            Case Keys.PageUp ' Keys.Prior
                If IdoKakuninCHK Then
                    scaleFactor += 0.005F
                    If scaleFactor > 0.08 Then
                        scaleFactor = SF
                        Exit Sub
                    End If
                Else
                    scaleFactor -= 0.005F
                    If scaleFactor < 0.01 Then
                        scaleFactor = SF
                        Exit Sub
                    End If
                End If
            Case Keys.Home
                ' Resets the view origin and sets the scale from HyojunBairitu, e.g. HyojunBairitu
                ' 2 gives 2 * 0.005 + 0.023 = 0.033; no range check applies here.
                scaleFactor = HyojunBairitu * 0.005 + 0.023
                GentenX = 0
                GentenY = 0

            ' End and any unlisted key leave the view untouched and skip the redraw.
            Case Keys.End

                Exit Sub
            Case Else
                Exit Sub
        End Select
        ' Reached only after an accepted pan, zoom or Home reset.
        JikuGamenHyoji()

        Cursor.Current = Cursors.Default
    End Sub
#End Region

End Class
