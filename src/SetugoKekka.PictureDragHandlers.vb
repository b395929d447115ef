' Lets the user pan a picture larger than its panel by dragging it, with the move and release ends
' of the drag handled here. MouseMove reads the class state IsDragging and DiffPoint, then clamps
' the picture's location and mirrors it into the panel's scroll position. MouseUp clears
' IsDragging when the left button is released. Both handlers act only when the picture exceeds the
' panel in width or height.
Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

    Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        PictureBox1.Cursor = Cursors.Default
    End Sub


    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If PictureBox1.Width > Panel1.Width _
        Or PictureBox1.Height > Panel1.Height Then
            If IsDragging Then
                Dim DeltaX, DeltaY As Integer
                If PictureBox1.Width > Panel1.Width Then
                    ' The new left edge is the current X plus the cursor offset minus the grab
                    ' offset DiffPoint. It is clamped to the range Panel1.Width -
                    ' PictureBox1.Width through 0, so no gap opens on either side. For example,
                    ' with a width of 500 in a panel of 300, a raw value of -250 becomes -200.
                    DeltaX = PictureBox1.Location.X + e.X - DiffPoint.X
                    If DeltaX > 0 Then DeltaX = 0
                    If PictureBox1.Width + DeltaX < Panel1.Width Then
                        DeltaX = Panel1.Width - PictureBox1.Width
                    End If
                Else
                    DeltaX = 0
                End If

                If PictureBox1.Height > Panel1.Height Then
                    ' This is the same computation and clamp as for X, applied vertically.
                    DeltaY = PictureBox1.Location.Y + e.Y - DiffPoint.Y
                    If DeltaY > 0 Then DeltaY = 0
                    If PictureBox1.Height + DeltaY < Panel1.Height Then
                        DeltaY = Panel1.Height - PictureBox1.Height
                    End If
                Else
                    DeltaY = 0
                End If
                PictureBox1.Location = New Point(DeltaX, DeltaY)

                ' The panel's scroll position is set to the negated location, which keeps its
                ' scrollbars consistent with the dragged picture.
                If DeltaX = 0 And DeltaY = 0 Then
                    Panel1.AutoScrollPosition = New Point(0, 0)
                ElseIf DeltaX = 0 Then
                    Panel1.AutoScrollPosition = New Point(0, -DeltaY)
                ElseIf DeltaY = 0 Then
                    Panel1.AutoScrollPosition = New Point(-DeltaX, 0)
                Else
                    Panel1.AutoScrollPosition = New Point(-DeltaX, -DeltaY)
                End If
            End If
        End If
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        If PictureBox1.Width > Panel1.Width _
        Or PictureBox1.Height > Panel1.Height Then
            ' Only a left-button release ends the drag. Other buttons leave IsDragging unchanged.
            If e.Button = Windows.Forms.MouseButtons.Left Then
                IsDragging = False
                PictureBox1.Cursor = Cursors.Default
            End If
        End If
    End Sub

End Class
