' SankozuSansyo as maincad opens it: Sankozu and the figures are set the way the calling routine
' leaves them, then the sheet is created and shown so that its own Load fills it.
Public Class SankozuSansyoTests

    ''' <summary>
    ''' Prepares the globals that maincad sets before opening the sheet, in mode `mode`, then shows
    ''' a fresh instance so its own Load fills the controls from those globals.
    ''' </summary>
    Private Shared Function Open(mode As Integer) As SankozuSansyo
        ' Starts the dialog timer first, so any message box raised during Load is answered Yes
        ' instead of blocking the test.
        Dialogs.Answering()
        Sankozu = mode
        ' These figures are zeroed so that every test opens the sheet from the same starting
        ' state.
        SankozuGamen(0) = 0 : SankozuGamen(1) = 0 : SankozuGamen2(2) = 0
        KoFormSettei(12, 0) = 0 : KoFormSettei(12, 1) = 0
        Dim f As New SankozuSansyo
        f.Show()
        ' Pumps the message loop so Load and any queued events finish before the caller reads the
        ' controls.
        Application.DoEvents()
        Return f
    End Function

    ' Closes the sheet and lets its window go before the next sheet is made.
    Private Shared Sub Shut(f As SankozuSansyo)
        f.Close()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub Mode2_設定StoresTheFieldsAndTheyComeBackOnReopening()
        ' Clears all 501 entries of EhimeSyosiki, so the reopened sheet can show only what this
        ' test stores.
        HokokusyoBango = 1 : TaiShindanKOHO = 1
        For i = 0 To 500 : EhimeSyosiki(i) = "" : Next
        Dim f = Open(2)
        f.Text調査申込氏名.Text = "耐震　太郎"
        f.Check調査図面１.Checked = True
        f.Radio調査軸接合１１.Checked = True        ' its handler opens GroupBox29 with ２４ chosen
        ' Restarts the timer so the confirmation boxes raised by 上書保存 get a Yes, which also closes
        ' the sheet.
        Dialogs.Answering()
        f.Button上書保存.PerformClick()            ' 設定, then Yes to 終了 closes the sheet
        Application.DoEvents()

        ' A second instance in the same mode must refill its boxes from the values the first one
        ' stored.
        Dim g = Open(2)
        Assert.Equal("耐震　太郎", g.Text調査申込氏名.Text)
        Assert.True(g.Check調査図面１.Checked)
        ' The stored choice is ２４ rather than the clicked １１, because the handler of １１ switched
        ' to ２４.
        Assert.True(g.Radio調査軸接合２４.Checked)
        Assert.True(g.GroupBox29.Enabled)
        Shut(g)
    End Sub

    <Fact>
    Public Sub Mode1_重心剛心ShowsTheFloorChosen()
        ' With Kaisu 2 the sheet starts on floor 2, so the expected values come from index 2.
        SetugoKekkaHyoji = 2 : Kaidate = 1 : Kaisu = 2 : TaiShindan = 0
        MaxWidthX1(1) = 0 : JusinX(1) = 910 : GosinX(1) = 0
        ' Floor 2 gives 4550 − 4000 = 550 for the gap label, and its list cell shows 4550 with a
        ' thousands separator.
        MaxWidthX1(2) = 0 : JusinX(2) = 4550 : GosinX(2) = 4000
        Dim f = Open(1)
        Assert.Equal("4,550", f.ListView1.Items(0).SubItems(2).Text)
        Assert.Equal("550", f.Label重剛心差Ｘ方向.Text)
        ' Choosing floor 1 refills the list from index 1, so the same cell now reads 910.
        f.Radio１階.Checked = True
        Assert.Equal("910", f.ListView1.Items(0).SubItems(2).Text)
        Assert.Equal(6, f.ListView1.Columns.Count)
        Shut(f)
    End Sub

    <Fact>
    Public Sub Mode1_耐力壁配置確認ShowsRatiosAndCornerCounts()
        SetugoKekkaHyoji = 1 : Kaidate = 1 : Kaisu = 2
        ' The ratios are shown with two decimals, so 0.8 reads "0.80"; the corner counts are read
        ' from floor index 2.
        TyokaKabeRituX(1) = 0.8 : TyokaKabeRituY(1) = 0.55 : TyokaHasiraRitu(1) = 0.5
        SumiKadoKasyo0(2) = 3 : SumiKadoKasyo1(2) = 1
        Dim f = Open(1)
        Assert.Equal("0.80", f.LabelＸ直下率.Text)
        Assert.Equal("0.55", f.LabelＹ直下率.Text)
        Assert.Equal("0.50", f.Label柱直下率.Text)
        Assert.Equal("3", f.Label隅両率.Text)
        Assert.Equal("1", f.Label隅片率.Text)
        Assert.Same(f.Panel隅部判定表, f.Label柱直下率.Parent)
        Shut(f)
    End Sub

    <Fact>
    Public Sub Mode10_通り芯ListsTheGridLineNames()
        SinCount = 1
        ' With column 9 at 2 the first grid cell reads X2, and column 18 supplies the name.
        SinData(1, 0) = 1 : SinData(1, 1) = 3640 : SinData(1, 9) = 2 : SinData(1, 18) = "い"
        Dim f = Open(10)
        Assert.Equal("X2", f.DataGridView任意Ｘ.Rows(0).Cells(0).Value)
        Assert.Equal("い", f.DataGridView任意Ｘ.Rows(0).Cells(1).Value)
        Shut(f)
    End Sub

    ' Names typed into the grid over the axes' number 0 (as the program makes them), moving to the
    ' next row with the mouse, reach the axes on 設定.
    <Fact>
    Public Sub Mode10_TypedNamesReachTheAxesOn設定()
        SinCount = 2
        For i = 1 To 2 : SinData(i, 0) = 1 : SinData(i, 1) = i * 910 : SinData(i, 9) = i : SinData(i, 18) = 0 : Next
        Dim f = Open(10), g = f.DataGridView任意Ｘ
        For r = 0 To 1
            Dim c = g.GetCellDisplayRectangle(1, r, False)
            ' A mouse down and up on the name cell of row r starts editing, and the text then goes
            ' into the editing control.
            Events.Raise(g, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, c.X + 5, c.Y + 5, 0))
            Events.Raise(g, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, c.X + 5, c.Y + 5, 0))
            g.EditingControl.Text = "いろ".Substring(r, 1)
        Next
        ' Moving focus to 設定 takes it off the grid, so the last edit is committed before the click
        ' reads the rows.
        f.Button設定.Select()
        f.Button設定.PerformClick()
        Application.DoEvents()
        Assert.Equal({"い", "ろ"}, {SinData(1, 18), SinData(2, 18)})
    End Sub

    <Fact>
    Public Sub Mode30_制震金具CountsTheFloorsFittings()
        Kaisu = 1 : LineCount = 1
        ' This one line on floor 1 must count as a single X fitting, and Y stays at 0.
        CadData(1, 0) = 200 : CadData(1, 8) = 1 : CadData(1, 10) = 1
        Dim f = Open(30)
        Assert.Equal("1", f.Label制震Ｘ１箇所.Text)
        Assert.Equal("0", f.Label制震Ｙ１箇所.Text)
        Shut(f)
    End Sub

    <Fact>
    Public Sub Mode100_床倍率ListsTheSpecsAndStaysOnTop()
        ' With the five special floor specs emptied, the list holds exactly 26 rows.
        For i = 0 To 4 : TokuYukaSiyo(i, 0) = "" : TokuYukaSiyo(i, 1) = "" : Next
        Dim f = Open(100)
        Assert.Equal(26, f.ListView3.Items.Count)
        Assert.True(f.TopMost)
        f.Check最前面.Checked = False
        Assert.False(f.TopMost)
        Shut(f)
    End Sub

    ' 水平構面床倍率一覧 from the 表示 menu of the 床剛性 board opens one window; a clicked row sets the
    ' spec, and the window's close leaves nothing of it behind.
    <Fact>
    Public Sub Mode100_床倍率OpensOnceAndClosesAlone()
        Dim m = BoardInputTests.Plan(1, "RadioButton床剛性")
        ' My.Forms hands the menu this same default instance; HandleCreated counts its windows and
        ' ThreadException collects any error in the loop.
        Dim f = My.Forms.SankozuSansyo, made = 0, errs As New List(Of Exception)
        Dim h As Threading.ThreadExceptionEventHandler = Sub(s, e) errs.Add(e.Exception)
        AddHandler f.HandleCreated, Sub() made += 1
        AddHandler Application.ThreadException, h
        m.床剛性一覧表ToolStripMenuItem.PerformClick()
        Application.DoEvents()
        ' Selecting row index 3 sets SuiheiyukaNo to 4, one more than the index.
        f.ListView3.Items(3).Selected = True
        Assert.Equal(4, SuiheiyukaNo)
        Shut(f)
        Application.DoEvents()
        RemoveHandler Application.ThreadException, h
        Assert.Equal(1, made)
        Assert.Empty(errs)
    End Sub

    <Fact>
    Public Sub 築年数AndClearingTheDamageParts()
        HokokusyoBango = 1 : TaiShindanKOHO = 1
        For i = 0 To 500 : EhimeSyosiki(i) = "" : Next
        Dim f = Open(2)
        ' 令和 5 is 2023 and 昭和 50 is 1975, so the age is 2023 − 1975 = 48.
        f.Combo調査年.Text = "令和" : f.Text調査年.Text = "5"
        f.Radio調査竣工昭和.Checked = True : f.Text調査竣工年.Text = "50"
        f.Button築年数.PerformClick()
        Assert.Equal("48", f.Text調査竣工築年.Text)

        ' The damage checkboxes are on TabPage5, which is selected before they are set and
        ' cleared.
        f.TabControl1.SelectedTab = f.TabPage5
        f.Check老朽外存１０.Checked = True : f.Check老朽外存１１.Checked = True
        f.Button存在部位クリア.PerformClick()
        Assert.False(f.Check老朽外存１０.Checked)
        Assert.False(f.Check老朽外存１１.Checked)
        Shut(f)
    End Sub

    ' 竣工年の年号を替えると西暦年も替わる：平成 3 から令和で 2021、昭和 50 から平成は平成の 31 年を超え、消される
    <Fact>
    Public Sub 竣工年の年号を替えると西暦年が替わる()
        HokokusyoBango = 1 : TaiShindanKOHO = 1
        For i = 0 To 500 : EhimeSyosiki(i) = "" : Next
        Dim f = Open(2)
        ' Year 3 is kept when the era changes from 平成 to 令和, and 令和 3 is 2021.
        f.Radio調査竣工平成.Checked = True : f.Text調査竣工年.Text = "3"
        f.Radio調査竣工令和.Checked = True
        Assert.Equal(2021, Val(f.Label調査竣工西暦年.Text))
        Shut(f)
    End Sub

    <Fact>
    Public Sub EnteringAnInputBoxSelectsItsTextOnlyWhenTheSettingIsOn()
        HokokusyoBango = 1 : TaiShindanKOHO = 1
        For i = 0 To 500 : EhimeSyosiki(i) = "" : Next
        Dim f = Open(2)
        Dim box = f.Text調査申込氏名
        box.Text = "耐震"
        ' OnEnter is protected, so it is invoked through reflection to raise Enter without giving
        ' the box real focus.
        Dim onEnter = GetType(Control).GetMethod("OnEnter", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        TextSentakuChk = False
        box.Select(0, 0)
        onEnter.Invoke(box, {EventArgs.Empty})
        Assert.Equal(0, box.SelectionLength)
        TextSentakuChk = True
        onEnter.Invoke(box, {EventArgs.Empty})
        ' With the setting on, entering selects the whole two-character text "耐震".
        Assert.Equal(2, box.SelectionLength)
        Shut(f)
    End Sub

End Class
