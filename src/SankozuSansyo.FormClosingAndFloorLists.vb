' Handles closing, resizing and floor selection for a form whose behaviour depends on the shared
' mode value Sankozu. On close, the form stores its position (and, in mode 100, its height) in
' shared arrays, restores menu check marks, and re-enables the main window's menus and panels that
' apply to the current mode. Picking a floor radio button stores the floor number in HyojiKaisu.
' Depending on SetugoKekkaHyoji, that floor then fills labels with wall and column ratios and
' corner counts, or fills ListView1 with corner offsets and the labels with the center difference.
' Both fill routines read HyojiKaisu, so it must be set before either runs.
Partial Public Class SankozuSansyo
	Inherits System.Windows.Forms.Form

	Friend WithEvents ListView1 As System.Windows.Forms.ListView
	Friend WithEvents Label重剛心差Ｙ方向 As System.Windows.Forms.Label
	Friend WithEvents Label重剛心差Ｘ方向 As System.Windows.Forms.Label
	Friend WithEvents TabControl1 As System.Windows.Forms.TabControl

	''' <summary>
	''' Declared without a type, so it is an Object holding the number that Val returns. It is used
	''' directly as an array index in the fill routines.
	''' </summary>
	Dim HyojiKaisu      '層表示　繰り返し制御変数
	Dim SaisyoDEsu As Boolean
	Dim _tabPageManager As Module1.TabPageManager

	Private Sub SankozuSansyo_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

		Dim kaisu As String = ""

		' Modes 1, 10, 11 and 30 store the top-left corner in SankozuGamen slots 0 and 1. Mode 100
		' stores it in row 12 of KoFormSettei and the height in SankozuGamen2(2). Any other mode
		' saves nothing.
		If Sankozu = 1 Or Sankozu = 10 Or Sankozu = 11 Or Sankozu = 30 Then
			'プレゼンテーション図 3面Aのみ複数画面対応

			SankozuGamen(0) = Me.Left        '左上座標
			SankozuGamen(1) = Me.Top         '左上座標

		ElseIf Sankozu = 100 Then

			KoFormSettei(12, 0) = Me.Left        '左上座標　No.12は規定軸力等のフォーム 
			KoFormSettei(12, 1) = Me.Top         '左上座標　No.12は規定軸力等のフォーム

			SankozuGamen2(2) = Me.Height		'高さ
		End If

		'チェック戻し
		If Sankozu = 1 Then
			If SetugoKekkaHyoji = 1 Then
				maincad.直下壁柱ToolStripMenuItem.Checked = False
			End If
		ElseIf Sankozu = 10 Then
			' MMM values 1 to 3 leave exactly one of the three axis-name menu items checked. Any
			' other value leaves all three as they were.
			If MMM = 1 Then
				maincad.デフォルトToolStripMenuItem.Checked = True
				maincad.環境設定内容ToolStripMenuItem.Checked = False
				maincad.任意軸名ToolStripMenuItem.Checked = False
			ElseIf MMM = 2 Then
				maincad.デフォルトToolStripMenuItem.Checked = False
				maincad.環境設定内容ToolStripMenuItem.Checked = True
				maincad.任意軸名ToolStripMenuItem.Checked = False
			ElseIf MMM = 3 Then
				maincad.デフォルトToolStripMenuItem.Checked = False
				maincad.環境設定内容ToolStripMenuItem.Checked = False
				maincad.任意軸名ToolStripMenuItem.Checked = True
			End If
		End If

		'図面，解析線幅設定の図面キャンセル用

		maincad.ファイルToolStripMenuItem.Enabled = True
		' With no folder history the history menu is not enabled here and keeps whatever state it
		' already had.
		If KOJIFOLDACount > 0 Then   '工事フォルダの履歴が存在する場合
			maincad.読込履歴ToolStripMenuItem.Enabled = True
		End If

		If Sankozu = 1 Or Sankozu = 30 Or Sankozu = 10 Or Sankozu = 11 Then
			maincad.編集ToolStripMenuItem.Enabled = True
		End If

		If Sankozu = 1 Or Sankozu = 30 Or Sankozu = 10 Or Sankozu = 11 Then
			maincad.表示ToolStripMenuItem.Enabled = True
		End If

		' Display menu 2 needs the KanaKeisanCHK flag as well as one of the four drawing modes.
		If KanaKeisanCHK = 1 And (Sankozu = 1 Or Sankozu = 30 Or Sankozu = 10 Or Sankozu = 11) Then
			maincad.表示２ToolStripMenuItem.Enabled = True
		End If

		If Sankozu = 2 Then
			maincad.印刷ToolStripMenuItem.Enabled = True
		End If

		maincad.環境設定ToolStripMenuItem.Enabled = True
		maincad.ヘルプToolStripMenuItem.Enabled = True
		System.Windows.Forms.Application.DoEvents()      ' 処理キュー内のWindowsメッセージをすべて処理

		If Sankozu = 1 Or Sankozu = 30 Or Sankozu = 10 Or Sankozu = 11 Then
			maincad.Panel入力状態.Enabled = True
		End If

		If Sankozu = 1 Or Sankozu = 30 Or Sankozu = 10 Or Sankozu = 11 Then
			maincad.GroupBox1.Enabled = True
		End If

		If Sankozu = 1 Or Sankozu = 30 Or Sankozu = 10 Or Sankozu = 11 Then
			maincad.GroupBox2.Enabled = True
		End If

		maincad.ToolStrip1.Enabled = True
		If Sankozu = 1 Or Sankozu = 30 Or Sankozu = 10 Or Sankozu = 11 Then
			maincad.main_bord.Enabled = True
		End If

		' Clears the spring number and the open-form flag SankoFormChk.
		SuiheiyukaNo = 0    '水平ばね
		SankoFormChk = False

		' The auto-save timer follows JidoHozonChk, so it runs again only when auto-save is on.
		If JidoHozonChk = True Then
			maincad.Timer2.Enabled = True
		Else
			maincad.Timer2.Enabled = False
		End If

		'20110408
		If Sankozu = 2 Then

			' Mode 2 returns to the tab control and focuses Panel7. Every other mode redraws the
			' main screen with GamenSaihyoji.
			maincad.TabControl1.Enabled = True
			maincad.Panel7.Focus()

		Else
			maincad.GamenSaihyoji()
		End If

	End Sub
	Private Sub SankozuSansyo_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
		'層図はリサイズなしの大きさ
		If Sankozu = 100 Then  '層図
			' Only mode 100 has a minimum size of 785 by 290. Setting Width or Height here raises
			' Resize again, and that second pass finds the size in range and changes nothing.
			If Width < 785 Then
				Width = 785
			End If

			If Height < 290 Then
				Height = 290
			End If

		End If

	End Sub

	''' <summary>
	''' Each of the four rows holds a corner's offset to the center (columns 2 and 3) and to the
	''' second center (columns 4 and 5), computed as center minus corner. X1 and Y1 are the left and
	''' bottom edges, X2 and Y2 the right and top. For example, MaxWidthX1 of 1000 and JusinX of
	''' 3500 give -(1000 - 3500) = 2,500. The "###,##0" format rounds to whole numbers with
	''' thousands separators.
	''' </summary>
	Private Sub JusinGosinList()

		ListView1.Items.Clear()
		ListView1.Columns.Clear()
		'       列ヘッダー設定
		ListView1.Columns.Add("", 1, HorizontalAlignment.Right)
		ListView1.Columns.Add("位置", 52, HorizontalAlignment.Center)
		ListView1.Columns.Add("Ｘ方向", 80, HorizontalAlignment.Right)
		ListView1.Columns.Add("Ｙ方向", 80, HorizontalAlignment.Right)

		ListView1.Columns.Add("Ｘ方向", 80, HorizontalAlignment.Right)
		ListView1.Columns.Add("Ｙ方向", 80, HorizontalAlignment.Right)
		'       アイテムの追加

		ListView1.Items.Add("")
		ListView1.Items(0).SubItems.Add("左下角")

		ListView1.Items(0).SubItems.Add(Format(-(MaxWidthX1(HyojiKaisu) - JusinX(HyojiKaisu)), "###,##0"))
		ListView1.Items(0).SubItems.Add(Format(-(MaxWidthY1(HyojiKaisu) - JusinY(HyojiKaisu)), "###,##0"))

		' When TaiShindan is 1, the K arrays replace GosinX and GosinY in the last two columns and
		' in the difference labels.
		If TaiShindan = 1 Then
			ListView1.Items(0).SubItems.Add(Format(-(MaxWidthX1(HyojiKaisu) - GosinXK(HyojiKaisu)), "###,##0"))
			ListView1.Items(0).SubItems.Add(Format(-(MaxWidthY1(HyojiKaisu) - GosinYK(HyojiKaisu)), "###,##0"))

		Else

			ListView1.Items(0).SubItems.Add(Format(-(MaxWidthX1(HyojiKaisu) - GosinX(HyojiKaisu)), "###,##0"))
			ListView1.Items(0).SubItems.Add(Format(-(MaxWidthY1(HyojiKaisu) - GosinY(HyojiKaisu)), "###,##0"))
		End If

		ListView1.Items.Add("")
		ListView1.Items(1).SubItems.Add("左上角")

		ListView1.Items(1).SubItems.Add(Format(-(MaxWidthX1(HyojiKaisu) - JusinX(HyojiKaisu)), "###,##0"))
		ListView1.Items(1).SubItems.Add(Format(-(MaxWidthY2(HyojiKaisu) - JusinY(HyojiKaisu)), "###,##0"))


		If TaiShindan = 1 Then
			ListView1.Items(1).SubItems.Add(Format(-(MaxWidthX1(HyojiKaisu) - GosinXK(HyojiKaisu)), "###,##0"))
			ListView1.Items(1).SubItems.Add(Format(-(MaxWidthY2(HyojiKaisu) - GosinYK(HyojiKaisu)), "###,##0"))

		Else

			ListView1.Items(1).SubItems.Add(Format(-(MaxWidthX1(HyojiKaisu) - GosinX(HyojiKaisu)), "###,##0"))
			ListView1.Items(1).SubItems.Add(Format(-(MaxWidthY2(HyojiKaisu) - GosinY(HyojiKaisu)), "###,##0"))


		End If

		ListView1.Items.Add("")
		ListView1.Items(2).SubItems.Add("右上角")

		ListView1.Items(2).SubItems.Add(Format(-(MaxWidthX2(HyojiKaisu) - JusinX(HyojiKaisu)), "###,##0"))
		ListView1.Items(2).SubItems.Add(Format(-(MaxWidthY2(HyojiKaisu) - JusinY(HyojiKaisu)), "###,##0"))


		If TaiShindan = 1 Then
			ListView1.Items(2).SubItems.Add(Format(-(MaxWidthX2(HyojiKaisu) - GosinXK(HyojiKaisu)), "###,##0"))
			ListView1.Items(2).SubItems.Add(Format(-(MaxWidthY2(HyojiKaisu) - GosinYK(HyojiKaisu)), "###,##0"))

		Else

			ListView1.Items(2).SubItems.Add(Format(-(MaxWidthX2(HyojiKaisu) - GosinX(HyojiKaisu)), "###,##0"))
			ListView1.Items(2).SubItems.Add(Format(-(MaxWidthY2(HyojiKaisu) - GosinY(HyojiKaisu)), "###,##0"))
		End If

		ListView1.Items.Add("")
		ListView1.Items(3).SubItems.Add("右下角")

		ListView1.Items(3).SubItems.Add(Format(-(MaxWidthX2(HyojiKaisu) - JusinX(HyojiKaisu)), "###,##0"))
		ListView1.Items(3).SubItems.Add(Format(-(MaxWidthY1(HyojiKaisu) - JusinY(HyojiKaisu)), "###,##0"))

		If TaiShindan = 1 Then
			ListView1.Items(3).SubItems.Add(Format(-(MaxWidthX2(HyojiKaisu) - GosinXK(HyojiKaisu)), "###,##0"))
			ListView1.Items(3).SubItems.Add(Format(-(MaxWidthY1(HyojiKaisu) - GosinYK(HyojiKaisu)), "###,##0"))

		Else

			ListView1.Items(3).SubItems.Add(Format(-(MaxWidthX2(HyojiKaisu) - GosinX(HyojiKaisu)), "###,##0"))
			ListView1.Items(3).SubItems.Add(Format(-(MaxWidthY1(HyojiKaisu) - GosinY(HyojiKaisu)), "###,##0"))
		End If

		If TaiShindan = 1 Then
			' Shows the unsigned X and Y distance between the two centers. For example, JusinX of
			' 3500 and GosinX of 3200 give 300.
			Label重剛心差Ｘ方向.Text = Format(Math.Abs(JusinX(HyojiKaisu) - GosinXK(HyojiKaisu)), "###,##0")
			Label重剛心差Ｙ方向.Text = Format(Math.Abs(JusinY(HyojiKaisu) - GosinYK(HyojiKaisu)), "###,##0")
		Else
			Label重剛心差Ｘ方向.Text = Format(Math.Abs(JusinX(HyojiKaisu) - GosinX(HyojiKaisu)), "###,##0")
			Label重剛心差Ｙ方向.Text = Format(Math.Abs(JusinY(HyojiKaisu) - GosinY(HyojiKaisu)), "###,##0")
		End If

	End Sub

	'階の選択　選択された階の数値を表示する
	Private Sub Radio階_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio１階.CheckedChanged, Radio２階.CheckedChanged, Radio３階.CheckedChanged
		' A group change also raises this event for the button being unchecked; skipping that call
		' fills the display once per selection. sender is accessed late-bound.
		If sender.Checked = False Then Exit Sub
		' The floor number comes from the radio button's Tag, and Val returns 0 for a non-numeric
		' tag.
		HyojiKaisu = Val(sender.tag)
		If SetugoKekkaHyoji = 1 Then   '耐力壁配置確認
			TyokkaRituList()
		Else
			JusinGosinList()
		End If
	End Sub

	'耐力壁・柱の直下率と隅角部の箇所数　直下率はＮ階の値を(Ｎ－１)番に持つ
	Private Sub TyokkaRituList()
		' The ratio arrays are read at HyojiKaisu - 1, but the corner-count arrays are read at
		' HyojiKaisu. So floor 1 reads ratio index 0 and count index 1.
		LabelＸ直下率.Text = Format(TyokaKabeRituX(HyojiKaisu - 1), "0.00")
		LabelＹ直下率.Text = Format(TyokaKabeRituY(HyojiKaisu - 1), "0.00")
		Label柱直下率.Text = Format(TyokaHasiraRitu(HyojiKaisu - 1), "0.00")
		Label隅両率.Text = SumiKadoKasyo0(HyojiKaisu)
		Label隅片率.Text = SumiKadoKasyo1(HyojiKaisu)
	End Sub

End Class
