' Sets SuiheiyukaNo from a list selection and shows it on Label仕様番号, and moves keyboard focus
' through three groups of text boxes on the survey form. In each group, KeyDown treats the boxes
' as a small grid and sends each arrow key to a neighbouring box. KeyPress sends Enter around a
' fixed cycle that ends back at the group's first box. Every key a handler acts on is marked
' handled. The floor boxes also accept only digits, period and backspace as typed characters, and
' a check box ties the form's TopMost to its own state.
Partial Public Class SankozuSansyo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Derives SuiheiyukaNo from the selected list row and from WorkStyle, then writes a matching
    ''' numeral to Label仕様番号. Only WorkStyle 31 can give a non-zero number, and WorkStyle 32 gives 0
    ''' for every row. Any other WorkStyle leaves the previous number in place for rows 0 to 15 and
    ''' 27 to 31.
    ''' </summary>
    Private Sub ListView3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView3.SelectedIndexChanged
        ' Stays 0 when nothing is selected, and this event is also raised when the selection is
        ' cleared. An empty selection is therefore treated as row 0, which under WorkStyle 31
        ' yields SuiheiyukaNo 1.
        Dim n As Integer = 0

        ' With several rows selected, only the last index in SelectedIndices survives. The index
        ' passes through ToString and back into the Integer n by implicit conversion.
        For i As Integer = 0 To ListView3.SelectedItems.Count - 1
            n = ListView3.SelectedIndices(i).ToString
        Next i

        ' Covers rows 0 to 15. Rows 16 and 26 match none of the ranges and fall through to the
        ' final Else.
        If n < 16 Then
            ' When WorkStyle is neither 31 nor 32, no branch runs here, so SuiheiyukaNo keeps its
            ' earlier value and the label shows that value again.
            If WorkStyle = 31 Then
                ' One-based numbering: row 0 gives 1 and row 15 gives 16, which is exactly the
                ' range the circled labels below cover.
                SuiheiyukaNo = (n + 1)
            ElseIf WorkStyle = 32 Then
                SuiheiyukaNo = 0
            End If
        ElseIf n > 16 And n < 26 Then
            ' Rows 17 to 25 always clear the number, whatever WorkStyle is.
            SuiheiyukaNo = 0
        ElseIf n > 26 And n < 32 Then
            If WorkStyle = 31 Then
                ' Rows 27 to 31 read TokuYukaSiyo at row n - 27 (0 to 4), column 1. Val returns 0
                ' for text that does not begin with a number, so such an entry takes the Else
                ' branch and clears the number.
                If Val(TokuYukaSiyo(n - 27, 1)) > 0 Then
                    ' Gives 18 to 22. For example, row 28 with a positive entry in TokuYukaSiyo(1,
                    ' 1) gives 19, which the label code below shows as "32".
                    SuiheiyukaNo = n - 9
                Else
                    SuiheiyukaNo = 0
                End If
            ElseIf WorkStyle = 32 Then
                SuiheiyukaNo = 0
            End If
        Else
            ' Also catches rows 16, 26, and 32 or higher.
            SuiheiyukaNo = 0
        End If

        ' 0 and any negative value share this label with 1, so a cleared number still shows ①.
        If SuiheiyukaNo <= 1 Then
            Label仕様番号.Text = "①"
        ElseIf SuiheiyukaNo <= 16 Then
            ' At most one of these tests can match, since each compares against a different value
            ' from 2 to 16.
            If SuiheiyukaNo = 2 Then Label仕様番号.Text = "②"
            If SuiheiyukaNo = 3 Then Label仕様番号.Text = "③"
            If SuiheiyukaNo = 4 Then Label仕様番号.Text = "④"
            If SuiheiyukaNo = 5 Then Label仕様番号.Text = "⑤"
            If SuiheiyukaNo = 6 Then Label仕様番号.Text = "⑥"
            If SuiheiyukaNo = 7 Then Label仕様番号.Text = "⑦"
            If SuiheiyukaNo = 8 Then Label仕様番号.Text = "⑧"
            If SuiheiyukaNo = 9 Then Label仕様番号.Text = "⑨"
            If SuiheiyukaNo = 10 Then Label仕様番号.Text = "⑩"
            If SuiheiyukaNo = 11 Then Label仕様番号.Text = "⑪"
            If SuiheiyukaNo = 12 Then Label仕様番号.Text = "⑫"
            If SuiheiyukaNo = 13 Then Label仕様番号.Text = "⑬"
            If SuiheiyukaNo = 14 Then Label仕様番号.Text = "⑭"
            If SuiheiyukaNo = 15 Then Label仕様番号.Text = "⑮"
            If SuiheiyukaNo = 16 Then Label仕様番号.Text = "⑯"
        ElseIf SuiheiyukaNo >= 18 And SuiheiyukaNo <= 22 Then
            ' Values 18 to 22 show as the plain text "31" to "35", which is the value plus 13. A
            ' value of 17, or anything above 22, matches no branch and leaves the label as it was.
            If SuiheiyukaNo = 18 Then Label仕様番号.Text = "31"
            If SuiheiyukaNo = 19 Then Label仕様番号.Text = "32"
            If SuiheiyukaNo = 20 Then Label仕様番号.Text = "33"
            If SuiheiyukaNo = 21 Then Label仕様番号.Text = "34"
            If SuiheiyukaNo = 22 Then Label仕様番号.Text = "35"
        End If
    End Sub

    ''' <summary>
    ''' The six applicant boxes form two paired rows, 氏名 with 名称 and 住所 with 所在地, followed by 郵番 and
    ''' 電話 each on a row of its own. Left and Right both jump to the other box of the pair, and Up
    ''' from the top row wraps to 電話.
    ''' </summary>
    Private Sub Text調査申込氏名_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text調査申込氏名.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text調査申込電話.Focus()
                e.Handled = True
            Case Keys.Left
                Text調査申込名称.Focus()
                e.Handled = True
            Case Keys.Right
                Text調査申込名称.Focus()
                e.Handled = True
            Case Keys.Down
                ' Down from 氏名 lands on 住所, just as Down from 名称 lands on 所在地, so the column is
                ' kept.
                Text調査申込住所.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors 氏名: Left and Right both return to 氏名, and Up wraps to 電話 as it does from its
    ''' partner.
    ''' </summary>
    Private Sub Text調査申込名称_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text調査申込名称.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text調査申込電話.Focus()
                e.Handled = True
            Case Keys.Left
                Text調査申込氏名.Focus()
                e.Handled = True
            Case Keys.Right
                Text調査申込氏名.Focus()
                e.Handled = True
            Case Keys.Down
                Text調査申込所在地.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Up stays in the left column and returns to 氏名, while Down leaves the pair for 郵番, the same
    ''' target 所在地 uses.
    ''' </summary>
    Private Sub Text調査申込住所_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text調査申込住所.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text調査申込氏名.Focus()
                e.Handled = True
            Case Keys.Left
                Text調査申込所在地.Focus()
                e.Handled = True
            Case Keys.Right
                Text調査申込所在地.Focus()
                e.Handled = True
            Case Keys.Down
                Text調査申込郵番.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Right-hand partner of 住所: Up returns to 名称 and Down joins 郵番.
    ''' </summary>
    Private Sub Text調査申込所在地_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text調査申込所在地.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text調査申込名称.Focus()
                e.Handled = True
            Case Keys.Left
                Text調査申込住所.Focus()
                e.Handled = True
            Case Keys.Right
                Text調査申込住所.Focus()
                e.Handled = True
            Case Keys.Down
                Text調査申込郵番.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' 郵番 has no partner, so Left and Right are swallowed and focus stays put. Up always returns to
    ''' 住所, never to 所在地, even when focus arrived from 所在地.
    ''' </summary>
    Private Sub Text調査申込郵番_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text調査申込郵番.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text調査申込住所.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text調査申込電話.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Last row of the grid: Down wraps to 氏名 to close the vertical loop, and Left and Right are
    ''' swallowed as on 郵番.
    ''' </summary>
    Private Sub Text調査申込電話_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text調査申込電話.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text調査申込郵番.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text調査申込氏名.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Enter walks the applicant boxes in the order 氏名, 名称, 住所, 所在地, 郵番, 電話 and then back to 氏名.
    ''' Marking the key handled keeps the carriage return out of the box's text.
    ''' </summary>
    Private Sub Text調査申込氏名_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査申込氏名.KeyPress
        If e.KeyChar = Chr(13) Then
            Text調査申込名称.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter from 名称 goes to 住所, not down the right column to 所在地, because the cycle reads each
    ''' pair left to right.
    ''' </summary>
    Private Sub Text調査申込名称_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査申込名称.KeyPress
        If e.KeyChar = Chr(13) Then
            Text調査申込住所.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' 住所 hands Enter on to its right-hand partner, as in the first pair.
    ''' </summary>
    Private Sub Text調査申込住所_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査申込住所.KeyPress
        If e.KeyChar = Chr(13) Then
            Text調査申込所在地.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' 所在地 ends the paired rows, so Enter drops to 郵番.
    ''' </summary>
    Private Sub Text調査申込所在地_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査申込所在地.KeyPress
        If e.KeyChar = Chr(13) Then
            Text調査申込郵番.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from 郵番 to 電話, the same box the Down arrow reaches.
    ''' </summary>
    Private Sub Text調査申込郵番_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査申込郵番.KeyPress
        If e.KeyChar = Chr(13) Then
            Text調査申込電話.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Closes the six-box Enter cycle by returning to 氏名, the same box Down reaches from here.
    ''' </summary>
    Private Sub Text調査申込電話_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査申込電話.KeyPress
        If e.KeyChar = Chr(13) Then
            Text調査申込氏名.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The floor boxes form three rows, ３階, ２階 and １階, each pairing a 床 box with a 小屋 box, with 地階床
    ''' alone at the bottom. Left and Right switch within a row, and Up from ３階床 wraps to 地階床.
    ''' </summary>
    Private Sub Text調査３階床_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text調査３階床.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text調査地階床.Focus()
                e.Handled = True
            Case Keys.Left
                Text調査３階小屋.Focus()
                e.Handled = True
            Case Keys.Right
                Text調査３階小屋.Focus()
                e.Handled = True
            Case Keys.Down
                Text調査２階床.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Up from the top of the 小屋 column wraps to １階小屋 and skips 地階床, although Down from １階小屋 does
    ''' reach 地階床.
    ''' </summary>
    Private Sub Text調査３階小屋_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text調査３階小屋.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text調査１階小屋.Focus()
                e.Handled = True
            Case Keys.Left
                Text調査３階床.Focus()
                e.Handled = True
            Case Keys.Right
                Text調査３階床.Focus()
                e.Handled = True
            Case Keys.Down
                Text調査２階小屋.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Middle row: Up and Down stay in the 床 column, moving toward ３階床 and １階床.
    ''' </summary>
    Private Sub Text調査２階床_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text調査２階床.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text調査３階床.Focus()
                e.Handled = True
            Case Keys.Left
                Text調査２階小屋.Focus()
                e.Handled = True
            Case Keys.Right
                Text調査２階小屋.Focus()
                e.Handled = True
            Case Keys.Down
                Text調査１階床.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' The middle 小屋 box moves only within its own column and row.
    ''' </summary>
    Private Sub Text調査２階小屋_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text調査２階小屋.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text調査３階小屋.Focus()
                e.Handled = True
            Case Keys.Left
                Text調査２階床.Focus()
                e.Handled = True
            Case Keys.Right
                Text調査２階床.Focus()
                e.Handled = True
            Case Keys.Down
                Text調査１階小屋.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Down reaches 地階床, the only box below the ３階 to １階 rows.
    ''' </summary>
    Private Sub Text調査１階床_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text調査１階床.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text調査２階床.Focus()
                e.Handled = True
            Case Keys.Left
                Text調査１階小屋.Focus()
                e.Handled = True
            Case Keys.Right
                Text調査１階小屋.Focus()
                e.Handled = True
            Case Keys.Down
                Text調査地階床.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Both bottom-row boxes send Down to 地階床, so the 小屋 column also ends there.
    ''' </summary>
    Private Sub Text調査１階小屋_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text調査１階小屋.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text調査２階小屋.Focus()
                e.Handled = True
            Case Keys.Left
                Text調査１階床.Focus()
                e.Handled = True
            Case Keys.Right
                Text調査１階床.Focus()
                e.Handled = True
            Case Keys.Down
                Text調査地階床.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' 地階床 has no row partner, so Left and Right are swallowed. Up returns to １階床 and Down wraps to
    ''' ３階床, which closes the 床 column loop.
    ''' </summary>
    Private Sub Text調査地階床_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text調査地階床.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text調査１階床.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text調査３階床.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Enter walks down the 床 column (３階床, ２階床, １階床, 地階床), then down the 小屋 column (３階小屋, ２階小屋,
    ''' １階小屋), and back to ３階床. This order differs from the arrow grid, where Down from 地階床 goes to
    ''' ３階床.
    ''' </summary>
    Private Sub Text調査３階床_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査３階床.KeyPress
        If e.KeyChar = Chr(13) Then
            Text調査２階床.Focus()
            e.Handled = True
        Else
            ' Typed characters other than the digits 0 to 9, the period and backspace are dropped
            ' by marking them handled, so typing never puts letters or signs into the floor boxes.
            If e.KeyChar < "0" Or e.KeyChar > "9" Then
                ' Backspace is let through so that deleting still works while the filter is
                ' active.
                If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same character filter as ３階床. Enter continues down the 床 column to １階床.
    ''' </summary>
    Private Sub Text調査２階床_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査２階床.KeyPress
        If e.KeyChar = Chr(13) Then
            Text調査１階床.Focus()
            e.Handled = True
        Else
            If e.KeyChar < "0" Or e.KeyChar > "9" Then
                If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter from １階床 steps to 地階床, the last box of the 床 column.
    ''' </summary>
    Private Sub Text調査１階床_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査１階床.KeyPress
        If e.KeyChar = Chr(13) Then
            Text調査地階床.Focus()
            e.Handled = True
        Else
            If e.KeyChar < "0" Or e.KeyChar > "9" Then
                If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' After 地階床, Enter starts the 小屋 column at its top instead of wrapping to ３階床.
    ''' </summary>
    Private Sub Text調査地階床_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査地階床.KeyPress
        If e.KeyChar = Chr(13) Then
            Text調査３階小屋.Focus()
            e.Handled = True
        Else
            If e.KeyChar < "0" Or e.KeyChar > "9" Then
                If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter moves one step down the 小屋 column.
    ''' </summary>
    Private Sub Text調査３階小屋_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査３階小屋.KeyPress
        If e.KeyChar = Chr(13) Then
            Text調査２階小屋.Focus()
            e.Handled = True
        Else
            If e.KeyChar < "0" Or e.KeyChar > "9" Then
                If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter reaches the last 小屋 box.
    ''' </summary>
    Private Sub Text調査２階小屋_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査２階小屋.KeyPress
        If e.KeyChar = Chr(13) Then
            Text調査１階小屋.Focus()
            e.Handled = True
        Else
            If e.KeyChar < "0" Or e.KeyChar > "9" Then
                If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes the seven-box Enter cycle by returning to ３階床. The character filter matches the other
    ''' floor boxes.
    ''' </summary>
    Private Sub Text調査１階小屋_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査１階小屋.KeyPress
        If e.KeyChar = Chr(13) Then
            Text調査３階床.Focus()
            e.Handled = True
        Else
            If e.KeyChar < "0" Or e.KeyChar > "9" Then
                If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The work boxes form four rows of 種別, 施工 and 内容, with 特記 below them. Right moves 種別 to 施工 to
    ''' 内容 and wraps to 種別, Left goes the other way, and Up from row 1 of the 種別 column wraps to row
    ''' 4.
    ''' </summary>
    Private Sub Text調査工事種別１_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text調査工事種別１.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text調査工事種別４.Focus()
                e.Handled = True
            Case Keys.Left
                Text調査工事内容１.Focus()
                e.Handled = True
            Case Keys.Right
                Text調査工事施工１.Focus()
                e.Handled = True
            Case Keys.Down
                Text調査工事種別２.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' The 施工 column wraps on itself: Up from row 1 goes to 施工４, and Down from row 4 goes to 施工１.
    ''' </summary>
    Private Sub Text調査工事施工１_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text調査工事施工１.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text調査工事施工４.Focus()
                e.Handled = True
            Case Keys.Left
                Text調査工事種別１.Focus()
                e.Handled = True
            Case Keys.Right
                Text調査工事内容１.Focus()
                e.Handled = True
            Case Keys.Down
                Text調査工事施工２.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' The 内容 column does not wrap on itself. Up from row 1 goes to 特記, so 内容１ to 内容４ and 特記 form a
    ''' five-box loop.
    ''' </summary>
    Private Sub Text調査工事内容１_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text調査工事内容１.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text調査工事特記.Focus()
                e.Handled = True
            Case Keys.Left
                Text調査工事施工１.Focus()
                e.Handled = True
            Case Keys.Right
                Text調査工事種別１.Focus()
                e.Handled = True
            Case Keys.Down
                Text調査工事内容２.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Rows 2 and 3 follow the pattern of row 1, with Up and Down moving one row within the column.
    ''' </summary>
    Private Sub Text調査工事種別２_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text調査工事種別２.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text調査工事種別１.Focus()
                e.Handled = True
            Case Keys.Left
                Text調査工事内容２.Focus()
                e.Handled = True
            Case Keys.Right
                Text調査工事施工２.Focus()
                e.Handled = True
            Case Keys.Down
                Text調査工事種別３.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub Text調査工事施工２_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text調査工事施工２.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text調査工事施工１.Focus()
                e.Handled = True
            Case Keys.Left
                Text調査工事種別２.Focus()
                e.Handled = True
            Case Keys.Right
                Text調査工事内容２.Focus()
                e.Handled = True
            Case Keys.Down
                Text調査工事施工３.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Left and Right from 内容 wrap around the row: Left goes to 施工 and Right goes back to 種別.
    ''' </summary>
    Private Sub Text調査工事内容２_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text調査工事内容２.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text調査工事内容１.Focus()
                e.Handled = True
            Case Keys.Left
                Text調査工事施工２.Focus()
                e.Handled = True
            Case Keys.Right
                Text調査工事種別２.Focus()
                e.Handled = True
            Case Keys.Down
                Text調査工事内容３.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub Text調査工事種別３_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text調査工事種別３.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text調査工事種別２.Focus()
                e.Handled = True
            Case Keys.Left
                Text調査工事内容３.Focus()
                e.Handled = True
            Case Keys.Right
                Text調査工事施工３.Focus()
                e.Handled = True
            Case Keys.Down
                Text調査工事種別４.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub Text調査工事施工３_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text調査工事施工３.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text調査工事施工２.Focus()
                e.Handled = True
            Case Keys.Left
                Text調査工事種別３.Focus()
                e.Handled = True
            Case Keys.Right
                Text調査工事内容３.Focus()
                e.Handled = True
            Case Keys.Down
                Text調査工事施工４.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub Text調査工事内容３_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text調査工事内容３.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text調査工事内容２.Focus()
                e.Handled = True
            Case Keys.Left
                Text調査工事施工３.Focus()
                e.Handled = True
            Case Keys.Right
                Text調査工事種別３.Focus()
                e.Handled = True
            Case Keys.Down
                Text調査工事内容４.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Down from 種別４ wraps to 種別１, keeping the 種別 column a four-box loop.
    ''' </summary>
    Private Sub Text調査工事種別４_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text調査工事種別４.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text調査工事種別３.Focus()
                e.Handled = True
            Case Keys.Left
                Text調査工事内容４.Focus()
                e.Handled = True
            Case Keys.Right
                Text調査工事施工４.Focus()
                e.Handled = True
            Case Keys.Down
                Text調査工事種別１.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Down from 施工４ wraps to 施工１, keeping the 施工 column a four-box loop.
    ''' </summary>
    Private Sub Text調査工事施工４_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text調査工事施工４.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text調査工事施工３.Focus()
                e.Handled = True
            Case Keys.Left
                Text調査工事種別４.Focus()
                e.Handled = True
            Case Keys.Right
                Text調査工事内容４.Focus()
                e.Handled = True
            Case Keys.Down
                Text調査工事施工１.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Down from 内容４ goes to 特記 rather than wrapping to 内容１.
    ''' </summary>
    Private Sub Text調査工事内容４_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text調査工事内容４.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text調査工事内容３.Focus()
                e.Handled = True
            Case Keys.Left
                Text調査工事施工４.Focus()
                e.Handled = True
            Case Keys.Right
                Text調査工事種別４.Focus()
                e.Handled = True
            Case Keys.Down
                Text調査工事特記.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' 特記 stands alone below the rows, so Left and Right are swallowed. Up returns to 内容４ and Down
    ''' wraps to 内容１.
    ''' </summary>
    Private Sub Text調査工事特記_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text調査工事特記.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text調査工事内容４.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text調査工事内容１.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Enter reads the work boxes row by row (種別, 施工, 内容 for rows 1 to 4), then 特記, then back to
    ''' 種別１, a thirteen-box cycle. None of these boxes filters the characters typed.
    ''' </summary>
    Private Sub Text調査工事種別１_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査工事種別１.KeyPress
        If e.KeyChar = Chr(13) Then
            Text調査工事施工１.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text調査工事施工１_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査工事施工１.KeyPress
        If e.KeyChar = Chr(13) Then
            Text調査工事内容１.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter at the end of a row moves to 種別 in the next row, not to the next 内容 box as Down does.
    ''' </summary>
    Private Sub Text調査工事内容１_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査工事内容１.KeyPress
        If e.KeyChar = Chr(13) Then
            Text調査工事種別２.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text調査工事種別２_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査工事種別２.KeyPress
        If e.KeyChar = Chr(13) Then
            Text調査工事施工２.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text調査工事施工２_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査工事施工２.KeyPress
        If e.KeyChar = Chr(13) Then
            Text調査工事内容２.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text調査工事内容２_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査工事内容２.KeyPress
        If e.KeyChar = Chr(13) Then
            Text調査工事種別３.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text調査工事種別３_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査工事種別３.KeyPress
        If e.KeyChar = Chr(13) Then
            Text調査工事施工３.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text調査工事施工３_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査工事施工３.KeyPress
        If e.KeyChar = Chr(13) Then
            Text調査工事内容３.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text調査工事内容３_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査工事内容３.KeyPress
        If e.KeyChar = Chr(13) Then
            Text調査工事種別４.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text調査工事種別４_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査工事種別４.KeyPress
        If e.KeyChar = Chr(13) Then
            Text調査工事施工４.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text調査工事施工４_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査工事施工４.KeyPress
        If e.KeyChar = Chr(13) Then
            Text調査工事内容４.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter leaves the last row for 特記.
    ''' </summary>
    Private Sub Text調査工事内容４_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査工事内容４.KeyPress
        If e.KeyChar = Chr(13) Then
            Text調査工事特記.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Closes the thirteen-box Enter cycle back at 種別１.
    ''' </summary>
    Private Sub Text調査工事特記_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text調査工事特記.KeyPress
        If e.KeyChar = Chr(13) Then
            Text調査工事種別１.Focus()
            e.Handled = True
        End If
    End Sub

    '最前面に表示
    Private Sub Check最前面_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check最前面.CheckedChanged
        ' Unchecking sets TopMost back to False, so the form's z-order follows the box both ways.
        Me.TopMost = Check最前面.Checked
    End Sub

End Class
