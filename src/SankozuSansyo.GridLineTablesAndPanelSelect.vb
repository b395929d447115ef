' Fills this form's X and Y grid-line tables from the shared SinData rows, and keeps each tab
' page's scroll position when a click moves focus to that page's panel. Both table fillers use
' maincad.ListBox2 as scratch space. Each type-1 (X) or type-2 (Y) row's coordinate is stored
' there as a numeric key, then every key is decoded and matched back against all rows, so grid
' rows follow the order of the list box's items. 通り芯表示 matches coordinates exactly and shows
' column 18 as text. 座標表示 matches within SakuzuGosa, chooses each label from maincad's menu checks
' and XJikumei/YJikumei, and also copies the coordinates into this form's ListBox1 and ListBox2.
Partial Public Class SankozuSansyo
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

    Private Sub 通り芯表示()
        ' With no SinData rows nothing is added, and both grids keep whatever rows they already
        ' hold.
        If SinCount = 0 Then Exit Sub

        maincad.ListBox2.Items.Clear()
        For ZU = 1 To SinCount
            If SinData(ZU, 0) = 1 Then
                ' The key is coordinate × 10 + 500000, so column 1 of an X row holding 123.4 gives
                ' 501234.
                maincad.ListBox2.Items.Add(SinData(ZU, 1) * 10 + 500000)
            End If
        Next
        If maincad.ListBox2.Items.Count <> 0 Then
            For GYOU As Integer = 0 To maincad.ListBox2.Items.Count - 1
                For ZU = 1 To SinCount
                    ' Decoding reverses the key: (501234 − 500000) / 10 = 123.4. A row is added
                    ' only when its coordinate equals that value exactly, so the outer loop sets
                    ' the order and the inner loop finds the rows for each key.
                    If (SinData(ZU, 0) = 1) And (SinData(ZU, 1) = (Val(maincad.ListBox2.Items.Item(GYOU).ToString) - 500000) / 10) Then
                        Me.DataGridView任意Ｘ.Rows.Add("X" & SinData(ZU, 9), CStr(SinData(ZU, 18)))
                    End If
                Next
            Next
        End If
        ' Clearing here stops X keys from being decoded as Y coordinates in the next pass.
        maincad.ListBox2.Items.Clear()

        For ZU = 1 To SinCount
            If SinData(ZU, 0) = 2 Then
                maincad.ListBox2.Items.Add(SinData(ZU, 2) * 10 + 500000)
            End If
        Next
        ' Without Y rows the method ends here, with the X table already filled.
        If maincad.ListBox2.Items.Count = 0 Then Exit Sub
        For GYOU As Integer = 0 To maincad.ListBox2.Items.Count - 1
            For ZU = 1 To SinCount
                If (SinData(ZU, 0) = 2) And (SinData(ZU, 2) = (Val(maincad.ListBox2.Items.Item(GYOU).ToString) - 500000) / 10) Then
                    Me.DataGridView任意Ｙ.Rows.Add("Y" & SinData(ZU, 9), CStr(SinData(ZU, 18)))
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Puts focus on the chosen tab's panel. Tabs 3 and 5 have no branch body, so focus stays where
    ''' it was.
    ''' </summary>
    Private Sub TabControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        If Me.TabControl1.SelectedIndex = 0 Then
            Me.Panel1.Select()
        ElseIf Me.TabControl1.SelectedIndex = 1 Then
            Me.Panel2.Select()
        ElseIf Me.TabControl1.SelectedIndex = 2 Then
            Me.Panel3.Select()
        ElseIf Me.TabControl1.SelectedIndex = 3 Then
        ElseIf Me.TabControl1.SelectedIndex = 4 Then
            Me.Panel5.Select()
        ElseIf Me.TabControl1.SelectedIndex = 5 Then
        End If
    End Sub

    Private Sub 調査表Ａ入力_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox2.Click, GroupBox1.Click, GroupBox13.Click, GroupBox12.Click, GroupBox11.Click, GroupBox10.Click, GroupBox9.Click, GroupBox8.Click, GroupBox7.Click, GroupBox6.Click, GroupBox16.Click, GroupBox15.Click, GroupBox14.Click, GroupBox25.Click, GroupBox24.Click, GroupBox23.Click, GroupBox22.Click, GroupBox17.Click, GroupBox21.Click, GroupBox20.Click, GroupBox19.Click, GroupBox18.Click
        ' Selecting the panel can scroll the page, so the current vertical offset is saved first
        ' and written back afterwards. For example, a page scrolled down 300 pixels stays at 300.
        Dim BakPointY As Single = Me.TabPage1.VerticalScroll.Value
        Me.Panel1.Select()
        ' A positive offset assigned to AutoScrollPosition scrolls the page to that position.
        Me.TabPage1.AutoScrollPosition = New System.Drawing.Point(0, BakPointY)
    End Sub


    ''' <summary>
    ''' The same save-select-restore steps, applied to tab page 2 and Panel2.
    ''' </summary>
    Private Sub 調査表Ｂ入力_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox39.Click, GroupBox38.Click, GroupBox36.Click, GroupBox37.Click
        Dim BakPointY As Single = Me.TabPage2.VerticalScroll.Value
        Me.Panel2.Select()
        Me.TabPage2.AutoScrollPosition = New System.Drawing.Point(0, BakPointY)
    End Sub

    ''' <summary>
    ''' Clicking Panel5 itself also runs this handler, so it likewise keeps tab page 5's offset.
    ''' </summary>
    Private Sub 伝統老朽入力_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel5.Click, GroupBox50.Click, GroupBox51.Click, GroupBox49.Click, GroupBox52.Click, GroupBox53.Click
        Dim BakPointY As Single = Me.TabPage5.VerticalScroll.Value
        Me.Panel5.Select()
        Me.TabPage5.AutoScrollPosition = New System.Drawing.Point(0, BakPointY)
    End Sub

    Private Sub 座標表示()
        If SinCount = 0 Then Exit Sub

        maincad.ListBox2.Items.Clear()
        ' ListBox1 is cleared here but DataGridView任意Ｘ is not, so the two share row order only
        ' when the grid starts empty.
        ListBox1.Items.Clear()
        For ZU = 1 To SinCount
            If SinData(ZU, 0) = 1 Then
                maincad.ListBox2.Items.Add(SinData(ZU, 1) * 10 + 500000)
            End If
        Next
        If maincad.ListBox2.Items.Count <> 0 Then
            For GYOU As Integer = 0 To maincad.ListBox2.Items.Count - 1
                For ZU = 1 To SinCount
                    ' Matching is within ±SakuzuGosa of the decoded key. For example, with
                    ' SakuzuGosa 0.5, key 501002 decodes to 100.2, and a row at 100 matches
                    ' because 99.5 ≤ 100.2 ≤ 100.5.
                    If (SinData(ZU, 0) = 1) And (SinData(ZU, 1) - SakuzuGosa <= (Val(maincad.ListBox2.Items.Item(GYOU).ToString) - 500000) / 10) And (SinData(ZU, 1) + SakuzuGosa >= (Val(maincad.ListBox2.Items.Item(GYOU).ToString) - 500000) / 10) Then

                        ' 任意軸名 takes priority over デフォルト. Only when neither is checked does
                        ' XJikumei choose the label.
                        If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                            Dim t1 As String = ""
                            t1 = SinData(ZU, 18)
                            ' A column-18 value of "0" gives a blank name cell.
                            If t1 = "0" Then
                                Me.DataGridView任意Ｘ.Rows.Add("", SinData(ZU, 1))
                            Else
                                Me.DataGridView任意Ｘ.Rows.Add(SinData(ZU, 18), SinData(ZU, 1))
                            End If
                        ElseIf maincad.デフォルトToolStripMenuItem.Checked = True Then
                            Me.DataGridView任意Ｘ.Rows.Add("X" & SinData(ZU, 9), SinData(ZU, 1))
                        Else
                            ' XJikumei 0 gives an "X" prefix and 3 gives the bare number. Any
                            ' other value takes the name from JikuNameHen after JikumeiHenko runs.
                            If XJikumei = 0 Then
                                Me.DataGridView任意Ｘ.Rows.Add("X" & SinData(ZU, 9), SinData(ZU, 1))
                            ElseIf XJikumei = 3 Then
                                Me.DataGridView任意Ｘ.Rows.Add(SinData(ZU, 9), SinData(ZU, 1))
                            Else
                                ' JikumeiHoko 1 marks the X direction and JikumeiSuji carries this
                                ' row's number into JikumeiHenko.
                                JikumeiHoko = 1
                                JikumeiSuji = SinData(ZU, 9)
                                JikumeiHenko()
                                Me.DataGridView任意Ｘ.Rows.Add(JikuNameHen, SinData(ZU, 1))
                            End If
                        End If

                        ' One coordinate is added per matched row, in the same order as the grid
                        ' rows added above.
                        Me.ListBox1.Items.Add(SinData(ZU, 1))
                    End If
                Next
            Next
        End If
        maincad.ListBox2.Items.Clear()
        Me.ListBox2.Items.Clear()
        For ZU = 1 To SinCount
            If SinData(ZU, 0) = 2 Then
                maincad.ListBox2.Items.Add(SinData(ZU, 2) * 10 + 500000)
            End If
        Next
        If maincad.ListBox2.Items.Count = 0 Then Exit Sub
        For GYOU As Integer = 0 To maincad.ListBox2.Items.Count - 1
            For ZU = 1 To SinCount
                If (SinData(ZU, 0) = 2) And (SinData(ZU, 2) - SakuzuGosa <= (Val(maincad.ListBox2.Items.Item(GYOU).ToString) - 500000) / 10) And (SinData(ZU, 2) + SakuzuGosa >= (Val(maincad.ListBox2.Items.Item(GYOU).ToString) - 500000) / 10) Then

                    If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                        Dim t1 As String = ""
                        t1 = SinData(ZU, 18)
                        If t1 = "0" Then
                            Me.DataGridView任意Ｙ.Rows.Add("", SinData(ZU, 2))
                        Else
                            Me.DataGridView任意Ｙ.Rows.Add(SinData(ZU, 18), SinData(ZU, 2))
                        End If
                    ElseIf maincad.デフォルトToolStripMenuItem.Checked = True Then
                        Me.DataGridView任意Ｙ.Rows.Add("Y" & SinData(ZU, 9), SinData(ZU, 2))
                    Else
                        If YJikumei = 0 Then
                            Me.DataGridView任意Ｙ.Rows.Add("Y" & SinData(ZU, 9), SinData(ZU, 2))
                        ElseIf YJikumei = 3 Then
                            Me.DataGridView任意Ｙ.Rows.Add(SinData(ZU, 9), SinData(ZU, 2))
                        Else
                            ' JikumeiHoko 2 marks the Y direction for JikumeiHenko.
                            JikumeiHoko = 2
                            JikumeiSuji = SinData(ZU, 9)
                            JikumeiHenko()
                            Me.DataGridView任意Ｙ.Rows.Add(JikuNameHen, SinData(ZU, 2))
                        End If
                    End If

                    ' This is the form's own ListBox2, separate from the maincad.ListBox2 used for
                    ' the keys.
                    Me.ListBox2.Items.Add(SinData(ZU, 2))
                End If
            Next
        Next
    End Sub

End Class
