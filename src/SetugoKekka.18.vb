Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

    '頁送り==============================

    Private Sub Button前頁_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button前頁.Click
        If Pcount > 1 Then
            Pcount = Pcount - 1
            Panel1.AutoScrollPosition = New Point(0, 0)
            Call 補正壁一覧()
        End If
        PictureBox1.Select()
    End Sub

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
        MessageBox.Show("「２階建ての１階部分の柱については、" & Chr(13) & _
           "その直上にある２階部分の柱の引張力を" & Chr(13) & _
           "土台又は基礎へと伝達する必要があるため、" & Chr(13) & _
           "２階部分の柱の仕口の仕様と同等以上の" & Chr(13) & _
           "仕様とする必要がある。」" & Chr(13) & Chr(13) & _
           "２０１５年版「建築物の構造関係技術基準解説書」" & Chr(13) & _
           "１２７頁１０行あたり参照" & Chr(13) & Chr(13) & _
           "よって、２階が不利な場合は、＊付の符号で表示し、" & Chr(13) & _
           "１階のＮ値は表示しません。", "１階柱金物補正", MessageBoxButtons.OK, MessageBoxIcon.Information)
        PictureBox1.Select()
    End Sub

    '接合部仕様で表示するか、接合計算結果で表示するか
    Private Sub Check接合_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check接合.CheckedChanged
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
        Call KanamonoKAZU()
        Call HyoIchiran()
    End Sub

    '移動画像（ドラッグ開始）
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        If PictureBox1.Width > Panel1.Width _
        Or PictureBox1.Height > Panel1.Height Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
                IsDragging = True
                DiffPoint = New Point(e.X, e.Y)
                PictureBox1.Cursor = Cursors.SizeAll
            End If
        End If
    End Sub

End Class
