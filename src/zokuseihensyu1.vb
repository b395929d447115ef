''' <summary>
''' 原点移動。新しい原点を数値か画面のクリックで受け、全ＤＡＴＡ（GenTenIDO_AllCHK = True）
''' または表示階のＤＡＴＡを GentenIDOALL で動かす。
''' </summary>
Public Class zokuseihensyu1

    ''' <summary>
    ''' Places the form offset from the main window and raises ZokuseiHensyu1FormChk, which
    ''' FormClosing lowers again.
    ''' </summary>
    Private Sub zokuseihensyu1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Left = maincad.Left + 30
        Me.Top = maincad.Top + 100

        ZokuseiHensyu1FormChk = True

    End Sub

    ' 画面で指定した点（maincad.main_bord_MouseDown が GenTenSousaX,Y に入れて Show する）を表示する。
    Private Sub zokuseihensyu1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged

        ' VisibleChanged also fires when Button画面指定 hides the form; leaving early then keeps
        ' GenTenSousaCHK True so the board can take the click.
        If Me.Visible = False Then Exit Sub

        ' Showing the form again ends the pick mode that Button画面指定 switched on.
        GenTenSousaCHK = False
        Text原点Ｘ.Text = Val(GenTenSousaX)
        Text原点Ｙ.Text = Val(GenTenSousaY)

    End Sub

    Private Sub Button画面指定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button画面指定.Click

        GenTenSousaCHK = True
        maincad.main_bord.Enabled = True
        maincad.ToolStripStatusLabel1.Text = "　新しい原点を左クリック"
        Me.Hide()

    End Sub

    Private Sub ButtonＯＫ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonＯＫ.Click

        ' Data shift by the negated origin: a new origin of (1820, 910) gives GentenIDOX = -1820
        ' and GentenIDOY = -910.
        GentenIDOX = -Val(Text原点Ｘ.Text)
        GentenIDOY = -Val(Text原点Ｙ.Text)

        ' A zero offset, which Val also gives for empty or non-numeric text, moves nothing, leaves
        ' HozonCHK alone and enables no undo.
        If GentenIDOX <> 0 Or GentenIDOY <> 0 Then
            HozonCHK = True
            GentenIDOALL()
            maincad.GamenSaihyoji()
            maincad.前に戻すToolStripMenuItem.Enabled = True
        End If

        Me.Close()

    End Sub

    Private Sub Buttonキャンセル_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonキャンセル.Click
        Me.Close()
    End Sub

    Private Sub zokuseihensyu1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' FormClosing runs for ＯＫ, キャンセル and the window's own close alike, so the flags are reset
        ' and the main window's menus and panels are enabled on every exit.
        ZokuseiHensyu1FormChk = False
        FromZokuseiHensyu1 = 0
        GenTenSousaCHK = False

        With maincad
            .ファイルToolStripMenuItem.Enabled = True
            ' 読込履歴 is enabled only when KOJIFOLDACount is above zero.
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
            .main_bord.Enabled = True
        End With

    End Sub
End Class
