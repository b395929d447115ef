' Moves keyboard focus between groups of text boxes on the maincad form and filters typing in some
' numeric boxes. Arrow keys and Enter send focus to a fixed neighbour, and several boxes drop any
' key that is not a digit, a period or backspace. The handlers share no state. Apart from the key
' itself, the only thing they read is the Enabled property of other boxes, which decides whether a
' neighbour is skipped. The 壁仕変 boxes form a grid named by row digit then column digit, while the
' 設計, 焼津相談士 and 制震 groups are vertical loops where Down and Enter go forward and Up goes back.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '４スラブ壁--------------------------------------------------------------------------
    Private Sub Text壁仕変１１_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text壁仕変１１.KeyDown
        ' Row 1 of the 壁仕変 grid holds 10, 11 and 13, row 2 holds 20 to 23, and row 3 holds 30, 31
        ' and 33. Up and Down wrap across the three rows, so Up from 11 lands on 31 and Down from
        ' 31 comes back to 11.
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text壁仕変３１.Focus()
                ' Marking the key handled consumes it, so the arrow is not also passed to the text
                ' box's own caret handling after focus has moved.
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text壁仕変１０.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                ' Control.Focus has no effect on a disabled box, so the Enabled test matters. When
                ' 13 is enabled, Right goes to 13. When it is disabled, Right wraps to 10 at the
                ' start of the row, so focus still moves.
                If Text壁仕変１３.Enabled = True Then
                    Text壁仕変１３.Focus()
                Else
                    Text壁仕変１０.Focus()
                End If
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text壁仕変２１.Focus()
                e.Handled = True
        End Select

    End Sub
    ''' <summary>
    ''' 13 is the last column of row 1. Right wraps to 10, Left goes to 11, and Up and Down follow
    ''' column 3 to 33 and 23.
    ''' </summary>
    Private Sub Text壁仕変１３_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text壁仕変１３.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text壁仕変３３.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text壁仕変１１.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text壁仕変１０.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text壁仕変２３.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' 20 is column 0 of row 2. Left wraps to the end of the row, which is 23 or, when 23 is
    ''' disabled, 21. Down goes to 30 and Up goes to 10.
    ''' </summary>
    Private Sub Text壁仕変２０_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text壁仕変２０.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text壁仕変１０.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                ' With 23 disabled, Left from 20 lands on 21, the same box that Right reaches.
                If Text壁仕変２３.Enabled = True Then
                    Text壁仕変２３.Focus()
                Else
                    Text壁仕変２１.Focus()
                End If
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text壁仕変２１.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text壁仕変３０.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' 21 sits between 20 and 22. Up and Down follow column 1 to 11 and 31.
    ''' </summary>
    Private Sub Text壁仕変２１_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text壁仕変２１.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text壁仕変１１.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text壁仕変２０.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                ' Right goes to 22 when it is enabled. Otherwise it wraps to 20, which passes over
                ' 23 as well, whatever the state of 23.
                If Text壁仕変２２.Enabled = True Then
                    Text壁仕変２２.Focus()
                Else
                    Text壁仕変２０.Focus()
                End If
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text壁仕変３１.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Rows 1 and 3 have no column 2. So Up and Down are consumed here without any Focus call, and
    ''' the key simply does nothing.
    ''' </summary>
    Private Sub Text壁仕変２２_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text壁仕変２２.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text壁仕変２１.Focus()
                e.Handled = True
            ' Right goes straight to 23 with no Enabled test. If 23 is disabled, the Focus call
            ' has no effect and focus stays on 22.
            Case System.Windows.Forms.Keys.Right
                Text壁仕変２３.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Up and Down follow column 3 to 13 and 33, Left goes to 22, and Right wraps to 20. None of
    ''' these targets is tested for Enabled, so a disabled target leaves focus on 23.
    ''' </summary>
    Private Sub Text壁仕変２３_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text壁仕変２３.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text壁仕変１３.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text壁仕変２２.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text壁仕変２０.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text壁仕変３３.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Row 3 mirrors row 2 at column 0. Left wraps to 33, or to 31 when 33 is disabled. Down wraps
    ''' the column back to 10 in row 1.
    ''' </summary>
    Private Sub Text壁仕変３０_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text壁仕変３０.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text壁仕変２０.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                If Text壁仕変３３.Enabled = True Then
                    Text壁仕変３３.Focus()
                Else
                    Text壁仕変３１.Focus()
                End If
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text壁仕変３１.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text壁仕変１０.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Right goes to 33 when it is enabled and otherwise wraps to 30. Down wraps to 11, which
    ''' closes the column-1 loop 11, 21, 31.
    ''' </summary>
    Private Sub Text壁仕変３１_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text壁仕変３１.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text壁仕変２１.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text壁仕変３０.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                If Text壁仕変３３.Enabled = True Then
                    Text壁仕変３３.Focus()
                Else
                    Text壁仕変３０.Focus()
                End If
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text壁仕変１１.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Down wraps to 13 and closes the column-3 loop 13, 23, 33. Right wraps to 30 at the start of
    ''' the row.
    ''' </summary>
    Private Sub Text壁仕変３３_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text壁仕変３３.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text壁仕変２３.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                Text壁仕変３１.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                Text壁仕変３０.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text壁仕変１３.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' The column-0 boxes 10, 20 and 30 intercept only Enter and have no character filter, so any
    ''' text can be typed into them. Enter from 10 goes to 11.
    ''' </summary>
    Private Sub Text壁仕変１０_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text壁仕変１０.KeyPress
        If e.KeyChar = Chr(13) Then
            Text壁仕変１１.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter walks the grid in reading order: 10, 11, 13, 20, 21, 22, 23, 30, 31, 33, then back to
    ''' 10. From 11, a disabled 13 sends focus on to the start of row 2.
    ''' </summary>
    Private Sub Text壁仕変１１_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text壁仕変１１.KeyPress
        If e.KeyChar = Chr(13) Then
            If Text壁仕変１３.Enabled = True Then
                Text壁仕変１３.Focus()
            Else
                Text壁仕変２０.Focus()
            End If
            ' Handled stops the Enter character from reaching the box, so no newline or beep is
            ' produced.
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or "9" < e.KeyChar) And e.KeyChar <> vbBack And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter from 13 ends row 1 and goes to 20. 13 keeps the same numeric filter as 11.
    ''' </summary>
    Private Sub Text壁仕変１３_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text壁仕変１３.KeyPress
        If e.KeyChar = Chr(13) Then
            Text壁仕変２０.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or "9" < e.KeyChar) And e.KeyChar <> vbBack And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter from 20 goes to 21. Like 10 and 30, this box accepts any character.
    ''' </summary>
    Private Sub Text壁仕変２０_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text壁仕変２０.KeyPress
        If e.KeyChar = Chr(13) Then
            Text壁仕変２１.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' When 22 is disabled, Enter jumps to 30. That passes over 23 too, even when 23 is enabled,
    ''' which matches the Right arrow from 21.
    ''' </summary>
    Private Sub Text壁仕変２１_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text壁仕変２１.KeyPress
        If e.KeyChar = Chr(13) Then
            If Text壁仕変２２.Enabled = True Then
                Text壁仕変２２.Focus()
            Else
                Text壁仕変３０.Focus()
            End If
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or "9" < e.KeyChar) And e.KeyChar <> vbBack And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter from 22 goes to 23 with no Enabled test on 23.
    ''' </summary>
    Private Sub Text壁仕変２２_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text壁仕変２２.KeyPress
        If e.KeyChar = Chr(13) Then
            Text壁仕変２３.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or "9" < e.KeyChar) And e.KeyChar <> vbBack And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter from 23 ends row 2 and goes to the start of row 3.
    ''' </summary>
    Private Sub Text壁仕変２３_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text壁仕変２３.KeyPress
        If e.KeyChar = Chr(13) Then
            Text壁仕変３０.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or "9" < e.KeyChar) And e.KeyChar <> vbBack And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter from 30 goes to 31. There is no character filter here.
    ''' </summary>
    Private Sub Text壁仕変３０_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text壁仕変３０.KeyPress
        If e.KeyChar = Chr(13) Then
            Text壁仕変３１.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' If 33 is disabled, Enter wraps to 10 and starts the grid loop again.
    ''' </summary>
    Private Sub Text壁仕変３１_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text壁仕変３１.KeyPress
        If e.KeyChar = Chr(13) Then
            If Text壁仕変３３.Enabled = True Then
                Text壁仕変３３.Focus()
            Else
                Text壁仕変１０.Focus()
            End If
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or "9" < e.KeyChar) And e.KeyChar <> vbBack And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter from 33, the last box in reading order, returns to 10 and closes the Enter loop.
    ''' </summary>
    Private Sub Text壁仕変３３_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text壁仕変３３.KeyPress
        If e.KeyChar = Chr(13) Then
            Text壁仕変１０.Focus()
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or "9" < e.KeyChar) And e.KeyChar <> vbBack And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    '会社情報-------------------------------------------------------------------------------
    Private Sub Text設計郵便_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text設計郵便.KeyDown
        ' The 設計 boxes form one vertical loop: 郵便, 住所１, 住所２, 事登録, 事名１, 事名２, 資格, 氏名, 電話, then 郵便
        ' again. Down steps forward and Up steps back, so Up from 郵便 wraps to 電話.
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text設計電話.Focus()
                e.Handled = True
            ' Left and Right are consumed without moving focus, so the caret cannot be moved
            ' sideways with the arrow keys in this group.
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text設計住所１.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' 住所１ follows 郵便 and precedes 住所２ in the loop.
    ''' </summary>
    Private Sub Text設計住所１_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text設計住所１.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text設計郵便.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text設計住所２.Focus()
                e.Handled = True
        End Select
    End Sub
    Private Sub Text設計住所２_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text設計住所２.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text設計住所１.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text設計事登録.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' 事登録 sits between 住所２ and 事名１. The same pattern repeats for each box, differing only in its
    ''' two neighbours.
    ''' </summary>
    Private Sub Text設計事登録_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text設計事登録.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text設計住所２.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text設計事名１.Focus()
                e.Handled = True
        End Select
    End Sub
    Private Sub Text設計事名１_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text設計事名１.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text設計事登録.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text設計事名２.Focus()
                e.Handled = True
        End Select
    End Sub
    Private Sub Text設計事名２_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text設計事名２.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text設計事名１.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text設計資格.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Down from 資格 goes to 氏名, and Up goes back to 事名２.
    ''' </summary>
    Private Sub Text設計資格_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text設計資格.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text設計事名２.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text設計氏名.Focus()
                e.Handled = True
        End Select
    End Sub
    Private Sub Text設計氏名_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text設計氏名.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text設計資格.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text設計電話.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' 電話 is last in the loop. Down wraps to 郵便, the reverse of the wrap that Up from 郵便 makes.
    ''' </summary>
    Private Sub Text設計電話_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text設計電話.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text設計氏名.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text設計郵便.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Enter follows the same forward order as Down, so Enter and Down are interchangeable in this
    ''' group. None of these boxes filters the characters typed.
    ''' </summary>
    Private Sub Text設計郵便_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計郵便.KeyPress
        If e.KeyChar = Chr(13) Then 'キー押されたのがEnter

            Text設計住所１.Focus()

            e.Handled = True '文字は表示されない
        End If
    End Sub
    Private Sub Text設計住所１_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計住所１.KeyPress
        If e.KeyChar = Chr(13) Then 'キー押されたのがEnter

            Text設計住所２.Focus()

            e.Handled = True '文字は表示されない
        End If
    End Sub
    Private Sub Text設計住所２_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計住所２.KeyPress
        If e.KeyChar = Chr(13) Then 'キー押されたのがEnter

            Text設計事登録.Focus()

            e.Handled = True '文字は表示されない
        End If
    End Sub
    ''' <summary>
    ''' Enter from 事登録 goes to 事名１, matching Down.
    ''' </summary>
    Private Sub Text設計事登録_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計事登録.KeyPress
        If e.KeyChar = Chr(13) Then 'キー押されたのがEnter

            Text設計事名１.Focus()

            e.Handled = True '文字は表示されない
        End If
    End Sub
    Private Sub Text設計事名１_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計事名１.KeyPress
        If e.KeyChar = Chr(13) Then 'キー押されたのがEnter

            Text設計事名２.Focus()

            e.Handled = True '文字は表示されない
        End If
    End Sub
    Private Sub Text設計事名２_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計事名２.KeyPress
        If e.KeyChar = Chr(13) Then 'キー押されたのがEnter

            Text設計資格.Focus()

            e.Handled = True '文字は表示されない
        End If
    End Sub
    Private Sub Text設計資格_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計資格.KeyPress
        If e.KeyChar = Chr(13) Then 'キー押されたのがEnter

            Text設計氏名.Focus()

            e.Handled = True '文字は表示されない
        End If
    End Sub
    ''' <summary>
    ''' Enter from 氏名 goes to 電話, matching Down.
    ''' </summary>
    Private Sub Text設計氏名_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計氏名.KeyPress
        If e.KeyChar = Chr(13) Then 'キー押されたのがEnter

            Text設計電話.Focus()

            e.Handled = True '文字は表示されない
        End If
    End Sub
    ''' <summary>
    ''' Enter from the last box wraps to 郵便, so repeated Enter cycles through the group without
    ''' leaving it.
    ''' </summary>
    Private Sub Text設計電話_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text設計電話.KeyPress
        If e.KeyChar = Chr(13) Then 'キー押されたのがEnter

            Text設計郵便.Focus()

            e.Handled = True '文字は表示されない
        End If
    End Sub


    '焼津改正後

    Private Sub Text焼津相談士１_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text焼津相談士１.KeyDown
        ' The four 焼津相談士 boxes loop 1, 2, 3, 4, then 1. Down goes forward through the loop and Up
        ' goes in reverse, so Up from 1 wraps to 4. As in the 設計 group, Left and Right are
        ' swallowed.
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text焼津相談士４.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text焼津相談士２.Focus()
                e.Handled = True
        End Select

    End Sub
    Private Sub Text焼津相談士２_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text焼津相談士２.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text焼津相談士１.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text焼津相談士３.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' 3 sits between 2 and 4, with no Enabled tests anywhere in this group.
    ''' </summary>
    Private Sub Text焼津相談士３_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text焼津相談士３.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text焼津相談士２.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text焼津相談士４.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Down from 4 wraps to 1, and Up goes back to 3.
    ''' </summary>
    Private Sub Text焼津相談士４_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text焼津相談士４.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text焼津相談士３.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text焼津相談士１.Focus()
                e.Handled = True
        End Select
    End Sub


    '焼津改正後
    Private Sub Text焼津相談士１_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text焼津相談士１.KeyPress
        ' Enter follows the Down order, 1 to 2 to 3 to 4 and round to 1. These boxes accept any
        ' character.
        If e.KeyChar = Chr(13) Then 'キー押されたのがEnter
            Text焼津相談士２.Focus()

            e.Handled = True '文字は表示されない
        End If
    End Sub

    Private Sub Text焼津相談士２_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text焼津相談士２.KeyPress
        If e.KeyChar = Chr(13) Then 'キー押されたのがEnter
            Text焼津相談士３.Focus()

            e.Handled = True '文字は表示されない
        End If
    End Sub
    Private Sub Text焼津相談士３_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text焼津相談士３.KeyPress
        If e.KeyChar = Chr(13) Then 'キー押されたのがEnter
            Text焼津相談士４.Focus()

            e.Handled = True '文字は表示されない
        End If
    End Sub
    ''' <summary>
    ''' Enter from 4 wraps to 1 and closes the loop.
    ''' </summary>
    Private Sub Text焼津相談士４_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text焼津相談士４.KeyPress
        If e.KeyChar = Chr(13) Then 'キー押されたのがEnter
            Text焼津相談士１.Focus()

            e.Handled = True '文字は表示されない
        End If
    End Sub

    '制震改正後規定
    Private Sub Text制震壁付_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text制震壁付.KeyDown
        ' 壁付, 耐力 and 剛性 form a loop, and 剛性 may be disabled. When 剛性 is disabled, the loop shrinks
        ' to 壁付 and 耐力 only.
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                ' The single-line If runs exactly one Focus call. With 剛性 enabled, Up goes 壁付 to
                ' 剛性 to 耐力 to 壁付. With it disabled, Up goes straight from 壁付 to 耐力.
                If Text制震壁付剛性.Enabled = True Then Text制震壁付剛性.Focus() Else Text制震壁付耐力.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text制震壁付耐力.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' 耐力 is the middle box. Up always returns to 壁付, because 壁付 is never tested for Enabled.
    ''' </summary>
    Private Sub Text制震壁付耐力_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text制震壁付耐力.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text制震壁付.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                ' Down goes to 剛性 when it is enabled and otherwise wraps to 壁付, the mirror of the
                ' Up test in 壁付.
                If Text制震壁付剛性.Enabled = True Then Text制震壁付剛性.Focus() Else Text制震壁付.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' 剛性 is last in the loop. It can only hold focus while enabled, so its own moves need no
    ''' Enabled test.
    ''' </summary>
    Private Sub Text制震壁付剛性_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text制震壁付剛性.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text制震壁付耐力.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                ' Down from 剛性 wraps to 壁付.
                Text制震壁付.Focus()
                e.Handled = True
        End Select
    End Sub

    '制震改正後規定
    Private Sub Text制震仕口_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text制震仕口.KeyDown
        ' The 仕口 boxes repeat the 壁付 pattern: 仕口, 仕口耐力 and an optional 仕口剛性, with Up skipping 仕口剛性
        ' when it is disabled.
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                If Text制震仕口剛性.Enabled = True Then Text制震仕口剛性.Focus() Else Text制震仕口耐力.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text制震仕口耐力.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Up from 仕口耐力 returns to 仕口.
    ''' </summary>
    Private Sub Text制震仕口耐力_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text制震仕口耐力.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text制震仕口.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                ' Down goes to 仕口剛性 only when it is enabled. Otherwise it wraps to 仕口, so with two
                ' boxes active, Down toggles between them.
                If Text制震仕口剛性.Enabled = True Then Text制震仕口剛性.Focus() Else Text制震仕口.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' 仕口剛性 goes back to 仕口耐力 on Up and wraps to 仕口 on Down.
    ''' </summary>
    Private Sub Text制震仕口剛性_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text制震仕口剛性.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Text制震仕口耐力.Focus()
                e.Handled = True
            Case System.Windows.Forms.Keys.Left
                e.Handled = True
            Case System.Windows.Forms.Keys.Right
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                Text制震仕口.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Enter from 壁付 goes to 耐力, matching Down. 壁付 intercepts only Enter and has no character
    ''' filter.
    ''' </summary>
    Private Sub Text制震壁付_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text制震壁付.KeyPress
        If e.KeyChar = Chr(13) Then 'キー押されたのがEnter
            Text制震壁付耐力.Focus()

            e.Handled = True '文字は表示されない
        End If
    End Sub

    ''' <summary>
    ''' Enter from 耐力 follows the Down rule, going to 剛性 if it is enabled and otherwise back to 壁付.
    ''' </summary>
    Private Sub Text制震壁付耐力_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text制震壁付耐力.KeyPress
        If e.KeyChar = Chr(13) Then 'キー押されたのがEnter
            If Text制震壁付剛性.Enabled = True Then Text制震壁付剛性.Focus() Else Text制震壁付.Focus()
            e.Handled = True '文字は表示されない
        ElseIf (e.KeyChar < "0" Or "9" < e.KeyChar) And e.KeyChar <> vbBack And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter from 剛性 wraps to 壁付. Like 耐力, the box keeps only digits, periods and backspace.
    ''' </summary>
    Private Sub Text制震壁付剛性_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text制震壁付剛性.KeyPress
        If e.KeyChar = Chr(13) Then 'キー押されたのがEnter
            Text制震壁付.Focus()
            e.Handled = True '文字は表示されない
        ElseIf (e.KeyChar < "0" Or "9" < e.KeyChar) And e.KeyChar <> vbBack And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter from 仕口 goes to 仕口耐力, matching Down. 仕口 intercepts only Enter and has no character
    ''' filter, the same as 壁付.
    ''' </summary>
    Private Sub Text制震仕口_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text制震仕口.KeyPress
        If e.KeyChar = Chr(13) Then 'キー押されたのがEnter
            Text制震仕口耐力.Focus()
            e.Handled = True '文字は表示されない
        End If
    End Sub

End Class
