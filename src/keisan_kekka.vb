' Shows calculation results in a window placed over maincad, with floor radio buttons and list
' views, and hands control back to maincad when it closes. Loading sizes and positions the window
' from the shared values TaiShindan, TairyokuKeisan and KoFormSettei(7, ·), builds the ListView1
' and ListView2 columns, and enables only the floor buttons that Kaidate allows and that have
' floor area. Timer2 on maincad is stopped and KeisanKekkaFormChk is True for as long as the
' window is open. Closing re-enables maincad's menus and panels, restores its toolbar for the
' current Kaisu, and stores the window position in KoFormSettei for the next load.
Partial Public Class keisan_kekka
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio３階 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio２階 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio１階 As System.Windows.Forms.RadioButton
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ListView4 As System.Windows.Forms.ListView
    Friend WithEvents ListView5 As System.Windows.Forms.ListView
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ListView8 As System.Windows.Forms.ListView
    Friend WithEvents ListView9 As System.Windows.Forms.ListView
    Friend WithEvents ListView13 As System.Windows.Forms.ListView
    Friend WithEvents ListView12 As System.Windows.Forms.ListView
    Friend WithEvents ListView11 As System.Windows.Forms.ListView
    Friend WithEvents ListView10 As System.Windows.Forms.ListView
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

    Private Sub keisan_kekka_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Timer2 stays stopped while this window is open; FormClosing restarts it only when
        ' JidoHozonChk is True.
        maincad.Timer2.Enabled = False


        ' TaiShindan 1 with TairyokuKeisan 2, or any TaiShindan other than 1, gives 738 x 511.
        ' TaiShindan 1 with TairyokuKeisan 3 gives the taller 738 x 562 layout. TaiShindan 1 with
        ' any other TairyokuKeisan keeps the designer size.
        If TaiShindan = 1 Then
            If TairyokuKeisan = 2 Then
                Me.Width = 738
                Me.Height = 511
            ElseIf TairyokuKeisan = 3 Then
                Me.Width = 738
                Me.Height = 562
                ' In the taller layout, GroupBox8 is shown in place of ListView4 and ListView5.
                ' GroupBox4 and GroupBox5 are shortened to 219, and GroupBox6, GroupBox7 and
                ' GroupBox8 move down to fill the extra height.
                GroupBox8.Visible = True
                ListView4.Visible = False
                ListView5.Visible = False
                GroupBox4.Height = 219
                GroupBox5.Height = 219
                GroupBox6.Top = 324
                GroupBox7.Top = 324
                GroupBox8.Top = 399
            End If
        Else
            Me.Width = 738
            Me.Height = 511
        End If


        ' A stored coordinate of 0 means there is no saved position. The window is then centred
        ' horizontally over maincad and placed 10 pixels below its top. For example, maincad at
        ' Left 100 with Width 1000 gives 100 + (1000 - 738) / 2 = 231. Left 0 with Width 600 gives
        ' -69, which is clamped to 0.
        If KoFormSettei(7, 0) = 0 Then      '座標
            Me.Left = Int(maincad.Left + ((maincad.Width - Me.Width) / 2))
            If Me.Left < 0 Then Me.Left = 0
        Else
            Me.Left = KoFormSettei(7, 0)
        End If
        If KoFormSettei(7, 1) = 0 Then      '座標
            Me.Top = maincad.Top + 10
        Else
            Me.Top = KoFormSettei(7, 1)
        End If


        ' A position that would push the right or bottom edge past HyojiGamenW or HyojiGamenH, or
        ' put Left or Top below 0, is discarded. Both stored coordinates are reset to 0 and the
        ' default placement is used. For example, a saved Left of 600 with HyojiGamenW 1280 fails,
        ' because 600 + 738 = 1338.
        If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
            KoFormSettei(7, 0) = 0
            Me.Left = Int(maincad.Left + ((maincad.Width - Me.Width) / 2))
            If Me.Left < 0 Then Me.Left = 0
            KoFormSettei(7, 1) = 0
            Me.Top = maincad.Top + 10
        End If


        ' リストビューの設定（見出し、幅など）

        ListView1.Items.Clear()
        ' The first column is only 1 pixel wide, so the six following columns carry the visible
        ' data. In a WinForms details ListView the first column is always left-aligned, so this
        ' lets the visible columns keep their own alignment.
        ListView1.Columns.Add("", 1, HorizontalAlignment.Right)
        ListView1.Columns.Add("", 50, HorizontalAlignment.Right)
        ListView1.Columns.Add("", 50, HorizontalAlignment.Left)
        ListView1.Columns.Add("", 44, HorizontalAlignment.Right)
        ListView1.Columns.Add("", 51, HorizontalAlignment.Right)
        ListView1.Columns.Add("", 51, HorizontalAlignment.Right)
        ListView1.Columns.Add("", 66, HorizontalAlignment.Right)

        ' ListView2 gets the same seven-column layout as ListView1.
        ListView2.Items.Clear()
        ListView2.Columns.Add("", 1, HorizontalAlignment.Right)
        ListView2.Columns.Add("", 50, HorizontalAlignment.Right)
        ListView2.Columns.Add("", 50, HorizontalAlignment.Left)
        ListView2.Columns.Add("", 44, HorizontalAlignment.Right)
        ListView2.Columns.Add("", 51, HorizontalAlignment.Right)
        ListView2.Columns.Add("", 51, HorizontalAlignment.Right)
        ListView2.Columns.Add("", 66, HorizontalAlignment.Right)


        ' KeisanKekkaFormChk stays True until FormClosing sets it back to False.
        KeisanKekkaFormChk = True

        ' Kaisu values 1 to 3 check the matching floor button; any other value leaves all three
        ' unchecked.
        If Kaisu = 1 Then
            Radio１階.Checked = True
        End If
        If Kaisu = 2 Then
            Radio２階.Checked = True
        End If
        If Kaisu = 3 Then
            Radio３階.Checked = True
        End If


        ' Kaidate 0 allows only Radio１階, 1 allows up to Radio２階, and 2 allows all three. Any other
        ' value keeps the designer's Enabled state.
        Select Case Kaidate
            Case 0
                Radio２階.Enabled = False
                Radio３階.Enabled = False
            Case 1
                Radio２階.Enabled = True
                Radio３階.Enabled = False
            Case 2
                Radio２階.Enabled = True
                Radio３階.Enabled = True
        End Select


        ' This check runs after the Kaidate step, so a floor whose SumYukaMenseki total is 0 is
        ' disabled even when Kaidate would allow it.
        If SumYukaMenseki(1) = 0 Then
            Radio１階.Enabled = False
        End If
        If SumYukaMenseki(2) = 0 Then
            Radio２階.Enabled = False
        End If
        If SumYukaMenseki(3) = 0 Then
            Radio３階.Enabled = False
        End If

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub keisan_kekka_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing


        ' 読込履歴 is re-enabled only when KOJIFOLDACount is above 0; the other top-level menus are
        ' re-enabled unconditionally.
        maincad.ファイルToolStripMenuItem.Enabled = True
        If KOJIFOLDACount > 0 Then maincad.読込履歴ToolStripMenuItem.Enabled = True
        maincad.編集ToolStripMenuItem.Enabled = True
        maincad.表示ToolStripMenuItem.Enabled = True
        maincad.環境設定ToolStripMenuItem.Enabled = True
        maincad.ヘルプToolStripMenuItem.Enabled = True


        ' Lets pending window messages be processed after the menus change and before the rest of
        ' maincad is re-enabled.
        Application.DoEvents()

        maincad.Panel入力状態.Enabled = True
        maincad.GroupBox1.Enabled = True
        maincad.GroupBox2.Enabled = True
        ' Panel上下階枠 is made visible only when RadioButton壁入力 is checked; otherwise its visibility
        ' is left unchanged.
        If maincad.RadioButton壁入力.Checked = True Then
            maincad.Panel上下階枠.Visible = True
        End If
        maincad.Button接合金物一覧.Enabled = True
        maincad.ToolStrip1.Enabled = True
        maincad.Panel座標面積.Enabled = True
        maincad.main_bord.Enabled = True
        maincad.TabControl1.Enabled = True

        KeisanKekkaFormChk = False

        maincad.ToolStrip計算結果.Checked = False

        ' Each toolbar button listed here first gets its first image. The Select below then checks
        ' the button for the current Kaisu and gives it its second image. For Kaisu values outside
        ' 1 to 3, only the image reset happens.
        maincad.ToolStrip概要.Image = My.Resources.Settei1
        maincad.ToolStrip１階.Image = My.Resources.K1f1
        maincad.ToolStrip２階.Image = My.Resources.K2f1
        maincad.ToolStrip３階.Image = My.Resources.K3f1
        maincad.ToolStrip計算結果.Image = My.Resources.keisan01
        maincad.ToolStripＸ方向軸組.Image = My.Resources.Xjiku1
        maincad.ToolStripＹ方向軸組.Image = My.Resources.Yjiku1
        maincad.ToolStrip斜め軸組.Image = My.Resources.Njiku1

        Select Case Kaisu
            Case 1
                maincad.ToolStrip１階.Checked = True
                maincad.ToolStrip１階.Image = My.Resources.K1f2
            Case 2
                maincad.ToolStrip２階.Checked = True
                maincad.ToolStrip２階.Image = My.Resources.K2f2
            Case 3
                maincad.ToolStrip３階.Checked = True
                maincad.ToolStrip３階.Image = My.Resources.K3f2
        End Select

        ' Restores Timer2 from JidoHozonChk, undoing the stop made in Load.
        If JidoHozonChk = True Then
            maincad.Timer2.Enabled = True
        Else
            maincad.Timer2.Enabled = False
        End If

        ' The next Load reopens the window at this saved position unless it fails the
        ' screen-bounds check. A window closed with Left or Top exactly 0 is treated as unsaved on
        ' that axis and placed by default next time.
        KoFormSettei(7, 0) = Me.Left    '座標

        KoFormSettei(7, 1) = Me.Top    '座標

    End Sub

End Class
