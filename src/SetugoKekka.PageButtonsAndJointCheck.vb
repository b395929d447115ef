Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

    '頁送り==============================

    Private Sub Button前頁_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button前頁.Click
        ' Pcount is the 1-based page of the corrected-wall list shown by 補正壁一覧. On page 1 this
        ' button changes nothing and only moves focus.
        If Pcount > 1 Then
            Pcount = Pcount - 1
            ' The scroll is reset before the redraw, so the new page starts at its top-left
            ' corner.
            Panel1.AutoScrollPosition = New Point(0, 0)
            Call 補正壁一覧()
        End If
        ' Focus moves off the button onto the picture.
        PictureBox1.Select()
    End Sub

    ''' <summary>
    ''' Each page holds 20 ListBox4 entries. On the last page this button only moves focus.
    ''' </summary>
    Private Sub Button次頁_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button次頁.Click
        ' The page count is rounded up as 補正壁一覧 shows it: 41 walls give 3 pages.
        If Pcount < Fix(ListBox4.Items.Count / 20 + 0.99) Then
            Pcount = Pcount + 1
            Panel1.AutoScrollPosition = New Point(0, 0)
            Call 補正壁一覧()
        End If
        PictureBox1.Select()
    End Sub

    '２階からの補正（＊付の符号）の説明
    Private Sub Button２階からの補正_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button２階からの補正.Click
        ' The click is passed on to the main form's first-floor hardware-correction menu handler,
        ' with the same sender and arguments.
        maincad.柱金物補正１階ToolStripMenuItem_Click(sender, e)
        PictureBox1.Select()
    End Sub

    '接合部仕様で表示するか、接合計算結果で表示するか
    Private Sub Check接合_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check接合.CheckedChanged
        ' Both branches copy this checkbox's state to the main form's checkbox, its colour, the
        ' joint-spec menu item and the overview checkbox. They also set SetugoSiyoChk, so both
        ' windows agree on the display mode.
        If Check接合.Checked = True Then
            Check接合.BackColor = Color.FromArgb(192, 255, 255)
            ToolTip1.SetToolTip(Check接合, "接合部仕様で表示")
            maincad.Check接合.Checked = True
            maincad.Check接合.BackColor = Color.FromArgb(192, 255, 255)
            maincad.接合部仕様ToolStripMenuItem.Checked = True
            maincad.Check概要接合部.Checked = True
            SetugoSiyoChk = True
        Else
            Check接合.BackColor = Color.FromKnownColor(KnownColor.Control)
            ToolTip1.SetToolTip(Check接合, "接合計算結果で表示")
            maincad.Check接合.Checked = False
            maincad.Check接合.BackColor = Color.FromKnownColor(KnownColor.Control)
            maincad.接合部仕様ToolStripMenuItem.Checked = False
            maincad.Check概要接合部.Checked = False
            SetugoSiyoChk = False
        End If
        ' The count and the table are rebuilt only after SetugoSiyoChk is set, so they use the
        ' newly chosen mode.
        Call KanamonoKAZU()
        Call HyoIchiran()
    End Sub

    '移動画像（ドラッグ開始）
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        ' A drag starts only when the image overflows the panel on at least one axis.
        ' PictureBox1_MouseMove then pans while IsDragging is set, and MouseUp clears it.
        If PictureBox1.Width > Panel1.Width _
        Or PictureBox1.Height > Panel1.Height Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
                IsDragging = True
                ' DiffPoint stores the grab point in picture coordinates, so the move handler can
                ' keep that pixel under the cursor.
                DiffPoint = New Point(e.X, e.Y)
                PictureBox1.Cursor = Cursors.SizeAll
            End If
        End If
    End Sub

End Class
