''' <summary>
''' 平行複写（HiutiChk = 1）、火打（2）、制震金具（3）の入力値を受ける。ＯＫで値を
''' Oset,CopyMoveChk / OsetHiuti,HiutiNO / DanperNo に入れ、main_bord でのクリックを待つ。
''' 入力は「キャンセル」で閉じるまで続く。
''' </summary>
Public Class OffsetBord

    Private Sub OffsetBord_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Places the form at a fixed offset from the main window's top-left corner, so it opens
        ' beside the drawing.
        Me.Left = maincad.Left + 30
        Me.Top = maincad.Top + 100

        ' Stays True while this form is open. FormClosing sets it back to False.
        HeikoHukusyaChk = True

        ' Only the group for the current mode is made visible. Stored values are put back only
        ' when positive, so a stored 0 leaves the box empty.
        If HiutiChk = 1 Then
            Group平行複写.Visible = True
            If Val(Oset) > 0 Then Text距離.Text = Oset
            If CopyMoveChk = 1 Then Radio移動.Checked = True
        ElseIf HiutiChk = 2 Then
            Group火打.Visible = True
            If Val(OsetHiuti(0)) > 0 Then Text火打Ｘ.Text = OsetHiuti(0)
            If Val(OsetHiuti(1)) > 0 Then Text火打Ｙ.Text = OsetHiuti(1)
        ElseIf HiutiChk = 3 Then
            Group制震金具.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' The form stays open after OK, so each press stores fresh values and re-arms main_bord for
    ''' the next click.
    ''' </summary>
    Private Sub ButtonＯＫ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonＯＫ.Click
        Dim Hoko As Integer
        Dim px(2), py(2) As Double
        Dim i As Integer

        If HiutiChk = 1 Then
            ' Val reads only a leading number, so empty text or text such as "abc" gives 0 and is
            ' rejected here.
            If Val(Text距離.Text) <= 0 Then
                MessageBox.Show("距離を入力してください。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Oset = Val(Text距離.Text)
            If Radio移動.Checked = True Then
                CopyMoveChk = 1
            Else
                CopyMoveChk = 0
            End If

        ElseIf HiutiChk = 2 Then
            If Val(Text火打Ｘ.Text) <= 0 Or Val(Text火打Ｙ.Text) <= 0 Then
                MessageBox.Show("火打の長さを入力してください。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            OsetHiuti(0) = Val(Text火打Ｘ.Text)
            OsetHiuti(1) = Val(Text火打Ｙ.Text)
            ' If no radio button is checked, HiutiNO keeps its previous value.
            For Each r As RadioButton In New RadioButton() {Radio火打右上, Radio火打左上, Radio火打左下, Radio火打右下}
                If r.Checked Then HiutiNO = Val(r.Tag)
            Next
            ' 角点から見た火打の両端（1:右上 2:左上 3:左下 4:右下）
            px(0) = OsetHiuti(0) : py(0) = 0
            px(1) = 0 : py(1) = OsetHiuti(1)
            ' Example: HiutiNO = 3 with lengths 910 and 910 gives the ends (-910, 0) and (0,
            ' -910).
            If HiutiNO = 2 Or HiutiNO = 3 Then px(0) = -px(0)
            If HiutiNO = 3 Or HiutiNO = 4 Then py(1) = -py(1)
            For i = 0 To 1
                ' Y is negated after Int, so the points follow screen axes where Y grows downward.
                ' With scaleFactor 0.1, py = 910 gives Y = -91.
                ptSakuzu(i).X = Int(px(i) * scaleFactor)
                ptSakuzu(i).Y = -Int(py(i) * scaleFactor)
            Next

        ElseIf HiutiChk = 3 Then
            ' If no radio button is checked, Hoko stays 0, so DanperNo becomes 0 or 4.
            For Each r As RadioButton In New RadioButton() {Radio金具上, Radio金具右, Radio金具下, Radio金具左}
                If r.Checked Then Hoko = Val(r.Tag)
            Next
            If Check金具２本.Checked = True Then
                ' The two-piece variant adds 4, so Hoko 2 gives DanperNo 6.
                DanperNo = Hoko + 4
            Else
                DanperNo = Hoko
            End If
            ' 柱位置から見た金具の三角形（maincad.KanaguHyoji と同じ形）
            px(0) = -Yhaba : py(0) = Ykiten + Ytaka
            px(1) = Yhaba : py(1) = Ykiten + Ytaka
            px(2) = 0 : py(2) = Ykiten
            For i = 0 To 2
                ' Hoko 1 and 3 swap x and y to turn the triangle sideways. Hoko 3 then mirrors x,
                ' and Hoko 2 mirrors y. For example, with Hoko 3 the tip (0, Ykiten) becomes
                ' (-Ykiten, 0).
                If Hoko = 1 Or Hoko = 3 Then
                    Dim w As Double = px(i)
                    px(i) = py(i)
                    py(i) = w
                End If
                If Hoko = 3 Then px(i) = -px(i)
                If Hoko = 2 Then py(i) = -py(i)
                ptSakuzu(i).X = Int(px(i) * scaleFactor)
                ptSakuzu(i).Y = -Int(py(i) * scaleFactor)
            Next
        End If

        ' Parallel copy (mode 1) does not set drawFlag here.
        If HiutiChk = 2 Or HiutiChk = 3 Then
            drawFlag = True
            ptEnd.X = -500000
            ptEnd.Y = -500000
        End If
        maincad.main_bord.Enabled = True

    End Sub

    Private Sub Buttonキャンセル_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonキャンセル.Click
        Me.Close()
    End Sub

    Private Sub OffsetBord_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Clearing drawFlag also undoes the drawFlag that OK sets in modes 2 and 3.
        HeikoHukusyaChk = False
        drawFlag = False

        With maincad
            .ファイルToolStripMenuItem.Enabled = True
            ' With no history the menu is not enabled here and keeps its current state.
            If KOJIFOLDACount > 0 Then
                .読込履歴ToolStripMenuItem.Enabled = True
            End If
            .編集ToolStripMenuItem.Enabled = True
            .表示ToolStripMenuItem.Enabled = True
            .印刷ToolStripMenuItem.Enabled = True
            .環境設定ToolStripMenuItem.Enabled = True
            .ヘルプToolStripMenuItem.Enabled = True
            .Panel入力状態.Enabled = True
            .GroupBox1.Enabled = True
            .GroupBox2.Enabled = True
            .ToolStrip1.Enabled = True
            ' 火打は ToolStrip1 でなくボタンを一つずつ使用不可にする（戻るは入力のまま、２階・３階は階数による）
            For Each b As ToolStripItem In New ToolStripItem() {.ToolStrip新規作成, .ToolStrip開く, .ToolStrip保存, .ToolStrip再表示, .ToolStrip標準, .ToolStrip拡大１, .ToolStrip縮小, .ToolStrip拡大２, .ToolStrip上移動, .ToolStrip下移動, .ToolStrip左移動, .ToolStrip右移動, .ToolStrip概要, .ToolStrip１階, .ToolStrip計算結果, .ToolStripヘルプ}
                b.Enabled = True
            Next
            ' Kaidate 0 disables both floor buttons, 1 enables floor 2 only, and 2 enables both.
            .ToolStrip２階.Enabled = Kaidate >= 1
            .ToolStrip３階.Enabled = Kaidate = 2
            .main_bord.Enabled = True
            ' Returns the main window to its selection mode.
            .RadioButton選択.Checked = True
        End With

    End Sub
End Class
