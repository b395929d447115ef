' Turns the arrow keys and Enter into focus moves among the form's text boxes, and filters what
' can be typed into the date boxes. KeyDown handlers send each arrow key to a fixed neighbour.
' KeyPress handlers send Enter to the next box in a fixed cycle. There are four groups, and focus
' never passes from one group to another: three 老朽 boxes in a vertical loop, fourteen 診断技術者 boxes
' in single boxes and rows of four, six 市町村受付 boxes as a column then a row, and the year/month/day
' date boxes in one horizontal chain. Every branch that acts on a key sets e.Handled, so an arrow
' with no target is swallowed instead of moving the caret. The only state read is control
' visibility, which decides whether the date chain includes the 報告年2/報告月2/報告日2 boxes.
Partial Public Class SankozuSansyo
    Inherits System.Windows.Forms.Form

    '      TextBoxにてキーが押されたとき発生するイベントを処理する
    Private Sub Text老朽外存事象_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text老朽外存事象.KeyDown
        ' Down steps Text老朽外存事象 → Text老朽Ｂ存事象 → Text老朽内存事象 and back to Text老朽外存事象, and Up walks the
        ' same loop backwards, so neither end of the group is a dead stop.
        Select Case e.KeyCode
            Case Keys.Up
                Text老朽内存事象.Focus()
                e.Handled = True
            ' Left and Right are consumed with no focus change, which also keeps the caret from
            ' moving inside the box; only Up and Down navigate this group.
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text老朽Ｂ存事象.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Keys other than the four arrows match no Case and reach the box unchanged, so ordinary
    ''' typing is not affected by these handlers.
    ''' </summary>
    Private Sub Text老朽Ｂ存事象_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text老朽Ｂ存事象.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text老朽外存事象.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text老朽内存事象.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Last box of the loop: Down wraps to Text老朽外存事象 and Up goes back to Text老朽Ｂ存事象.
    ''' </summary>
    Private Sub Text老朽内存事象_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text老朽内存事象.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text老朽Ｂ存事象.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text老朽外存事象.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Text診断技術者１ sits alone above the row 2–5. Down enters that row at 2, Up wraps to 11 (the
    ''' first box of the bottom row), and Left/Right are swallowed because it has no side
    ''' neighbours.
    ''' </summary>
    Private Sub Text診断技術者１_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text診断技術者１.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text診断技術者１１.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text診断技術者２.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Boxes 2–5 form a row whose Left/Right wrap around, so Left from 2 goes to 5 and Right from 5
    ''' goes to 2. Up from any box in the row returns to 1, and Down keeps the column in the 6–9
    ''' row, so 2 goes to 6.
    ''' </summary>
    Private Sub Text診断技術者２_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text診断技術者２.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text診断技術者１.Focus()
                e.Handled = True
            Case Keys.Left
                Text診断技術者５.Focus()
                e.Handled = True
            Case Keys.Right
                Text診断技術者３.Focus()
                e.Handled = True
            Case Keys.Down
                Text診断技術者６.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Column position is kept: 3 is second in its row, so Down goes to 7, the second box of the
    ''' row below.
    ''' </summary>
    Private Sub Text診断技術者３_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text診断技術者３.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text診断技術者１.Focus()
                e.Handled = True
            Case Keys.Left
                Text診断技術者２.Focus()
                e.Handled = True
            Case Keys.Right
                Text診断技術者４.Focus()
                e.Handled = True
            Case Keys.Down
                Text診断技術者７.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' 4 is third in its row, so Down goes to 8; Up, like the rest of the row, goes to 1.
    ''' </summary>
    Private Sub Text診断技術者４_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text診断技術者４.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text診断技術者１.Focus()
                e.Handled = True
            Case Keys.Left
                Text診断技術者３.Focus()
                e.Handled = True
            Case Keys.Right
                Text診断技術者５.Focus()
                e.Handled = True
            Case Keys.Down
                Text診断技術者８.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Right from the last box of the row wraps to 2 instead of leaving the row; Down to 9 keeps
    ''' the column.
    ''' </summary>
    Private Sub Text診断技術者５_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text診断技術者５.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text診断技術者１.Focus()
                e.Handled = True
            Case Keys.Left
                Text診断技術者４.Focus()
                e.Handled = True
            Case Keys.Right
                Text診断技術者２.Focus()
                e.Handled = True
            Case Keys.Down
                Text診断技術者９.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Boxes 6–9 form the second row and mirror 2–5. Up keeps the column (6 goes to 2), Left/Right
    ''' wrap within the row (Left from 6 goes to 9), and Down from every box in the row goes to the
    ''' single box 10.
    ''' </summary>
    Private Sub Text診断技術者６_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text診断技術者６.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text診断技術者２.Focus()
                e.Handled = True
            Case Keys.Left
                Text診断技術者９.Focus()
                e.Handled = True
            Case Keys.Right
                Text診断技術者７.Focus()
                e.Handled = True
            Case Keys.Down
                Text診断技術者１０.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Up to 3 keeps the column; Down joins the other boxes of this row at 10.
    ''' </summary>
    Private Sub Text診断技術者７_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text診断技術者７.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text診断技術者３.Focus()
                e.Handled = True
            Case Keys.Left
                Text診断技術者６.Focus()
                e.Handled = True
            Case Keys.Right
                Text診断技術者８.Focus()
                e.Handled = True
            Case Keys.Down
                Text診断技術者１０.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Up to 4 keeps the column, Left and Right stay in the 6–9 row, and Down goes to 10.
    ''' </summary>
    Private Sub Text診断技術者８_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text診断技術者８.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text診断技術者４.Focus()
                e.Handled = True
            Case Keys.Left
                Text診断技術者７.Focus()
                e.Handled = True
            Case Keys.Right
                Text診断技術者９.Focus()
                e.Handled = True
            Case Keys.Down
                Text診断技術者１０.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Right from 9 wraps to 6, and Up to 5 keeps the column.
    ''' </summary>
    Private Sub Text診断技術者９_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text診断技術者９.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text診断技術者５.Focus()
                e.Handled = True
            Case Keys.Left
                Text診断技術者８.Focus()
                e.Handled = True
            Case Keys.Right
                Text診断技術者６.Focus()
                e.Handled = True
            Case Keys.Down
                Text診断技術者１０.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Text診断技術者１０ is a single box between the two rows. Up always returns to 6, the first box of
    ''' the row above, not to whichever box focus came from; Down goes to 11; Left/Right are
    ''' swallowed.
    ''' </summary>
    Private Sub Text診断技術者１０_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text診断技術者１０.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text診断技術者６.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text診断技術者１１.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Boxes 11–14 are the bottom row. Up from any of them goes to 10, Left/Right wrap within the
    ''' row, and Down wraps to box 1, closing the vertical loop 1 → 2 → 6 → 10 → 11 → 1.
    ''' </summary>
    Private Sub Text診断技術者１１_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text診断技術者１１.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text診断技術者１０.Focus()
                e.Handled = True
            Case Keys.Left
                Text診断技術者１４.Focus()
                e.Handled = True
            Case Keys.Right
                Text診断技術者１２.Focus()
                e.Handled = True
            Case Keys.Down
                Text診断技術者１.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Same pattern as the rest of the bottom row: Up to 10, Down wraps to 1.
    ''' </summary>
    Private Sub Text診断技術者１２_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text診断技術者１２.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text診断技術者１０.Focus()
                e.Handled = True
            Case Keys.Left
                Text診断技術者１１.Focus()
                e.Handled = True
            Case Keys.Right
                Text診断技術者１３.Focus()
                e.Handled = True
            Case Keys.Down
                Text診断技術者１.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Left and Right step to the neighbouring boxes 12 and 14 in the bottom row.
    ''' </summary>
    Private Sub Text診断技術者１３_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text診断技術者１３.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text診断技術者１０.Focus()
                e.Handled = True
            Case Keys.Left
                Text診断技術者１２.Focus()
                e.Handled = True
            Case Keys.Right
                Text診断技術者１４.Focus()
                e.Handled = True
            Case Keys.Down
                Text診断技術者１.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Right from 14 wraps to 11, the first box of its row.
    ''' </summary>
    Private Sub Text診断技術者１４_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text診断技術者１４.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text診断技術者１０.Focus()
                e.Handled = True
            Case Keys.Left
                Text診断技術者１３.Focus()
                e.Handled = True
            Case Keys.Right
                Text診断技術者１１.Focus()
                e.Handled = True
            Case Keys.Down
                Text診断技術者１.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Enter moves focus in plain numeric order 1 → 2 → … → 14 → 1, independent of the arrow-key
    ''' grid. Setting e.Handled keeps the carriage return out of the box. Characters other than
    ''' Enter are left alone.
    ''' </summary>
    Private Sub Text診断技術者１_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text診断技術者１.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text診断技術者２.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter and Down give different orders here: Enter on 2 goes to 3, while Down goes to 6.
    ''' </summary>
    Private Sub Text診断技術者２_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text診断技術者２.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text診断技術者３.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text診断技術者３_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text診断技術者３.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text診断技術者４.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text診断技術者４_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text診断技術者４.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text診断技術者５.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text診断技術者５_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text診断技術者５.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text診断技術者６.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter on 6 goes to 7 even though Right gives the same result, because the Enter cycle
    ''' follows numbering, not layout.
    ''' </summary>
    Private Sub Text診断技術者６_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text診断技術者６.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text診断技術者７.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text診断技術者７_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text診断技術者７.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text診断技術者８.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text診断技術者８_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text診断技術者８.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text診断技術者９.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text診断技術者９_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text診断技術者９.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text診断技術者１０.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' From 10, Enter and Down both lead to 11.
    ''' </summary>
    Private Sub Text診断技術者１０_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text診断技術者１０.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text診断技術者１１.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text診断技術者１１_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text診断技術者１１.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text診断技術者１２.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text診断技術者１２_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text診断技術者１２.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text診断技術者１３.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text診断技術者１３_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text診断技術者１３.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text診断技術者１４.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter on the last box wraps to 1, so the Enter cycle has no end.
    ''' </summary>
    Private Sub Text診断技術者１４_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text診断技術者１４.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text診断技術者１.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Text市町村受付１ to ３ form a column that is navigated only by Up/Down. Up from 1 wraps to 4, the
    ''' first box of the row below, and Left/Right are swallowed.
    ''' </summary>
    Private Sub Text市町村受付１_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text市町村受付１.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text市町村受付４.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text市町村受付２.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Middle of the column: Up to 1, Down to 3.
    ''' </summary>
    Private Sub Text市町村受付２_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text市町村受付２.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text市町村受付１.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text市町村受付３.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Down from 3 enters the row of boxes 4–6 at its first box.
    ''' </summary>
    Private Sub Text市町村受付３_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text市町村受付３.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text市町村受付２.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text市町村受付４.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Boxes 4–6 form a row whose Left/Right wrap (Left from 4 goes to 6). Up from any of them
    ''' returns to 3, and Down from any wraps to 1, so vertical travel is the loop 1 → 2 → 3 → 4 →
    ''' 1.
    ''' </summary>
    Private Sub Text市町村受付４_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text市町村受付４.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text市町村受付３.Focus()
                e.Handled = True
            Case Keys.Left
                Text市町村受付６.Focus()
                e.Handled = True
            Case Keys.Right
                Text市町村受付５.Focus()
                e.Handled = True
            Case Keys.Down
                Text市町村受付１.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Up goes to 3 and Down goes to 1 no matter which box of the row has focus.
    ''' </summary>
    Private Sub Text市町村受付５_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text市町村受付５.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text市町村受付３.Focus()
                e.Handled = True
            Case Keys.Left
                Text市町村受付４.Focus()
                e.Handled = True
            Case Keys.Right
                Text市町村受付６.Focus()
                e.Handled = True
            Case Keys.Down
                Text市町村受付１.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Right from 6 wraps to 4.
    ''' </summary>
    Private Sub Text市町村受付６_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text市町村受付６.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text市町村受付３.Focus()
                e.Handled = True
            Case Keys.Left
                Text市町村受付５.Focus()
                e.Handled = True
            Case Keys.Right
                Text市町村受付４.Focus()
                e.Handled = True
            Case Keys.Down
                Text市町村受付１.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Enter runs 1 → 2 → … → 6 and then wraps to 1. Setting e.Handled keeps the carriage return
    ''' out of the box.
    ''' </summary>
    Private Sub Text市町村受付１_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text市町村受付１.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text市町村受付２.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text市町村受付２_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text市町村受付２.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text市町村受付３.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text市町村受付３_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text市町村受付３.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text市町村受付４.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text市町村受付４_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text市町村受付４.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text市町村受付５.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text市町村受付５_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text市町村受付５.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text市町村受付６.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter on the last box wraps to 1.
    ''' </summary>
    Private Sub Text市町村受付６_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text市町村受付６.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text市町村受付１.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The date boxes form one horizontal chain. Up and Down are swallowed, so they move neither
    ''' focus nor the caret.
    ''' </summary>
    Private Sub Text調査年_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text調査年.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                e.Handled = True
            Case Keys.Left
                '以下、追加
                If Text報告日2.Visible = True Then
                    Text報告日2.Focus()
                Else
                    Text報告日.Focus()
                End If
                e.Handled = True
            ' Right moves forward through the chain: year, month, day, and then on into the 報告
            ' date.
            Case Keys.Right
                Text調査月.Focus()
                e.Handled = True
            Case Keys.Down
                e.Handled = True
        End Select
    End Sub

    Private Sub Text調査月_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text調査月.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                e.Handled = True
            Case Keys.Left
                Text調査年.Focus()
                e.Handled = True
            Case Keys.Right
                Text調査日.Focus()
                e.Handled = True
            Case Keys.Down
                e.Handled = True
        End Select
    End Sub

    Private Sub Text調査日_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text調査日.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                e.Handled = True
            Case Keys.Left
                Text調査月.Focus()
                e.Handled = True
            Case Keys.Right
                ' Right from Text調査日 crosses from the 調査 date to the 報告 date, continuing at its
                ' year box.
                Text報告年.Focus()
                e.Handled = True
            Case Keys.Down
                e.Handled = True
        End Select
    End Sub

    Private Sub Text報告年_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text報告年.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                e.Handled = True
            Case Keys.Left
                Text調査日.Focus()
                e.Handled = True
            Case Keys.Right
                Text報告月.Focus()
                e.Handled = True
            Case Keys.Down
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Left and Right simply step between the neighbouring 報告 year and day boxes.
    ''' </summary>
    Private Sub Text報告月_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text報告月.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                e.Handled = True
            Case Keys.Left
                Text報告年.Focus()
                e.Handled = True
            Case Keys.Right
                Text報告日.Focus()
                e.Handled = True
            Case Keys.Down
                e.Handled = True
        End Select
    End Sub

    Private Sub Text報告日_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text報告日.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                e.Handled = True
            Case Keys.Left
                Text報告月.Focus()
                e.Handled = True
            Case Keys.Right
                '以下、追加 
                If Text報告年2.Visible = True Then
                    ' Right from Text報告日 continues into the second report date when Text報告年2 is
                    ' visible, and otherwise wraps to Text調査年. This branch tests Text報告年2, while
                    ' the Left branch of Text調査年 tests Text報告日2, so the two ends of the chain
                    ' match only while those boxes are shown and hidden together.
                    Text報告年2.Focus()
                Else
                    Text調査年.Focus()
                End If
                e.Handled = True
            Case Keys.Down
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Left from Text報告年2 steps back to Text報告日, the box whose Right key leads here.
    ''' </summary>
    Private Sub Text報告年2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text報告年2.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                e.Handled = True
            Case Keys.Left
                Text報告日.Focus()
                e.Handled = True
            Case Keys.Right
                Text報告月2.Focus()
                e.Handled = True
            Case Keys.Down
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Within the second report date, Left and Right move between its year, month and day boxes.
    ''' </summary>
    Private Sub Text報告月2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text報告月2.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                e.Handled = True
            Case Keys.Left
                Text報告年2.Focus()
                e.Handled = True
            Case Keys.Right
                Text報告日2.Focus()
                e.Handled = True
            Case Keys.Down
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Right from the last box wraps to Text調査年 with no visibility check; a box that holds focus is
    ''' already visible, so this box is the current end of the chain.
    ''' </summary>
    Private Sub Text報告日2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text報告日2.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                e.Handled = True
            Case Keys.Left
                Text報告月2.Focus()
                e.Handled = True
            Case Keys.Right
                Text調査年.Focus()
                e.Handled = True
            Case Keys.Down
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Enter moves to the next date box. Any other character outside "0"–"9" is dropped unless it
    ''' is backspace or ".". For example, "a" or "/" is suppressed, while "5", "." and backspace
    ''' reach the box. Only single typed characters are checked, so text like "99" or "1.2.3" can
    ''' still be entered.
    ''' </summary>
    Private Sub Text調査年_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査年.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text調査月.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or "9" < e.KeyChar) And e.KeyChar <> vbBack And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same filter as the year box; Enter goes on to Text調査日.
    ''' </summary>
    Private Sub Text調査月_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査月.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text調査日.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or "9" < e.KeyChar) And e.KeyChar <> vbBack And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter from Text調査日 moves to Text報告年, matching the Right key.
    ''' </summary>
    Private Sub Text調査日_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査日.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text報告年.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or "9" < e.KeyChar) And e.KeyChar <> vbBack And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter follows the Right-key order: Text報告年 to Text報告月.
    ''' </summary>
    Private Sub Text報告年_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text報告年.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text報告月.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or "9" < e.KeyChar) And e.KeyChar <> vbBack And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    Private Sub Text報告月_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text報告月.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text報告日.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or "9" < e.KeyChar) And e.KeyChar <> vbBack And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter uses the same visibility rule as the Right key of this box: into Text報告年2 when it is
    ''' shown, otherwise back to Text調査年.
    ''' </summary>
    Private Sub Text報告日_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text報告日.KeyPress
        If e.KeyChar = ChrW(13) Then
            If Text報告年2.Visible = True Then
                Text報告年2.Focus()
            Else
                Text調査年.Focus()
            End If
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or "9" < e.KeyChar) And e.KeyChar <> vbBack And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same digit filter as the first date; Enter moves from Text報告年2 to Text報告月2.
    ''' </summary>
    Private Sub Text報告年2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text報告年2.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text報告月2.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or "9" < e.KeyChar) And e.KeyChar <> vbBack And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter from Text報告月2 moves to Text報告日2, the same target as its Right key.
    ''' </summary>
    Private Sub Text報告月2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text報告月2.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text報告日2.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or "9" < e.KeyChar) And e.KeyChar <> vbBack And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

End Class
