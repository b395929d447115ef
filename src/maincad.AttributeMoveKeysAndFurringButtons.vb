' Handles keyboard navigation and input filtering for four move-attribute text boxes, saves sample
' text to a binary file, toggles a divider-line menu check, and extends a wall-spec panel with a
' calculation of adjusted strength and stiffness values. The arrow-key handlers move focus around
' a two-by-two grid of boxes. Enter in any of those boxes calls 線分等属性移動設定 to apply the values. The
' panel buttons share eight result labels. The calculation fills the labels and enables the
' transfer buttons, and the transfer buttons copy label pairs back into the wall-spec inputs.
Option Strict Off
Option Explicit On

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The four boxes form a two-by-two grid with the coordinate boxes on the left, X above Y.
    ''' Every arrow key is marked handled, whether or not focus moves. Left reaches the X coordinate
    ''' box only when WorkStyle is 110 and that box is enabled.
    ''' </summary>
    Private Sub Text属性移動Ｘ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text属性移動Ｘ.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                e.Handled = True
            Case Keys.Left
                If WorkStyle = 110 And Text属性移動座標Ｘ.Enabled Then
                    Text属性移動座標Ｘ.Focus()
                End If
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text属性移動Ｙ.Focus()
                e.Handled = True
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' This is the lower-row counterpart of the X handler. Up returns to the X move box, and Left
    ''' goes to the Y coordinate box under the same WorkStyle 110 and Enabled test.
    ''' </summary>
    Private Sub Text属性移動Ｙ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text属性移動Ｙ.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text属性移動Ｘ.Focus()
                e.Handled = True
            Case Keys.Left
                If WorkStyle = 110 And Text属性移動座標Ｙ.Enabled Then
                    Text属性移動座標Ｙ.Focus()
                End If
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                e.Handled = True
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Leaving a coordinate box has no WorkStyle check: Right always returns to the move box in the
    ''' same row.
    ''' </summary>
    Private Sub Text属性移動座標Ｘ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text属性移動座標Ｘ.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                Text属性移動Ｘ.Focus()
                e.Handled = True
            Case Keys.Down
                Text属性移動座標Ｙ.Focus()
                e.Handled = True
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' From this bottom-left box, only Up and Right move focus; Left and Down are swallowed.
    ''' </summary>
    Private Sub Text属性移動座標Ｙ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text属性移動座標Ｙ.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text属性移動座標Ｘ.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                Text属性移動Ｙ.Focus()
                e.Handled = True
            Case Keys.Down
                e.Handled = True
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' One handler serves all four boxes. Enter is swallowed and applies the settings at once. Any
    ''' other character must be a digit, backspace, period or minus. Characters are checked one at a
    ''' time, not the order or count in the resulting text.
    ''' </summary>
    Private Sub Text数字以外３_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text属性移動座標Ｘ.KeyPress, Text属性移動座標Ｙ.KeyPress, Text属性移動Ｘ.KeyPress, Text属性移動Ｙ.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            線分等属性移動設定()
            Exit Sub
        End If
        If e.KeyChar < "0" Or e.KeyChar > "9" Then
            If Not e.KeyChar = Chr(8) And Not e.KeyChar = "." And Not e.KeyChar = "-" Then
                e.Handled = True
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Replaces the sample file in KihonFolder with the sample text after the user confirms. The
    ''' old file is deleted before the text is checked, so an empty text box leaves no file behind.
    ''' Any error from deleting, opening or writing jumps to err_notfound.
    ''' </summary>
    Private Sub Button地盤サンプル保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button地盤サンプル保存.Click
        Dim buff(10) As Object
        Dim fname, RD As String
        Dim opened As Boolean = False
        RD = ""
        fname = ""

        If MessageBox.Show("サンプル内容を、保存します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        On Error GoTo err_notfound
        fname = KihonFolder & "\サンプル.dat"
        RD = Dir(fname) ' ファイルが存在しているか確認。
        If RD <> "" Then
            ' FozonHenkoChk2 chooses between the .NET delete and the VB Kill statement on the same
            ' path.
            If FozonHenkoChk2 Then
                System.IO.File.Delete(fname)
            Else
                Kill(fname) ' 存在していればファイルを消去。
            End If
        End If

        buff(0) = Text地盤基礎サンプル.Text

        If buff(0) = "" Then Exit Sub

        ' The whole 11-slot Object array is written in binary mode with FilePut. Only slot 0 is
        ' filled; the other slots stay Nothing.
        fileNO = FreeFile()
        ' 保存
        FileOpen(fileNO, fname, OpenMode.Binary, OpenAccess.Write)
        ' The error handler reads this flag to decide whether the file number must be closed.
        opened = True
        FilePut(fileNO, buff)
        FileClose(fileNO)
        MessageBox.Show("登録されました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
err_notfound:
        If opened Then FileClose(fileNO)
        MessageBox.Show("「サンプル.DAT」のファイルが、壊れている可能性があります。" & vbCr & vbCr & _
                        "一旦終了し、フォルダから「サンプル.DAT」を削除してから、" & vbCr & _
                        "起動してください。" & vbCr & vbCr & _
                        "デフォルトの状態になります。", "保存不能", _
            MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Sub

    ''' <summary>
    ''' Flips the menu check, then redraws the screen so the divider lines follow the new state.
    ''' </summary>
    Private Sub 分割ライン表示ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 分割ライン表示ToolStripMenuItem.Click
        If 分割ライン表示ToolStripMenuItem.Checked Then
            分割ライン表示ToolStripMenuItem.Checked = False
        Else
            分割ライン表示ToolStripMenuItem.Checked = True
        End If
        GamenSaihyoji()

    End Sub
    ''' <summary>
    ''' Toggles the panel between its narrow width of 611 and a width of 806 that shows GroupBox37.
    ''' Any width other than 611 counts as widened and is set back to 611. Widening clears the
    ''' labels and runs the same calculation as Button胴縁計算_Click. Narrowing only clears the labels.
    ''' </summary>
    Private Sub Button胴縁仕様_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button胴縁仕様.Click
        If Panel壁仕様変更表.Width = 611 Then
            GroupBox37.Visible = True
            Panel壁仕様変更表.Width = 806
            Label修耐1.Text = ""
            Label修耐2.Text = ""
            Label修耐3.Text = ""
            Label修耐4.Text = ""
            Label修剛1.Text = ""
            Label修剛2.Text = ""
            Label修剛3.Text = ""
            Label修剛4.Text = ""
            ToolTip1.SetToolTip(Button胴縁仕様, "胴縁仕様算定非表示")
            Button75転記1.Enabled = False
            Button他転記1.Enabled = False
            Button75転記2.Enabled = False
            Button他転記2.Enabled = False
            If Val(Text壁仕変１１.Text) > 0 Then
                If Val(Text壁仕変１１.Text) <= 2 Then
                    Label修耐1.Text = Format(Val(Text壁仕変１１.Text), "0.00")
                    Label修耐2.Text = Format(Val(Text壁仕変１１.Text) * 3 / 4, "0.00")
                ElseIf Val(Text壁仕変１１.Text) <= 4 Then
                    Label修耐1.Text = Format(Val(Text壁仕変１１.Text) * (1.25 - Val(Text壁仕変１１.Text) / 8), "0.00")
                    Label修耐2.Text = "1.50"
                Else
                    Label修耐1.Text = "3.00"
                    Label修耐2.Text = "1.50"
                End If
            End If
            If Val(Text壁仕変３１.Text) > 0 Then
                If Val(Text壁仕変３１.Text) <= 2 Then
                    Label修耐3.Text = Format(Val(Text壁仕変３１.Text), "0.00")
                    Label修耐4.Text = Format(Val(Text壁仕変３１.Text) * 3 / 4, "0.00")
                ElseIf Val(Text壁仕変３１.Text) <= 4 Then
                    Label修耐3.Text = Format(Val(Text壁仕変３１.Text) * (1.25 - Val(Text壁仕変３１.Text) / 8), "0.00")
                    Label修耐4.Text = "1.50"
                Else
                    Label修耐3.Text = "3.00"
                    Label修耐4.Text = "1.50"
                End If
            End If
            If Val(Text壁仕変１３.Text) > 0 Then
                Label修剛1.Text = Fix(1 / (1 / Val(Text壁仕変１３.Text) + 0.00125))
                Label修剛2.Text = Fix(1 / (1 / Val(Text壁仕変１３.Text) + 0.002))
            End If
            If Val(Text壁仕変３３.Text) > 0 Then
                Label修剛3.Text = Fix(1 / (1 / Val(Text壁仕変３３.Text) + 0.00125))
                Label修剛4.Text = Fix(1 / (1 / Val(Text壁仕変３３.Text) + 0.002))
            End If
            If Val(Text壁仕変１１.Text) > 0 And Val(Text壁仕変１３.Text) > 0 Then
                Button75転記1.Enabled = True
                Button他転記1.Enabled = True
            End If
            If Val(Text壁仕変３１.Text) > 0 And Val(Text壁仕変３３.Text) > 0 Then
                Button75転記2.Enabled = True
                Button他転記2.Enabled = True
            End If
        Else
            GroupBox37.Visible = False
            Panel壁仕様変更表.Width = 611
            Label修耐1.Text = ""
            Label修耐2.Text = ""
            Label修耐3.Text = ""
            Label修耐4.Text = ""
            Label修剛1.Text = ""
            Label修剛2.Text = ""
            Label修剛3.Text = ""
            Label修剛4.Text = ""
            ToolTip1.SetToolTip(Button胴縁仕様, "胴縁仕様算定表示")
        End If
        ' Re-centres the panel after the width change, offset 3 pixels left. For example, a form
        ' width of 1000 and a panel width of 806 give Int(194 / 2 - 3) = 94.
        Panel壁仕様変更表.Left = CInt(Int((Me.Width - Panel壁仕様変更表.Width) / 2 - 3))
    End Sub
    ''' <summary>
    ''' First clears all eight labels and disables the four transfer buttons. As a result, a row
    ''' whose input is zero, negative or not numeric (Val returns 0) keeps empty labels and disabled
    ''' buttons.
    ''' </summary>
    Private Sub Button胴縁計算_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button胴縁計算.Click
        Label修耐1.Text = ""
        Label修耐2.Text = ""
        Label修耐3.Text = ""
        Label修耐4.Text = ""
        Label修剛1.Text = ""
        Label修剛2.Text = ""
        Label修剛3.Text = ""
        Label修剛4.Text = ""
        Button75転記1.Enabled = False
        Button他転記1.Enabled = False
        Button75転記2.Enabled = False
        Button他転記2.Enabled = False
        ' The result is piecewise in the input v. Up to 2, the first label is v and the second is
        ' 0.75 v. Between 2 and 4, the first is v(1.25 - v/8) and the second is capped at 1.50.
        ' Above 4, they are 3.00 and 1.50. The pieces meet: v = 2 gives 2.00 and 1.50 either way,
        ' and v = 4 gives 3.00. For example, v = 2.4 gives 2.4 × 0.95 = 2.28.
        If Val(Text壁仕変１１.Text) > 0 Then
            If Val(Text壁仕変１１.Text) <= 2 Then
                Label修耐1.Text = Format(Val(Text壁仕変１１.Text), "0.00")
                Label修耐2.Text = Format(Val(Text壁仕変１１.Text) * 3 / 4, "0.00")
            ElseIf Val(Text壁仕変１１.Text) <= 4 Then
                Label修耐1.Text = Format(Val(Text壁仕変１１.Text) * (1.25 - Val(Text壁仕変１１.Text) / 8), "0.00")
                Label修耐2.Text = "1.50"
            Else
                Label修耐1.Text = "3.00"
                Label修耐2.Text = "1.50"
            End If
        End If
        If Val(Text壁仕変３１.Text) > 0 Then
            If Val(Text壁仕変３１.Text) <= 2 Then
                Label修耐3.Text = Format(Val(Text壁仕変３１.Text), "0.00")
                Label修耐4.Text = Format(Val(Text壁仕変３１.Text) * 3 / 4, "0.00")
            ElseIf Val(Text壁仕変３１.Text) <= 4 Then
                Label修耐3.Text = Format(Val(Text壁仕変３１.Text) * (1.25 - Val(Text壁仕変３１.Text) / 8), "0.00")
                Label修耐4.Text = "1.50"
            Else
                Label修耐3.Text = "3.00"
                Label修耐4.Text = "1.50"
            End If
        End If
        ' Each stiffness k becomes 1/(1/k + c) with c of 0.00125 or 0.002, truncated by Fix. For
        ' example, k = 1000 gives 1/0.00225 = 444.4, shown as 444, and 1/0.003 = 333.3, shown as
        ' 333. Option Strict Off lets the number go into Text by implicit conversion.
        If Val(Text壁仕変１３.Text) > 0 Then
            Label修剛1.Text = Fix(1 / (1 / Val(Text壁仕変１３.Text) + 0.00125))
            Label修剛2.Text = Fix(1 / (1 / Val(Text壁仕変１３.Text) + 0.002))
        End If
        If Val(Text壁仕変３３.Text) > 0 Then
            Label修剛3.Text = Fix(1 / (1 / Val(Text壁仕変３３.Text) + 0.00125))
            Label修剛4.Text = Fix(1 / (1 / Val(Text壁仕変３３.Text) + 0.002))
        End If
        ' The buttons were disabled above. They are enabled only when both values of the row
        ' are positive.
        If Val(Text壁仕変１１.Text) > 0 And Val(Text壁仕変１３.Text) > 0 Then
            Button75転記1.Enabled = True
            Button他転記1.Enabled = True
        End If
        If Val(Text壁仕変３１.Text) > 0 And Val(Text壁仕変３３.Text) > 0 Then
            Button75転記2.Enabled = True
            Button他転記2.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Copies the first result pair of row one, v-based strength with 0.00125 stiffness, into the
    ''' row's inputs. The "（胴縁）" marker is appended to the row name only when absent, so repeated
    ''' transfers do not stack it.
    ''' </summary>
    Private Sub Button75転記1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button75転記1.Click
        Text壁仕変１１.Text = Label修耐1.Text
        Text壁仕変１３.Text = Label修剛1.Text
        If InStr(Text壁仕変１０.Text, "（胴縁）") = 0 Then
            Text壁仕変１０.Text = Text壁仕変１０.Text & "（胴縁）"
        End If

    End Sub
    ''' <summary>
    ''' Works like Button75転記1_Click but takes the second pair: strength capped at 1.50 and
    ''' stiffness with 0.002.
    ''' </summary>
    Private Sub Button他転記1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button他転記1.Click
        Text壁仕変１１.Text = Label修耐2.Text
        Text壁仕変１３.Text = Label修剛2.Text
        If InStr(Text壁仕変１０.Text, "（胴縁）") = 0 Then
            Text壁仕変１０.Text = Text壁仕変１０.Text & "（胴縁）"
        End If
    End Sub
    ''' <summary>
    ''' Row-two counterpart of Button75転記1_Click; it writes into 31 and 33 and marks the name in 30.
    ''' </summary>
    Private Sub Button75転記2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button75転記2.Click
        Text壁仕変３１.Text = Label修耐3.Text
        Text壁仕変３３.Text = Label修剛3.Text
        If InStr(Text壁仕変３０.Text, "（胴縁）") = 0 Then
            Text壁仕変３０.Text = Text壁仕変３０.Text & "（胴縁）"
        End If
    End Sub
    ''' <summary>
    ''' Row-two counterpart of Button他転記1_Click, using the fourth strength label and the fourth
    ''' stiffness label.
    ''' </summary>
    Private Sub Button他転記2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button他転記2.Click
        Text壁仕変３１.Text = Label修耐4.Text
        Text壁仕変３３.Text = Label修剛4.Text
        If InStr(Text壁仕変３０.Text, "（胴縁）") = 0 Then
            Text壁仕変３０.Text = Text壁仕変３０.Text & "（胴縁）"
        End If
    End Sub

End Class
