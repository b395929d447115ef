' Keyboard handling for several groups of text boxes on the form, plus one button that derives two
' values from other text fields. Arrow keys move focus around closed loops of boxes, Enter moves
' to the next box in a fixed order, and numeric boxes drop every typed character except digits,
' backspace and the period. The floor boxes form a two-column, five-row grid: Up and Down wrap
' within a column, Left and Right jump to the partner in the same row, and Enter zigzags through
' the rows. The button reads a height, two widths and an element description from the Text壁仕変
' fields, then writes a truncated strength and an integer stiffness to two output fields.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents is what lets the Handles clause on Text地盤注意事項_KeyDown bind to this box.
    ''' </summary>
    Friend WithEvents Text地盤注意事項 As System.Windows.Forms.TextBox

    '制震仕口
    Private Sub Text制震仕口耐力_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text制震仕口耐力.KeyPress
        ' Chr(13) is Enter; it skips Text制震仕口剛性 when that box is disabled, because a disabled
        ' control cannot take focus.
        If e.KeyChar = Chr(13) Then
            If Text制震仕口剛性.Enabled = True Then
                Text制震仕口剛性.Focus()
            Else
                Text制震仕口.Focus()
            End If
            ' Marking Enter handled stops the carriage return from reaching the text box after
            ' focus has moved.
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter here always goes on to Text制震仕口, completing the order 耐力, 剛性, 仕口.
    ''' </summary>
    Private Sub Text制震仕口剛性_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text制震仕口剛性.KeyPress
        If e.KeyChar = Chr(13) Then
            Text制震仕口.Focus()
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' The three note boxes form a ring: Down goes 地盤, 地形, 基礎, then back to 地盤, and Up walks the
    ''' same ring in reverse. Left and Right are marked handled but move no focus.
    ''' </summary>
    Private Sub Text地盤注意事項_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text地盤注意事項.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text基礎注意事項.Focus()
                e.Handled = True
            Case Keys.Down
                Text地形注意事項.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Middle box of the note ring; Up returns to Text地盤注意事項 and Down goes on to Text基礎注意事項.
    ''' </summary>
    Private Sub Text地形注意事項_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text地形注意事項.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text地盤注意事項.Focus()
                e.Handled = True
            Case Keys.Down
                Text基礎注意事項.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Last box of the note ring; Down wraps around to Text地盤注意事項.
    ''' </summary>
    Private Sub Text基礎注意事項_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text基礎注意事項.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text地形注意事項.Focus()
                e.Handled = True
            Case Keys.Down
                Text地盤注意事項.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Column 仕様 of the grid. Up from row 1 wraps to row 5, and both Left and Right go to Text床倍率1
    ''' in the same row, since each row has only two boxes.
    ''' </summary>
    Private Sub Text床倍率仕様1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text床倍率仕様1.KeyDown

        Select Case e.KeyCode
            Case Keys.Up
                Text床倍率仕様5.Focus()
                e.Handled = True
            Case Keys.Down
                Text床倍率仕様2.Focus()
                e.Handled = True
            Case Keys.Left
                Text床倍率1.Focus()
                e.Handled = True
            Case Keys.Right
                Text床倍率1.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' The 床倍率 column mirrors the 仕様 column. For example, Up from row 1 goes to Text床倍率5, and Left
    ''' or Right returns to Text床倍率仕様1.
    ''' </summary>
    Private Sub Text床倍率1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text床倍率1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text床倍率5.Focus()
                e.Handled = True
            Case Keys.Down
                Text床倍率2.Focus()
                e.Handled = True
            Case Keys.Left
                Text床倍率仕様1.Focus()
                e.Handled = True
            Case Keys.Right
                Text床倍率仕様1.Focus()
                e.Handled = True

        End Select

    End Sub
    ''' <summary>
    ''' Row 2: Up and Down stay in the 仕様 column, and either sideways key crosses to Text床倍率2.
    ''' </summary>
    Private Sub Text床倍率仕様2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text床倍率仕様2.KeyDown


        Select Case e.KeyCode
            Case Keys.Up
                Text床倍率仕様1.Focus()
                e.Handled = True
            Case Keys.Down
                Text床倍率仕様3.Focus()
                e.Handled = True
            Case Keys.Left
                Text床倍率2.Focus()
                e.Handled = True
            Case Keys.Right
                Text床倍率2.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Row 2 of the 床倍率 column: Up goes to row 1, Down to row 3, and either sideways key goes to
    ''' Text床倍率仕様2.
    ''' </summary>
    Private Sub Text床倍率2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text床倍率2.KeyDown

        Select Case e.KeyCode
            Case Keys.Up
                Text床倍率1.Focus()
                e.Handled = True
            Case Keys.Down
                Text床倍率3.Focus()
                e.Handled = True
            Case Keys.Left
                Text床倍率仕様2.Focus()
                e.Handled = True
            Case Keys.Right
                Text床倍率仕様2.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Row 3 follows the same pattern; for example, Down goes to Text床倍率仕様4 and Left goes to
    ''' Text床倍率3.
    ''' </summary>
    Private Sub Text床倍率仕様3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text床倍率仕様3.KeyDown


        Select Case e.KeyCode
            Case Keys.Up
                Text床倍率仕様2.Focus()
                e.Handled = True
            Case Keys.Down
                Text床倍率仕様4.Focus()
                e.Handled = True
            Case Keys.Left
                Text床倍率3.Focus()
                e.Handled = True
            Case Keys.Right
                Text床倍率3.Focus()
                e.Handled = True
        End Select

    End Sub
    ''' <summary>
    ''' Row 3 of the 床倍率 column; its sideways partner is Text床倍率仕様3.
    ''' </summary>
    Private Sub Text床倍率3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text床倍率3.KeyDown

        Select Case e.KeyCode
            Case Keys.Up
                Text床倍率2.Focus()
                e.Handled = True
            Case Keys.Down
                Text床倍率4.Focus()
                e.Handled = True
            Case Keys.Left
                Text床倍率仕様3.Focus()
                e.Handled = True
            Case Keys.Right
                Text床倍率仕様3.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Row 4 of the 仕様 column; its sideways partner is Text床倍率4.
    ''' </summary>
    Private Sub Text床倍率仕様4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text床倍率仕様4.KeyDown


        Select Case e.KeyCode
            Case Keys.Up
                Text床倍率仕様3.Focus()
                e.Handled = True
            Case Keys.Down
                Text床倍率仕様5.Focus()
                e.Handled = True
            Case Keys.Left
                Text床倍率4.Focus()
                e.Handled = True
            Case Keys.Right
                Text床倍率4.Focus()
                e.Handled = True
        End Select

    End Sub
    ''' <summary>
    ''' Row 4 of the 床倍率 column; its sideways partner is Text床倍率仕様4.
    ''' </summary>
    Private Sub Text床倍率4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text床倍率4.KeyDown


        Select Case e.KeyCode
            Case Keys.Up
                Text床倍率3.Focus()
                e.Handled = True
            Case Keys.Down
                Text床倍率5.Focus()
                e.Handled = True
            Case Keys.Left
                Text床倍率仕様4.Focus()
                e.Handled = True
            Case Keys.Right
                Text床倍率仕様4.Focus()
                e.Handled = True
        End Select

    End Sub
    ''' <summary>
    ''' Last row of the 仕様 column: Down wraps to Text床倍率仕様1, closing that column's loop.
    ''' </summary>
    Private Sub Text床倍率仕様5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text床倍率仕様5.KeyDown


        Select Case e.KeyCode
            Case Keys.Up
                Text床倍率仕様4.Focus()
                e.Handled = True
            Case Keys.Down
                Text床倍率仕様1.Focus()
                e.Handled = True
            Case Keys.Left
                Text床倍率5.Focus()
                e.Handled = True
            Case Keys.Right
                Text床倍率5.Focus()
                e.Handled = True
        End Select

    End Sub
    ''' <summary>
    ''' Last row of the 床倍率 column: Down wraps to Text床倍率1.
    ''' </summary>
    Private Sub Text床倍率5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text床倍率5.KeyDown

        Select Case e.KeyCode
            Case Keys.Up
                Text床倍率4.Focus()
                e.Handled = True
            Case Keys.Down
                Text床倍率1.Focus()
                e.Handled = True
            Case Keys.Left
                Text床倍率仕様5.Focus()
                e.Handled = True
            Case Keys.Right
                Text床倍率仕様5.Focus()
                e.Handled = True
        End Select

    End Sub


    ''' <summary>
    ''' Enter walks the grid row by row: 仕様1, 床倍率1, 仕様2, 床倍率2 and so on. The 仕様 boxes have no
    ''' character filter, so they accept any text.
    ''' </summary>
    Private Sub Text床倍率仕様1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text床倍率仕様1.KeyPress

        If e.KeyChar = Chr(13) Then
            Text床倍率1.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The 床倍率 boxes add the same digits, backspace and period filter used by the other numeric
    ''' boxes; Enter moves down to the next row's 仕様 box.
    ''' </summary>
    Private Sub Text床倍率1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text床倍率1.KeyPress

        If e.KeyChar = Chr(13) Then
            Text床倍率仕様2.Focus()
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from 仕様2 to its partner Text床倍率2.
    ''' </summary>
    Private Sub Text床倍率仕様2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text床倍率仕様2.KeyPress

        If e.KeyChar = Chr(13) Then
            Text床倍率2.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter moves on to row 3, and the character filter applies.
    ''' </summary>
    Private Sub Text床倍率2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text床倍率2.KeyPress

        If e.KeyChar = Chr(13) Then
            Text床倍率仕様3.Focus()
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from 仕様3 to its partner Text床倍率3.
    ''' </summary>
    Private Sub Text床倍率仕様3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text床倍率仕様3.KeyPress
        If e.KeyChar = Chr(13) Then
            Text床倍率3.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter moves on to row 4, and the character filter applies.
    ''' </summary>
    Private Sub Text床倍率3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text床倍率3.KeyPress
        If e.KeyChar = Chr(13) Then
            Text床倍率仕様4.Focus()
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter moves from 仕様4 to its partner Text床倍率4.
    ''' </summary>
    Private Sub Text床倍率仕様4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text床倍率仕様4.KeyPress
        If e.KeyChar = Chr(13) Then
            Text床倍率4.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter moves on to row 5, and the character filter applies.
    ''' </summary>
    Private Sub Text床倍率4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text床倍率4.KeyPress
        If e.KeyChar = Chr(13) Then
            Text床倍率仕様5.Focus()
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter moves from 仕様5 to its partner Text床倍率5.
    ''' </summary>
    Private Sub Text床倍率仕様5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text床倍率仕様5.KeyPress
        If e.KeyChar = Chr(13) Then
            Text床倍率5.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter in the last box wraps back to Text床倍率仕様1, so the Enter order is also a closed loop.
    ''' </summary>
    Private Sub Text床倍率5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text床倍率5.KeyPress
        If e.KeyChar = Chr(13) Then
            Text床倍率仕様1.Focus()
            e.Handled = True
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
    End Sub


    Private Sub Button筋かい耐力計算_Click(sender As System.Object, e As System.EventArgs) Handles Button筋かい耐力計算.Click
        ' The working values are Single; every derived number starts at 0 and is only replaced
        ' once the checks below pass.
        Dim 壁高さ As Single = 0
        Dim 大壁巾 As Single = 0
        Dim 筋かい巾 As Single = 0
        Dim 筋かい耐力 As Single = 0
        Dim 筋かい剛性 As Single = 0
        '筋かい耐力

        If Val(Text壁仕変２１.Text) = 0 Or Val(Text壁仕変２３.Text) = 0 Or Val(Text壁仕変２２.Text) = 0 Then          'v17.20 ADD IF~RETURN
            ' Val returns 0 for empty or non-numeric text, so a missing height or width ends the
            ' handler with no message and leaves the outputs unchanged.
            Exit Sub
        End If
        ' The description in Text壁仕変２０ must contain 筋かい; without it, a message is shown and
        ' nothing is computed.
        If InStr(Text壁仕変２０.Text, "筋かい") = 0 Then
            MessageBox.Show("軸組要素に、筋かいは無いので、抽出できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        ' Answering No leaves both output fields as they were.
        If MessageBox.Show("軸組要素より、筋かいの基準耐力・基準剛性を、抽出します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            Exit Sub
        End If

        壁高さ = Val(Text壁仕変２１.Text)
        大壁巾 = Val(Text壁仕変２３.Text)
        筋かい巾 = Val(Text壁仕変２２.Text)

        ' The 土塗壁 labels are tested before the plain 筋かい case, because they also contain 筋かい and
        ' would otherwise match the generic branch. Each one subtracts its constant (2.4, 2.8, 3.5
        ' or 3.9) from 壁高さ before multiplying by 筋かい巾. Fix(x*100+0.01)/100 truncates to two
        ' decimals, and the +0.01 absorbs Single rounding. For example, 3.2*1.5 may come out as
        ' 479.99997 after *100; adding 0.01 gives 480.00997, and Fix then /100 yields 4.80.
        If InStr(Text壁仕変２０.Text, "土塗壁40≦t<50 筋かい") > 0 Then          'v13.0 土塗壁を追加
            筋かい耐力 = Fix((Val(壁高さ) - 2.4) * Val(筋かい巾) * 100 + 0.01) / 100
        ElseIf InStr(Text壁仕変２０.Text, "土塗壁50≦t<70 筋かい") > 0 Then          'v13.0 土塗壁を追加
            筋かい耐力 = Fix((Val(壁高さ) - 2.8) * Val(筋かい巾) * 100 + 0.01) / 100
        ElseIf InStr(Text壁仕変２０.Text, "土塗壁70≦t<90 筋かい") > 0 Then          'v13.0 土塗壁を追加
            筋かい耐力 = Fix((Val(壁高さ) - 3.5) * Val(筋かい巾) * 100 + 0.01) / 100
        ElseIf InStr(Text壁仕変２０.Text, "土塗壁90≦t 筋かい") > 0 Then          'v13.0 土塗壁を追加
            筋かい耐力 = Fix((Val(壁高さ) - 3.9) * Val(筋かい巾) * 100 + 0.01) / 100
        ElseIf InStr(Text壁仕変２０.Text, "筋かい") > 0 Then
            筋かい耐力 = Fix(Val(壁高さ) * Val(筋かい巾) * 100 + 0.01) / 100
        Else
            筋かい耐力 = 0
        End If
        '筋かい剛性
        If InStr(Text壁仕変２０.Text, "土塗壁40≦t<50 筋かい") > 0 Then          'v13.0 土塗壁を追加
            筋かい剛性 = Fix((Val(大壁巾) - 480) * Val(筋かい巾) + 0.01)
        ElseIf InStr(Text壁仕変２０.Text, "土塗壁50≦t<70 筋かい") > 0 Then          'v13.0 土塗壁を追加
            筋かい剛性 = Fix((Val(大壁巾) - 560) * Val(筋かい巾) + 0.01)
        ElseIf InStr(Text壁仕変２０.Text, "土塗壁70≦t<90 筋かい") > 0 Then          'v13.0 土塗壁を追加
            筋かい剛性 = Fix((Val(大壁巾) - 680) * Val(筋かい巾) + 0.01)
        ElseIf InStr(Text壁仕変２０.Text, "土塗壁90≦t 筋かい") > 0 Then          'v13.0 土塗壁を追加
            筋かい剛性 = Fix((Val(大壁巾) - 750) * Val(筋かい巾) + 0.01)
        ElseIf InStr(Text壁仕変２０.Text, "筋かい") > 0 Then
            筋かい剛性 = Fix(Val(大壁巾) * Val(筋かい巾) + 0.01)
        Else
            筋かい剛性 = 0
        End If

        '出力
        If 筋かい耐力 > 0 Then
            ' The strength is shown with two decimals, for example 4.8 becomes "4.80". A zero or
            ' negative result clears the box instead, such as a height below the subtracted
            ' constant.
            Text壁仕変４１.Text = Format(筋かい耐力, "0.00")
        Else
            Text壁仕変４１.Text = ""
        End If
        ' The stiffness uses the same branch order, subtracting 480, 560, 680 or 750 from 大壁巾 for
        ' the 土塗壁 labels. It is then truncated to a whole number, so 大壁巾 1000 and 筋かい巾 1.5 give
        ' 1500, and 土塗壁40≦t<50 gives (1000-480)*1.5 = 780.
        If 筋かい剛性 > 0 Then
            ' The Single is converted implicitly to text here, so no decimal format is applied.
            Text壁仕変４３.Text = 筋かい剛性
        Else
            ' A non-positive stiffness clears the field, just as the strength output does.
            Text壁仕変４３.Text = ""
        End If

    End Sub
End Class
