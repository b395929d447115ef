' Editing from the 編集 menu (and 壁重複整理, 四角床・三角床重複等整理 of the ファイル menu) on a small
' plan drawn on the board, through the items' own handlers; the rows of CadData and SinData show
' the result.
Public Class EditingTests

    ' 属性編集 and 選択解除 (items the designer keeps hidden): with a wall selected the first shows the
    ' attribute editor and locks the menus; the second gives the wall its colour code back and
    ' turns 属性編集 off.
    <Fact>
    Public Sub AttributeEditAndSelectionRelease()
        Dim m = BoardInputTests.Plan(1, "RadioButton壁入力")
        Board.Click(m, 0, 0) : Board.Click(m, 1820, 0)
        m.RadioButton選択.Checked = True
        Board.Click(m, 910, 0)
        CalcTests.Tool(m.属性編集ToolStripMenuItem, "Click", EventArgs.Empty)
        Assert.True(My.Forms.zokuseihensyu.Visible)
        Assert.False(m.ファイルToolStripMenuItem.Enabled)
        Assert.Equal(New Double() {5}, Board.Row(1, 7))
        CalcTests.Tool(m.選択解除ToolStripMenuItem, "Click", EventArgs.Empty)
        Assert.Equal(New Double() {10}, Board.Row(1, 7))
        Assert.False(m.属性編集ToolStripMenuItem.Enabled)
        My.Forms.zokuseihensyu.Button終了.PerformClick()
    End Sub

    ' 原点移動 of the 表示階: only floor 1 moves to the origin entered; 前に戻す moves it back.
    <Fact>
    Public Sub OriginMoveOfTheShownFloorIsUndone()
        Dim m = TwoFloors()
        m.表示階ToolStripMenuItem.PerformClick()
        My.Forms.zokuseihensyu1.Text原点Ｘ.Text = "910"
        My.Forms.zokuseihensyu1.ButtonＯＫ.PerformClick()
        Assert.Equal(New Double() {910, 1820}, {Board.Row(1, 1)(0), Board.Row(5, 1)(0)})
        m.前に戻すToolStripMenuItem.PerformClick()
        Assert.Equal(New Double() {1820}, Board.Row(1, 1))
    End Sub

    ' データ２点移動 of the 表示階: floor 1 follows the two clicked points, floor 2 stays.
    <Fact>
    Public Sub TwoPointMoveOfTheShownFloor()
        Dim m = TwoFloors()
        m.表示階２ToolStripMenuItem.PerformClick()
        Board.Click(m, 0, 0) : Board.Click(m, 910, 455)
        Board.Click(m, 0, 0, MouseButtons.Right)
        Assert.Equal(New Double() {2730, 455, 1820, 0}, Board.Row(1, 1, 2).Concat(Board.Row(5, 1, 2)))
    End Sub

    ' 原点自動移動: every floor moves by whole steps of GRID*2 that bring floor 1's centre (2730, 910)
    ' nearest the origin; 前に戻す moves the plan back.
    <Fact>
    Public Sub AutoOriginMoveAndBack()
        Dim m = TwoFloors()
        m.原点自動移動するToolStripMenuItem.PerformClick()
        Assert.Equal(New Double() {-910, -910, -910, -910}, Board.Row(1, 1, 2).Concat(Board.Row(5, 1, 2)))
        m.前に戻す３ToolStripMenuItem.PerformClick()
        Assert.Equal(New Double() {1820, 0}, Board.Row(1, 1, 2))
    End Sub

    ' 原点自動移動 moves the table-3 axes of both floors once, each from its own value.
    <Fact>
    Public Sub AutoOriginMoveShiftsBothTable3AxesOnce()
        Dim m = TwoFloors()
        SetugoTenX = 1 : SetugoTenY = 1
        Hyo3Kekka1(2, 0) = 1820 : Hyo3Kekka1(0, 2) = 1820 : Hyo3Kekka2(2, 0) = 1820 : Hyo3Kekka2(0, 2) = 1820
        m.原点自動移動するToolStripMenuItem.PerformClick()
        Assert.Equal(New Double() {-910, 910, -910, 910}, {Val(Hyo3Kekka1(2, 0)), Val(Hyo3Kekka1(0, 2)), Val(Hyo3Kekka2(2, 0)), Val(Hyo3Kekka2(0, 2))})
    End Sub

    ' Each 全削除 clears its kinds on the shown floor and keeps them on floor 2; 通し柱 goes on
    ' every floor.
    <Fact>
    Public Sub EachDeleteAllClearsItsKindOnTheFloor()
        Dim m = BoardInputTests.Plan(1, "RadioButton床入力")
        Dim items = {(m.補助線全削除ToolStripMenuItem, 1), (m.四角床全削除ToolStripMenuItem, 2), (m.三角床全削除ToolStripMenuItem, 5),
            (m.小屋裏物置全削除ToolStripMenuItem, 10), (m.部屋線消去全削除ToolStripMenuItem, 11), (m.耐力壁全削除ToolStripMenuItem, 4),
            (m.制震金全削除ToolStripMenuItem, 200), (m.単柱全削除ToolStripMenuItem, 6), (m.通し柱全削除ToolStripMenuItem, 8),
            (m.出隅柱全削除ToolStripMenuItem, 9), (m.垂壁全削除ToolStripMenuItem, 74), (m.梁全削除ToolStripMenuItem, 7),
            (m.床剛性全削除ToolStripMenuItem, 13), (m.火打全削除ToolStripMenuItem, 12)}
        For Each it In items
            For i = 1 To 2
                For c = 0 To 38 : CadData(i, c) = 0 : Next
                CadData(i, 0) = it.Item2 : CadData(i, 3) = 1820 : CadData(i, 8) = i : CadData(i, 9) = 1
            Next
            LineCount = 2
            it.Item1.PerformClick()
            Assert.Equal(If(it.Item2 = 8, New Double() {}, {it.Item2, 2}), Enumerable.Range(1, LineCount).SelectMany(Function(i) Board.Row(i, 0, 8)))
        Next
    End Sub

    ' 斜め壁削除: a wall off the axis by less than 50 (then 100) mm goes; one on the axis stays.
    <Fact>
    Public Sub SlightlySlantedWallsAreDeleted()
        Dim m = BoardInputTests.Plan(1, "RadioButton壁入力")
        For Each y In {0, 910, 1820}
            Board.Click(m, 0, y) : Board.Click(m, 1820, y)
        Next
        CadData(1, 4) = 30 : CadData(2, 4) = 970
        m.誤差50mm未満ToolStripMenuItem.PerformClick()
        Assert.Equal(New Double() {910, 1820}, Enumerable.Range(1, LineCount).SelectMany(Function(i) Board.Row(i, 2)))
        m.誤差100mm未満ToolStripMenuItem.PerformClick()
        Assert.Equal(New Double() {1820}, Enumerable.Range(1, LineCount).SelectMany(Function(i) Board.Row(i, 2)))
    End Sub

    ' 通り芯: 一括作成 puts a grid line on each wall's line, the 全削除 items take one direction or
    ' both; 通り芯一括任意文字変更 gives a line the name entered; Ｌ１ sets the column rule.
    <Fact>
    Public Sub GridLinesFromTheWallsAndTheirEdits()
        Dim m = BoardInputTests.Plan(1, "RadioButton壁入力")
        Board.Click(m, 0, 0) : Board.Click(m, 1820, 0)
        Board.Click(m, 0, 910) : Board.Click(m, 0, 2730)
        m.RadioButton通り芯入力.Checked = True
        m.両方向通り芯全削除ToolStripMenuItem.PerformClick()
        Assert.Equal(0, SinCount)
        m.通り芯一括作成ToolStripMenuItem.PerformClick()
        Assert.Equal(New Double() {2, 0, 1, 0}, New Double() {SinData(1, 0), SinData(1, 2), SinData(2, 0), SinData(2, 1)})
        m.Ｘ方向Ｙ軸通り芯全削除ToolStripMenuItem.PerformClick()
        Assert.Equal(New Integer() {1, 1, 1, 0}, {SinCount, SinData(1, 0), XSinCount, YSinCount})
        m.通芯任意一括ToolStripMenuItem.PerformClick()
        My.Forms.SankozuSansyo.DataGridView任意Ｘ.Rows(0).Cells(1).Value = "い"
        My.Forms.SankozuSansyo.Button設定.PerformClick()
        Assert.Equal("い", SinData(1, 18))
        Assert.True(m.編集ToolStripMenuItem.Enabled)
        m.Ｌ１１２ToolStripMenuItem.PerformClick()
        Assert.False(L1HasiraCHK)
    End Sub

    ' 表示座標範囲外ＤＡＴＡ削除 within the entered range lines: with nothing outside only the "none"
    ' report comes; a wall outside is deleted; 表示座標範囲線削除 takes the lines away.
    <Fact>
    Public Sub DataOutsideTheRangeLinesIsDeleted()
        Dim m = BoardInputTests.Plan(1, "RadioButton壁入力")
        Board.Click(m, 1820, 1820) : Board.Click(m, 3640, 1820)
        m.RadioButton境界線.Checked = True
        Board.Click(m, 910, 910) : Board.Click(m, 5460, 5460)
        Dialogs.Captions.Clear()
        m.表示座標範囲外削除ToolStripMenuItem.PerformClick()
        Assert.Single(Dialogs.Captions, "情報")
        m.RadioButton壁入力.Checked = True
        Board.Click(m, 7280, 1820) : Board.Click(m, 9100, 1820)
        m.表示座標範囲外削除ToolStripMenuItem.PerformClick()
        Assert.Equal(New Double() {4, 1820, 1820, 3640}, Enumerable.Range(1, LineCount).SelectMany(Function(i) Board.Row(i, 0, 1, 2, 3)))
        m.表示座標範囲線削除ToolStripMenuItem.PerformClick()
        Assert.Equal(0, KyokaiData(1, 0))
    End Sub

    ' 壁重複整理: a wall lying inside an earlier one is deleted; walls meeting end to end both stay.
    <Fact>
    Public Sub OverlappingWallKeepsTheFirst()
        Dim m = BoardInputTests.Plan(1, "RadioButton壁入力")
        Board.Click(m, 0, 0) : Board.Click(m, 1820, 0)
        Board.Click(m, 1820, 0) : Board.Click(m, 3640, 0)
        LineCount = 3
        For c = 0 To 38 : CadData(3, c) = CadData(1, c) : Next
        CadData(3, 1) = 910
        m.壁重複整理ToolStripMenuItem.PerformClick()
        Assert.Equal(New Double() {0, 1820, 1820, 3640}, Enumerable.Range(1, LineCount).SelectMany(Function(i) Board.Row(i, 1, 3)))
    End Sub

    ' 四角床・三角床重複等整理: a floor short of an edge goes, then a floor laid on an earlier one.
    <Fact>
    Public Sub BrokenAndDoubledFloorsAreRemoved()
        Dim m = BoardInputTests.Plan(1, "RadioButton床入力")
        For Each x In {0, 3640, 7280}
            Board.Click(m, x, 0) : Board.Click(m, x + 1820, 1820)
        Next
        For i = 5 To 8 : CadData(i, 1) -= 3640 : CadData(i, 3) -= 3640 : Next
        For c = 0 To 38 : CadData(12, c) = 0 : Next
        m.部屋整理ToolStripMenuItem.PerformClick()
        Assert.Equal(New Integer() {1, 4}, {Kaku4Count, LineCount})
    End Sub

    ' 室名リストの修正: the list file is shown with OH and ポーチ added; 設定 stores the edited list,
    ' which the room-name list then offers, and gives the menus back.
    <Fact>
    Public Sub RoomNameListIsEditedAndStored()
        Dim m = BoardInputTests.Plan(1, "RadioButton床入力")
        KihonFolder = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())
        IO.Directory.CreateDirectory(KihonFolder)
        FileOpen(9, KihonFolder & "\室名一覧.DAT", OpenMode.Output) : PrintLine(9, "和室") : FileClose(9)
        m.室名リストの修正ToolStripMenuItem.PerformClick()
        Assert.True(m.Panel部屋名編集.Visible)
        Assert.Equal("和室" & vbCrLf & "OH" & vbCrLf & "ポーチ", m.Text部屋名編集.Text)
        m.Text部屋名編集.Text &= vbCrLf & "書斎"
        m.Button部屋名編集設定.PerformClick()
        Assert.Equal({"", "和室", "OH", "ポーチ", "書斎", "Bal", ""}, m.List室名一覧.Items.Cast(Of String))
        Assert.True(m.編集ToolStripMenuItem.Enabled)
    End Sub

    ' The same square floor, (1820, 0) to (3640, 1820), on floors 1 and 2; floor 1 shown.
    Private Shared Function TwoFloors() As maincad
        Dim m = BoardInputTests.Plan(1, "RadioButton床入力")
        Board.Click(m, 1820, 0) : Board.Click(m, 3640, 1820)
        m.ToolStrip２階.PerformClick()
        Board.Click(m, 1820, 0) : Board.Click(m, 3640, 1820)
        m.ToolStrip１階.PerformClick()
        Return m
    End Function

    ' 壁重複整理: a diagonal wall laid twice on the same place is deleted once.
    <Fact>
    Public Sub DoubledDiagonalWallIsDeleted()
        Dim m = BoardInputTests.Plan(1, "RadioButton壁入力")
        Board.Click(m, 0, 0) : Board.Click(m, 1820, 910)
        LineCount = 2
        For c = 0 To 38 : CadData(2, c) = CadData(1, c) : Next
        m.壁重複整理ToolStripMenuItem.PerformClick()
        Assert.Equal(New Integer() {3, 1}, {CInt(CadData(1, 12)), LineCount})
    End Sub

    ' 壁重複整理: a steep wall laid on one that 属性編集's 設定 has stored from its left end is deleted.
    <Fact>
    Public Sub SteepWallOnAnEditedOneIsDeleted()
        Dim m = BoardInputTests.Plan(1, "RadioButton壁入力")
        Board.Click(m, 910, 0) : Board.Click(m, 0, 1820)
        LineCount = 2
        For c = 0 To 38 : CadData(2, c) = CadData(1, c) : Next
        CadData(1, 1) = 0 : CadData(1, 2) = 1820 : CadData(1, 3) = 910 : CadData(1, 4) = 0
        m.壁重複整理ToolStripMenuItem.PerformClick()
        Assert.Equal(New Integer() {4, 1}, {CInt(CadData(1, 12)), LineCount})
    End Sub

    ' 選択: a floor right-clicked moves by the offset typed, and the change is marked unsaved.
    <Fact>
    Public Sub TypedMoveOfAFloorIsMarkedChanged()
        Dim m = BoardInputTests.Plan(1, "RadioButton床入力")
        Board.Click(m, 0, 0) : Board.Click(m, 1820, 1820)
        m.RadioButton選択.Checked = True
        Board.Click(m, 910, 910, MouseButtons.Right)
        HozonCHK = False
        m.Text属性移動Ｘ.Text = "910"
        Events.Raise(m.Button属性移動設定, "Click", EventArgs.Empty)
        Assert.Equal(New Double() {910}, Board.Row(1, 1))
        Assert.True(HozonCHK)
    End Sub

End Class
