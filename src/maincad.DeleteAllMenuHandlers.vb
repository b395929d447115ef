' Menu handlers on the main CAD form that either delete every element of one kind or shift the
' drawing origin. Each delete handler asks for confirmation, scans rows 0 through LineCount of the
' shared CadData table, and zeroes all 39 columns (0–38) of each row whose column 0 holds the
' handler's kind code and, except for one branch, whose column 8 equals Kaisu. It then sets
' HozonCHK, calls DataSeiri and redraws with GamenSaihyoji. The origin handler stores a
' grid-snapped shift in GentenIDOX/GentenIDOY and applies it through GentenIDOALL. The undo
' handler negates those same two fields and applies them again, so it depends on them still
' holding the last shift. Every path that makes a change also disables the 戻る menu item and the
' ToolStrip戻る button.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub 原点自動移動するToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 原点自動移動するToolStripMenuItem.Click
        Dim X As Single = 0
        Dim Y As Single = 0

        ' Button2 (No) is the default button, so pressing Enter cancels. Cancelling leaves
        ' GentenIDOX/GentenIDOY untouched, so a later undo still reverses the previous move.
        If MessageBox.Show("原点を、１階の中心点に近いグリッド" & vbCr & _
            "交点に移動します。" & vbCr & _
            vbCr & _
            "移動距離は、１間／２を基本とし、" & vbCr & _
            "その倍数の距離となります。" & vbCr & _
            "例：1820/2 = 910" & vbCr & _
            vbCr & _
            "これは、グリッドを利用して書かれた" & vbCr & _
            "ＤＡＴＡで有効です。" & vbCr & _
            vbCr & _
            "よろしいですか？" & vbCr & _
            vbCr, "原点移動確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Index 1 of the MaxWidth arrays gives the extents of the first floor. The midpoint of
        ' those extents is the offset of that floor's centre from the current origin, in the same
        ' units as GRID.
        X = (MaxWidthX2(1) + MaxWidthX1(1)) / 2
        Y = (MaxWidthY2(1) + MaxWidthY1(1)) / 2


        ' If both offsets are under GRID*2, no axis would move, so the handler returns before any
        ' state changes. And evaluates both comparisons, which is harmless here.
        If Math.Abs(X) < GRID * 2 And Math.Abs(Y) < GRID * 2 Then
            MessageBox.Show("１階の中心点と原点の差が、" & vbCr & _
                            "両方向とも、" & GRID * 2 & "mm未満なので" & vbCr & _
                            "移動しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub

        ElseIf Math.Abs(X) < GRID * 2 Then
            ' Unlike the first branch, these two branches only inform the user and then fall
            ' through. The other axis is still shifted below, and the small axis keeps a zero
            ' shift.
            MessageBox.Show("１階の中心点と原点の差で、" & vbCr & _
                            "Ｘ方向は、" & GRID * 2 & "mm未満なので" & vbCr & _
                            "移動しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ElseIf Math.Abs(Y) < GRID * 2 Then
            MessageBox.Show("１階の中心点と原点の差で、" & vbCr & _
                            "Ｙ方向は、" & GRID * 2 & "mm未満なので" & vbCr & _
                            "移動しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Both shifts are reset first. Without this, an axis below the threshold would keep the
        ' previous move's value and be shifted again.
        GentenIDOX = 0
        GentenIDOY = 0

        ' The offset is rounded half away from zero to a whole number of GRID*2 steps, then
        ' negated so the centre moves toward the origin. With GRID*2 = 910 and X = 2000: 2000/910
        ' + 0.5 ≈ 2.70, Fix gives 2, and the shift is -1820. With X = -2000: -2.70 becomes -2, and
        ' the shift is +1820.
        If Math.Abs(X) >= GRID * 2 Then
            If X < 0 Then
                ' Fix truncates toward zero, which is why 0.5 is subtracted for negative offsets.
                ' This keeps the rounding symmetric with the positive branch.
                GentenIDOX = Fix(X / (GRID * 2) - 0.5) * (-GRID * 2)
            Else
                GentenIDOX = Fix(X / (GRID * 2) + 0.5) * (-GRID * 2)
            End If
        End If

        If Math.Abs(Y) >= GRID * 2 Then
            If Y < 0 Then
                GentenIDOY = Fix(Y / (GRID * 2) - 0.5) * (-GRID * 2)
            Else
                GentenIDOY = Fix(Y / (GRID * 2) + 0.5) * (-GRID * 2)
            End If
        End If

        ' GenTenIDO_AllCHK is set to True before GentenIDOALL is called. GentenIDOALL reads the
        ' GentenIDOX/GentenIDOY values computed just above.
        HozonCHK = True
        GenTenIDO_AllCHK = True
        GentenIDOALL()

        ' The screen is redrawn only after every element has been shifted.
        GamenSaihyoji()

        前に戻す３ToolStripMenuItem.Enabled = True
        戻るToolStripMenuItem.Enabled = False
        ' Only 前に戻す３ is enabled after a move, so undoing this move goes through the Tag 12 branch
        ' of the handler below.
        ToolStrip戻る.Enabled = False

    End Sub


    ''' <summary>
    ''' One handler serves three undo menu items, which are told apart by their Tag values 10, 11
    ''' and 12. The three branches do the same work and differ only in which item they disable. A
    ''' Tag outside 10–12 changes nothing except disabling 戻る.
    ''' </summary>
    Private Sub 移動後前戻ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles 前に戻す３ToolStripMenuItem.Click, 前に戻す２ToolStripMenuItem.Click, 前に戻すToolStripMenuItem.Click
        ' sender.tag is late-bound, and the comparisons below convert the Object tag to a number.
        Dim MenuTag As Object = sender.tag

        ' Each branch reverses whatever shift is currently stored. Disabling the clicked item
        ' stops it from reversing twice, which would re-apply the original move.
        If MenuTag = 10 Then

            ' The negation is done in place, so after this call the fields hold the reverse shift
            ' rather than the shift the user made.
            GentenIDOX = -GentenIDOX
            GentenIDOY = -GentenIDOY
            ' The same GentenIDOALL used for the move is reused here with negated values to undo
            ' it.
            GentenIDOALL()
            GamenSaihyoji()

            前に戻すToolStripMenuItem.Enabled = False

        ElseIf MenuTag = 11 Then

            GentenIDOX = -GentenIDOX
            GentenIDOY = -GentenIDOY
            GentenIDOALL()
            GamenSaihyoji()

            前に戻す２ToolStripMenuItem.Enabled = False

        ElseIf MenuTag = 12 Then

            GentenIDOX = -GentenIDOX
            GentenIDOY = -GentenIDOY
            GentenIDOALL()
            GamenSaihyoji()

            前に戻す３ToolStripMenuItem.Enabled = False
        End If

        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub


    ''' <summary>
    ''' Deletes auxiliary lines, which use kind code 1, on the current floor only.
    ''' </summary>
    Private Sub 補助線全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 補助線全削除ToolStripMenuItem.Click
        If MessageBox.Show("この階の、補助線を、全て削除します。" & vbCr & _
                           vbCr & _
                           "よろしいですか？", "確認", MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The count check comes after the dialog, so the user is asked even when nothing can be
        ' deleted. With LineCount = 0 the scan is skipped, so row 0 is examined only when
        ' LineCount is above zero.
        If LineCount = 0 Then Exit Sub

        ' The upper bound is inclusive, so row LineCount itself is scanned.
        For i = 0 To LineCount
            ' Column 0 holds the element kind and column 8 the floor. A row must match both, so
            ' elements on other floors are kept.
            If CadData(i, 0) = 1 And CadData(i, 8) = Kaisu Then
                For j = 0 To 38
                    ' The row is zeroed in place, which sets its kind to 0, rather than removed
                    ' from the table. DataSeiri then runs once after the whole scan.
                    CadData(i, j) = 0
                Next
            End If
        Next

        HozonCHK = True
        DataSeiri()
        GamenSaihyoji()

        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub


    ''' <summary>
    ''' Deletes square floors, kind 2, on the current floor.
    ''' </summary>
    Private Sub 四角床全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 四角床全削除ToolStripMenuItem.Click
        If MessageBox.Show("この階の、四角床を、全て削除します。" & vbCr & _
                           vbCr & _
                           "よろしいですか？", "確認", MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        If LineCount = 0 Then Exit Sub

        For i = 0 To LineCount
            If CadData(i, 0) = 2 And CadData(i, 8) = Kaisu Then
                For j = 0 To 38
                    CadData(i, j) = 0
                Next
            End If
        Next
        ' Only the floor handlers (kinds 2, 5 and 10) uncheck CheckＤＦ床面積 after deleting.
        CheckＤＦ床面積.Checked = False

        HozonCHK = True
        DataSeiri()
        GamenSaihyoji()

        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub


    ''' <summary>
    ''' Deletes triangular floors, kind 5, using the same per-floor scan.
    ''' </summary>
    Private Sub 三角床全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 三角床全削除ToolStripMenuItem.Click
        If MessageBox.Show("この階の、三角床を、全て削除します。" & vbCr & _
                           vbCr & _
                           "よろしいですか？", "確認", MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If


        If LineCount = 0 Then Exit Sub

        For i = 0 To LineCount
            If CadData(i, 0) = 5 And CadData(i, 8) = Kaisu Then
                For j = 0 To 38
                    CadData(i, j) = 0
                Next
            End If
        Next

        CheckＤＦ床面積.Checked = False

        HozonCHK = True
        DataSeiri()
        GamenSaihyoji()

        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub

    ''' <summary>
    ''' Deletes kind 10 on the current floor and also clears the floor-area check box.
    ''' </summary>
    Private Sub 小屋裏物置全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 小屋裏物置全削除ToolStripMenuItem.Click
        If MessageBox.Show("この階の、小屋裏物置等を、全て削除します。" & vbCr & _
                           vbCr & _
                           "よろしいですか？", "確認", MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If


        If LineCount = 0 Then Exit Sub

        For i = 0 To LineCount
            If CadData(i, 0) = 10 And CadData(i, 8) = Kaisu Then
                For j = 0 To 38
                    CadData(i, j) = 0
                Next
            End If
        Next

        CheckＤＦ床面積.Checked = False

        HozonCHK = True
        DataSeiri()
        GamenSaihyoji()

        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False


    End Sub

    ''' <summary>
    ''' Deletes kind 11 rows on the current floor.
    ''' </summary>
    Private Sub 部屋線消去全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 部屋線消去全削除ToolStripMenuItem.Click
        If MessageBox.Show("この階の、部屋線消去を、全て削除します。" & vbCr & _
                           vbCr & _
                           "よろしいですか？", "確認", MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        If LineCount = 0 Then Exit Sub

        For i = 0 To LineCount
            If CadData(i, 0) = 11 And CadData(i, 8) = Kaisu Then
                For j = 0 To 38
                    CadData(i, j) = 0
                Next
            End If
        Next

        HozonCHK = True
        DataSeiri()
        GamenSaihyoji()

        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub


    ''' <summary>
    ''' Deletes bearing walls, kind 4, on the current floor.
    ''' </summary>
    Private Sub 耐力壁全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 耐力壁全削除ToolStripMenuItem.Click
        If MessageBox.Show("この階の、耐力壁を、全て削除します。" & vbCr & _
                           vbCr & _
                           "よろしいですか？", "確認", MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If


        If LineCount = 0 Then Exit Sub

        For i = 0 To LineCount
            If CadData(i, 0) = 4 And CadData(i, 8) = Kaisu Then
                For j = 0 To 38
                    CadData(i, j) = 0
                Next
            End If
        Next


        HozonCHK = True
        DataSeiri()
        GamenSaihyoji()

        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub

    ''' <summary>
    ''' Deletes damping hardware, which uses two kind codes.
    ''' </summary>
    Private Sub 制震金全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 制震金全削除ToolStripMenuItem.Click
        If MessageBox.Show("この階の、制震金具を、全て削除します。" & vbCr & _
                           vbCr & _
                           "よろしいですか？", "確認", MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If


        If LineCount = 0 Then Exit Sub

        For i = 0 To LineCount
            ' A row matches if its kind is 200 or 201 and it is on the current floor.
            If (CadData(i, 0) = 200 Or CadData(i, 0) = 201) And CadData(i, 8) = Kaisu Then
                For j = 0 To 38
                    CadData(i, j) = 0
                Next
            End If
        Next

        HozonCHK = True
        DataSeiri()
        GamenSaihyoji()

        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub

    ''' <summary>
    ''' Three column menu items share this handler, selected by Tag 1 (kind 6), 2 (kind 8) or 3
    ''' (kind 9). Each branch has its own confirmation and count check.
    ''' </summary>
    Private Sub 柱関連全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 単柱全削除ToolStripMenuItem.Click, 通し柱全削除ToolStripMenuItem.Click, 出隅柱全削除ToolStripMenuItem.Click
        Dim MenuTag As Object = sender.tag

        If MenuTag = 1 Then

            If MessageBox.Show("この階の、単柱を、全て削除します。" & vbCr & _
                               vbCr & _
                               "よろしいですか？", "確認", MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            If LineCount = 0 Then Exit Sub

            For i = 0 To LineCount
                If CadData(i, 0) = 6 And CadData(i, 8) = Kaisu Then
                    For j = 0 To 38
                        CadData(i, j) = 0
                    Next
                End If
            Next

            HozonCHK = True
            DataSeiri()
            GamenSaihyoji()

        ElseIf MenuTag = 2 Then

            ' This prompt omits "この階の" because this branch ignores the floor.
            If MessageBox.Show("通し柱を、全て削除します。" & vbCr & _
                 vbCr & _
                 "よろしいですか？", "確認", MessageBoxButtons.YesNo, _
                  MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            If LineCount = 0 Then Exit Sub

            For i = 0 To LineCount
                ' Kind 8 rows are matched without checking column 8, so these columns are deleted
                ' from every floor, not just the current one.
                If CadData(i, 0) = 8 Then
                    For j = 0 To 38
                        CadData(i, j) = 0
                    Next
                End If
            Next

            HozonCHK = True
            DataSeiri()
            GamenSaihyoji()

        ElseIf MenuTag = 3 Then

            If MessageBox.Show("この階の、出隅柱を、全て削除します。" & vbCr & _
                           vbCr & _
                           "よろしいですか？", "確認", MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            If LineCount = 0 Then Exit Sub

            For i = 0 To LineCount
                ' The Tag 3 branch restores the current-floor filter for kind 9.
                If CadData(i, 0) = 9 And CadData(i, 8) = Kaisu Then
                    For j = 0 To 38
                        CadData(i, j) = 0
                    Next
                End If
            Next

            HozonCHK = True
            DataSeiri()
            GamenSaihyoji()
        End If

        戻るToolStripMenuItem.Enabled = False
        ' An unmatched Tag reaches this point and only disables 戻る. A cancelled dialog returns
        ' earlier and leaves 戻る unchanged.
        ToolStrip戻る.Enabled = False
    End Sub

    ''' <summary>
    ''' Deletes hanging walls and waist walls, kinds 74 and 75, on the current floor.
    ''' </summary>
    Private Sub 垂壁全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 垂壁全削除ToolStripMenuItem.Click
        If MessageBox.Show("この階の、垂壁・腰壁を、全て削除します。" & vbCr & _
                           vbCr & _
                           "よろしいですか？", "確認", MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If


        If LineCount = 0 Then Exit Sub

        For i = 0 To LineCount
            ' The parentheses matter because And binds tighter than Or. Without them, kind 74 rows
            ' would be deleted from every floor.
            If (CadData(i, 0) = 74 Or CadData(i, 0) = 75) And CadData(i, 8) = Kaisu Then
                For j = 0 To 38
                    CadData(i, j) = 0
                Next
            End If
        Next

        HozonCHK = True
        DataSeiri()
        GamenSaihyoji()

        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub

    ''' <summary>
    ''' Deletes beams, kind 7, on the current floor.
    ''' </summary>
    Private Sub 梁全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 梁全削除ToolStripMenuItem.Click
        If MessageBox.Show("この階の、梁を、全て削除します。" & vbCr & _
                           vbCr & _
                           "よろしいですか？", "確認", MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        If LineCount = 0 Then Exit Sub

        For i = 0 To LineCount
            If CadData(i, 0) = 7 And CadData(i, 8) = Kaisu Then
                For j = 0 To 38
                    CadData(i, j) = 0
                Next
            End If
        Next

        HozonCHK = True
        DataSeiri()
        GamenSaihyoji()

        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub

    ''' <summary>
    ''' Deletes floor-rigidity entries, kind 13, on the current floor.
    ''' </summary>
    Private Sub 床剛性全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 床剛性全削除ToolStripMenuItem.Click
        If MessageBox.Show("この階の、床剛性を、全て削除します。" & vbCr & _
                            vbCr & _
                            "よろしいですか？", "確認", MessageBoxButtons.YesNo, _
                             MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        If LineCount = 0 Then Exit Sub

        For i = 0 To LineCount
            If CadData(i, 0) = 13 And CadData(i, 8) = Kaisu Then
                For j = 0 To 38
                    CadData(i, j) = 0
                Next
            End If
        Next

        HozonCHK = True
        DataSeiri()
        GamenSaihyoji()

        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub

    ''' <summary>
    ''' Deletes horizontal braces, kind 12, with the same confirm, scan, DataSeiri and redraw
    ''' sequence.
    ''' </summary>
    Private Sub 火打全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 火打全削除ToolStripMenuItem.Click
        If MessageBox.Show("この階の、火打梁を、全て削除します。" & vbCr & _
                            vbCr & _
                            "よろしいですか？", "確認", MessageBoxButtons.YesNo, _
                             MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        If LineCount = 0 Then Exit Sub

        For i = 0 To LineCount
            ' Kind 12 rows on other floors are kept, and after the scan 戻る is disabled as in every
            ' other delete handler.
            If CadData(i, 0) = 12 And CadData(i, 8) = Kaisu Then
                For j = 0 To 38
                    CadData(i, j) = 0
                Next
            End If
        Next

        HozonCHK = True
        DataSeiri()
        GamenSaihyoji()

        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub
End Class
