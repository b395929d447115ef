' Drawing on main_bord as a user does: the input kind's radio, then presses and releases of the
' mouse at plan points (the grid snap puts them on multiples of 455 mm).
Public Class BoardInputTests

    ' 壁入力: a 壁01 from two clicks on floor 1 is one wall row; a 補助線 on floor 2 is one line row;
    ' 戻る takes back the line and leaves the wall.
    <Fact>
    Public Sub WallAndLineOnTwoFloorsAndUndo()
        Dim m = Plan(1, "RadioButton壁入力")
        Board.Click(m, 0, 0) : Board.Click(m, 1820, 0)
        Assert.Equal(New Double() {4, 0, 0, 1820, 0, 10, 1, 1, 1, 1}, Board.Row(1, 0, 1, 2, 3, 4, 7, 8, 9, 11, 12))
        m.ToolStrip２階.PerformClick()
        m.RadioButton補助線.Checked = True
        Board.Click(m, 0, 910) : Board.Click(m, 1820, 910)
        Assert.Equal(New Double() {1, 0, 910, 1820, 910, 2}, Board.Row(2, 0, 1, 2, 3, 4, 8))
        m.ToolStrip戻る.PerformClick()
        Assert.Equal(1, LineCount)
    End Sub

    ' 壁入力: a steep wall drawn again on one that 属性編集's 設定 has stored from its left end
    ' (0, 1820) is refused.
    <Fact>
    Public Sub SteepWallAgainOnAnEditedOneIsRefused()
        Dim m = Plan(1, "RadioButton壁入力")
        Board.Click(m, 910, 0) : Board.Click(m, 0, 1820)
        CadData(1, 1) = 0 : CadData(1, 2) = 1820 : CadData(1, 3) = 910 : CadData(1, 4) = 0
        Board.Click(m, 910, 0) : Board.Click(m, 0, 1820)
        Assert.Equal(1, LineCount)
    End Sub

    ' 床入力: 四角床 is four edges of one square, 三角床 three edges of one triangle; 戻る takes back
    ' the triangle. 小屋裏物置's 四角 on floor 2 is an attic outline (kind 10).
    <Fact>
    Public Sub FloorsAndAtticAreClosedOutlines()
        Dim m = Plan(1, "RadioButton床入力")
        Board.Click(m, 0, 0) : Board.Click(m, 3640, 2730)
        Assert.Equal(4, LineCount)
        Assert.True(Enumerable.Range(1, 4).All(Function(i) CadData(i, 0) = 2 And CadData(i, 9) = 1))
        Assert.True(SumYukaMenseki(1) > 0)
        m.RadioButton三角床.Checked = True
        Board.Click(m, 0, 2730) : Board.Click(m, 3640, 2730) : Board.Click(m, 0, 4550)
        Assert.Equal(New Double() {5, 0, 2730, 3640, 2730}, Board.Row(5, 0, 1, 2, 3, 4))
        Assert.Equal(New Double() {0, 4550, 0, 2730}, Board.Row(7, 1, 2, 3, 4))
        m.ToolStrip戻る.PerformClick()
        Assert.Equal(4, LineCount)

        m.ToolStrip２階.PerformClick()
        m.RadioButton小屋裏物置.Checked = True
        Board.Click(m, 0, 0) : Board.Click(m, 1820, 1820)
        Assert.Equal(New Double() {10, 2, 2}, Board.Row(8, 0, 8, 9))
    End Sub

    ' 数値入力: the floor size entered in the editor is placed at the clicked point; 戻る takes it back.
    <Fact>
    Public Sub NumericFloorIsPlacedAndUndone()
        Dim m = Plan(1, "RadioButton床入力")
        m.RadioButton数値入力.Checked = True
        Dim z As zokuseihensyu = My.Forms.zokuseihensyu
        z.TextＸ方向長.Text = "3640" : z.TextＹ方向長.Text = "2730"
        z.Button設定.PerformClick()
        Board.Click(m, 910, 910)
        Assert.Equal(4, LineCount)
        Dim r = Board.Row(3, 0, 1, 3)
        Assert.Equal(New Double() {2, 3640}, {r(0), r(2) - r(1)})
        Assert.InRange(910, r(1), r(2))
        m.ToolStrip戻る.PerformClick()
        Assert.Equal(0, LineCount)
    End Sub

    ' 数値入力: after a floor is placed, the right button gives the editor back for the next size,
    ' and its 終了 ends the numeric input with the menus and the input panels enabled again.
    <Fact>
    Public Sub NumericInputEndsWithTheMenusBack()
        Dim m = Plan(1, "RadioButton床入力")
        m.RadioButton数値入力.Checked = True
        My.Forms.zokuseihensyu.TextＸ方向長.Text = "3640" : My.Forms.zokuseihensyu.TextＹ方向長.Text = "1820"
        My.Forms.zokuseihensyu.Button設定.PerformClick()
        Board.Click(m, 910, 910)
        Board.Click(m, 910, 910, MouseButtons.Right)
        Assert.True(My.Forms.zokuseihensyu.Visible)
        My.Forms.zokuseihensyu.Button終了.PerformClick()
        Assert.True(m.編集ToolStripMenuItem.Enabled And m.GroupBox1.Enabled And m.ToolStrip1.Enabled)
    End Sub

    ' 柱入力: 単柱 stores a column where clicked; 通し柱 only goes where a column stands.
    <Fact>
    Public Sub ThroughColumnOnlyOnAColumn()
        Dim m = Plan(1, "RadioButton柱入力")
        Board.Click(m, 910, 910)
        Assert.Equal(New Double() {6, 910, 910, 26, 1}, Board.Row(1, 0, 1, 2, 7, 8))
        m.RadioButton通し柱.Checked = True
        Board.Click(m, 2730, 2730)
        Assert.Equal(1, LineCount)
        Board.Click(m, 910, 910)
        Assert.Equal(New Double() {8, 910, 910}, Board.Row(2, 0, 1, 2))
        m.ToolStrip戻る.PerformClick()
        Assert.Equal(1, LineCount)
    End Sub

    ' 通り芯入力: Ｘ方向 makes a Y axis through the point, Ｙ方向 an X axis; 戻る drops the last one.
    <Fact>
    Public Sub GridAxesAreAddedAndUndone()
        Dim m = Plan(1, "RadioButton通り芯入力")
        m.RadioButtonグリッド.Checked = True
        Board.Click(m, 0, 1820)
        m.RadioButtonＹ方向.Checked = True
        Board.Click(m, 3640, 0)
        Assert.Equal(2, SinCount)
        Assert.Equal(New Double() {2, 1820, 1, 3640}, New Double() {SinData(1, 0), SinData(1, 2), SinData(2, 0), SinData(2, 1)})
        m.ToolStrip戻る.PerformClick()
        Assert.Equal(1, SinCount)
    End Sub

    ' 床剛性: 多角入力 takes points with the left button and the last with the right one, which
    ' closes the outline (kind 13, one group); 戻る takes the whole outline back.
    <Fact>
    Public Sub RigidityOutlineClosesOnRightClick()
        Dim m = Plan(1, "RadioButton床剛性")
        Board.Click(m, 0, 0) : Board.Click(m, 3640, 0) : Board.Click(m, 3640, 2730)
        Board.Click(m, 0, 2730, MouseButtons.Right)
        Assert.Equal(4, LineCount)
        Assert.Equal(New Double() {13, 0, 2730, 0, 0, 1}, Board.Row(4, 0, 1, 2, 3, 4, 9))
        m.ToolStrip戻る.PerformClick()
        Assert.Equal(0, LineCount)
    End Sub

    ' 床剛性 under 精密診断法１: an outline closed with ④ chosen in 水平構面床倍率一覧 takes ④ and its
    ' 床倍率 1.4, so 一般診断法 then recalculates over it without an exception.
    <Fact>
    Public Sub RigidityOutlineTakesTheListsSpec()
        Dim m = Plan(1, "RadioButton床剛性")
        m.Radio精密診断.Checked = True
        m.床剛性一覧表ToolStripMenuItem.PerformClick()
        My.Forms.SankozuSansyo.ListView3.Items(3).Selected = True
        Board.Click(m, 0, 0) : Board.Click(m, 3640, 0) : Board.Click(m, 3640, 2730)
        Board.Click(m, 0, 2730, MouseButtons.Right)
        My.Forms.SankozuSansyo.Close()
        m.Radio一般診断.Checked = True
        Assert.Equal(New Double() {4, 1.4, 4, 1.4}, Board.Row(1, 10, 6).Concat(Board.Row(4, 10, 6)))
    End Sub

    ' 単線削除 removes the clicked line and the right button brings it back; エリア削除 removes the
    ' walls inside the dragged area and the right button brings them back.
    <Fact>
    Public Sub DeletionsComeBackOnRightClick()
        Dim m = Plan(1, "RadioButton壁入力")
        Board.Click(m, 0, 0) : Board.Click(m, 1820, 0)
        m.RadioButton補助線.Checked = True
        Board.Click(m, 0, 1820) : Board.Click(m, 1820, 1820)
        m.RadioButton単線削除.Checked = True
        Board.Click(m, 910, 1820)
        Assert.Equal(1, LineCount)
        Board.Click(m, 910, 1820, MouseButtons.Right)
        Assert.Equal(1, CadData(2, 0))
        m.RadioButtonエリア削除.Checked = True
        Board.Drag(m, -455, 455, 2275, -455)
        Assert.Equal(New Double() {1}, Board.Row(1, 0))
        Board.Click(m, 0, 0, MouseButtons.Right)
        Assert.Equal(New Double() {4, 0, 1820}, Board.Row(2, 0, 1, 3))
    End Sub

    ' 移動: the walls in the dragged area follow from the base point to the clicked point; 戻る
    ' puts them back.
    <Fact>
    Public Sub WallMoveIsUndone()
        Dim m = Plan(1, "RadioButton壁入力")
        Board.Click(m, 0, 0) : Board.Click(m, 1820, 0)
        m.RadioButton移動.Checked = True
        Board.Drag(m, -455, 455, 2275, -455)
        Board.Click(m, 0, 0) : Board.Click(m, 0, 910)
        Assert.Equal(New Double() {4, 0, 910, 1820, 910}, Board.Row(1, 0, 1, 2, 3, 4))
        m.ToolStrip戻る.PerformClick()
        Assert.Equal(New Double() {0, 0}, Board.Row(1, 2, 4))
    End Sub

    ' 複写 of a floor: the clicked floor comes back in place and a copy, a new square, goes to the
    ' clicked point; the right button ends; 戻る takes the copy back.
    <Fact>
    Public Sub FloorCopyIsUndone()
        Dim m = Plan(1, "RadioButton床入力")
        Board.Click(m, 0, 0) : Board.Click(m, 1820, 1820)
        m.RadioButton複写.Checked = True
        Board.Click(m, 910, 910) : Board.Click(m, 3640, 910)
        Board.Click(m, 3640, 910, MouseButtons.Right)
        Assert.Equal(8, LineCount)
        Assert.Equal(New Double() {2, 2730, 2}, Board.Row(5, 0, 1, 9))
        m.ToolStrip戻る.PerformClick()
        Assert.Equal(4, LineCount)
    End Sub

    ' 平行複写: OffsetBord takes the distance, then a line and a side give the copy there; the
    ' right button closes OffsetBord (選択), where 戻る takes the copy back.
    <Fact>
    Public Sub ParallelCopyAtTheEnteredDistance()
        Dim m = Plan(1, "RadioButton壁入力")
        m.RadioButton補助線.Checked = True
        Board.Click(m, 0, 0) : Board.Click(m, 1820, 0)
        m.RadioButton平行複写.Checked = True
        My.Forms.OffsetBord.Text距離.Text = "910"
        My.Forms.OffsetBord.ButtonＯＫ.PerformClick()
        Board.Click(m, 910, 0) : Board.Click(m, 910, 455)
        Assert.Equal(New Double() {1, 0, 910, 1820, 910}, Board.Row(2, 0, 1, 2, 3, 4))
        Board.Click(m, 910, 455, MouseButtons.Right)
        Assert.Equal(6, WorkStyle)
        m.ToolStrip戻る.PerformClick()
        Assert.Equal(1, LineCount)
    End Sub

    ' 火打: OffsetBord's length and corner give a brace from the clicked corner; the right button
    ' ends and 戻る takes it back.
    <Fact>
    Public Sub BraceFromTheClickedCorner()
        Dim m = Plan(1, "RadioButton床剛性")
        m.RadioButton火打.Checked = True
        My.Forms.OffsetBord.Text火打Ｘ.Text = "455" : My.Forms.OffsetBord.Text火打Ｙ.Text = "910"
        My.Forms.OffsetBord.Radio火打左下.Checked = True
        My.Forms.OffsetBord.ButtonＯＫ.PerformClick()
        Board.Click(m, 1820, 1820)
        Assert.Equal(New Double() {12, 1365, 1820, 1820, 910, 1}, Board.Row(1, 0, 1, 2, 3, 4, 8))
        Board.Click(m, 1820, 1820, MouseButtons.Right)
        m.ToolStrip戻る.PerformClick()
        Assert.Equal(0, LineCount)
    End Sub

    ' 火打 twice, then the right button: OffsetBord closes and the toolbar is as it was before (戻る
    ' as the input left it).
    <Fact>
    Public Sub BracesGiveTheToolbarBack()
        Dim m = Plan(1, "RadioButton床剛性")
        m.Radio２階建.Checked = True
        Dim bar = Function() m.ToolStrip1.Items.Cast(Of ToolStripItem)().Where(Function(b) b IsNot m.ToolStrip戻る).Select(Function(b) b.Enabled).ToArray()
        Dim before = bar()
        m.RadioButton火打.Checked = True
        My.Forms.OffsetBord.Text火打Ｘ.Text = "455" : My.Forms.OffsetBord.Text火打Ｙ.Text = "910"
        My.Forms.OffsetBord.ButtonＯＫ.PerformClick()
        Board.Click(m, 0, 0) : Board.Click(m, 1820, 0)
        Board.Click(m, 1820, 0, MouseButtons.Right)
        Assert.Equal(before, bar())
    End Sub

    ' 制震壁: the damper goes on the clicked wall and keeps the wall's number.
    <Fact>
    Public Sub WallDamperOnTheClickedWall()
        Dim m = Plan(1, "RadioButton壁入力")
        Board.Click(m, 0, 0) : Board.Click(m, 1820, 0)
        m.RadioButton制震壁.Checked = True
        Board.Click(m, 910, 0)
        Assert.Equal(New Double() {201, 910, 0, 1, 1, 0, 1820}, Board.Row(2, 0, 1, 2, 12, 25, 26, 28))
        m.ToolStrip戻る.PerformClick()
        Assert.Equal(1, LineCount)
    End Sub

    ' 選択: the clicked wall is marked and the attribute editor opens on it.
    <Fact>
    Public Sub SelectOpensTheEditorOnTheWall()
        Dim m = Plan(1, "RadioButton壁入力")
        Board.Click(m, 0, 0) : Board.Click(m, 1820, 0)
        m.RadioButton選択.Checked = True
        Board.Click(m, 910, 0)
        Assert.Equal(New Double() {5}, Board.Row(1, 7))
        Assert.Equal(1, WWorkLine)
        Assert.True(My.Forms.zokuseihensyu.Visible)
        My.Forms.zokuseihensyu.Button終了.PerformClick()
    End Sub

    ' 計測 shows the distance of two points; 境界線 keeps the dragged rectangle as the display range.
    <Fact>
    Public Sub MeasureAndDisplayRange()
        Dim m = Plan(1, "RadioButton床入力")
        m.RadioButton計測.Checked = True
        Board.Click(m, 0, 0) : Board.Click(m, 2730, 3640)
        Assert.Equal("4550.0", m.Label計測表示.Text)
        m.RadioButton境界線.Checked = True
        Board.Click(m, -910, -910) : Board.Click(m, 9100, 9100)
        Assert.Equal(New Double() {1000, -910, 9100}, New Double() {KyokaiData(1, 0), KyokaiData(1, 1), KyokaiData(2, 1)})
    End Sub

    ' 三角編集: the end points in the dragged area move from the base point to the clicked point;
    ' 戻る restores the drawing kept before the edit.
    <Fact>
    Public Sub PointEditIsUndone()
        Dim m = Plan(1, "RadioButton床入力")
        m.RadioButton補助線.Checked = True
        Board.Click(m, 0, 0) : Board.Click(m, 1820, 0)
        m.RadioButton三角編集.Checked = True
        Board.Drag(m, 1365, 455, 2275, -455)
        Board.Click(m, 1820, 0) : Board.Click(m, 2730, 910)
        Assert.Equal(New Double() {0, 0, 2730, 910}, Board.Row(1, 1, 2, 3, 4))
        m.ToolStrip戻る.PerformClick()
        Assert.Equal(New Double() {1820, 0}, Board.Row(1, 3, 4))
    End Sub

    ' 補助線延長 moves the picked end to the clicked place along the line, 補助線連結 makes two lines
    ' meet; the right button ends the editing.
    <Fact>
    Public Sub AuxiliaryLineExtendAndJoin()
        Dim m = Plan(1, "RadioButton床入力")
        m.RadioButton補助線.Checked = True
        Board.Click(m, 0, 0) : Board.Click(m, 1820, 0)
        Board.Click(m, 2730, 910) : Board.Click(m, 2730, 2730)
        m.補助線延長ToolStripMenuItem.PerformClick()
        Board.Click(m, 1365, 0) : Board.Click(m, 2275, 455)
        Assert.Equal(New Double() {2275, 0}, Board.Row(1, 3, 4))
        Board.Click(m, 0, 0, MouseButtons.Right)
        m.補助線連結ToolStripMenuItem.PerformClick()
        Board.Click(m, 910, 0) : Board.Click(m, 2730, 1820)
        Board.Click(m, 0, 0, MouseButtons.Right)
        Assert.Equal(New Double() {2730, 0, 2730, 0}, New Double() {CadData(1, 3), CadData(1, 4), CadData(2, 1), CadData(2, 2)})
    End Sub

    ' データ２点移動 shifts the drawing by the two clicked points; the right button ends it and
    ' 前に戻す takes the shift back.
    <Fact>
    Public Sub TwoPointMoveOfTheDrawing()
        Dim m = Plan(1, "RadioButton床入力")
        Board.Click(m, 0, 0) : Board.Click(m, 1820, 1820)
        m.全ＤＡＴＡ２ToolStripMenuItem.PerformClick()
        Board.Click(m, 0, 0) : Board.Click(m, 910, 455)
        Board.Click(m, 0, 0, MouseButtons.Right)
        Assert.False(DXF_IdoChk)
        Assert.Equal(New Double() {910, 455}, Board.Row(1, 1, 2))
        m.前に戻す２ToolStripMenuItem.PerformClick()
        Assert.Equal(New Double() {0, 0}, Board.Row(1, 1, 2))
    End Sub

    ' 壁仕様設定 on a fresh KihonFolder: the 壁仕様 tab copies the element lists from beside the
    ' program; ① set from the 軸組 list takes its name and strength, and a wall is drawn with it.
    <Fact>
    Public Sub WallSpecFromTheElementListThenAWall()
        Dim m = Plan(1, "RadioButton壁入力")
        KihonFolder = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())
        IO.Directory.CreateDirectory(KihonFolder)
        TaiShindan = 1 : TaiShindanKOHO = 1
        m.TabControl1.SelectedIndex = 1
        Events.Raise(m.TabControl1, "Click", EventArgs.Empty)
        Events.Raise(m.Button壁仕様Ａ, "Click", EventArgs.Empty)
        m.Combo壁仕設新２.SelectedIndex = 0
        Events.Raise(m.Button壁仕設新設定, "Click", EventArgs.Empty)
        Assert.Equal({"筋かい 45*90", "3.92"}, {KabeYoso(0, 1), CStr(KabeYoso(0, 6))})
        m.TabControl1.SelectedIndex = 0
        Board.Click(m, 0, 0) : Board.Click(m, 1820, 0)
        Assert.Equal(New Double() {4, 1820}, Board.Row(1, 0, 3))
    End Sub

    ' Opens a fresh drawing's plan of a floor (two storeys, wall ① defined) with the grid snap at
    ' 455 mm and the given input kind.
    Friend Shared Function Plan(kai As Integer, radio As String) As maincad
        Dim m As maincad = My.Forms.maincad
        m.Show()
        Dialogs.Answering()
        FileNew()
        Kaidate = 1
        KabeYoso(0, 6) = 1.96
        m.GetType().GetField("KidoPCdaiTotalNo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(m, 1)
        If kai = 1 Then m.ToolStrip１階.PerformClick() Else m.ToolStrip２階.PerformClick()
        GRID = 455
        m.RadioButtonグリッド.Checked = True
        DirectCast(m.Controls.Find(radio, True)(0), RadioButton).Checked = True
        Application.DoEvents()
        Return m
    End Function

    ' 数値入力: 再表示 and a key the board ignores (Enter) leave the entered floor's outline points
    ' where they were; the right button and 終了 end the input.
    <Fact>
    Public Sub NumericOutlineKeepsItsPointsOverRedisplayAndKeys()
        Dim m = Plan(1, "RadioButton床入力")
        m.RadioButton数値入力.Checked = True
        My.Forms.zokuseihensyu.TextＸ方向長.Text = "3640" : My.Forms.zokuseihensyu.TextＹ方向長.Text = "2730"
        My.Forms.zokuseihensyu.Button設定.PerformClick()
        Dim p = ptSakuzu.Take(4).ToArray()
        m.ToolStrip再表示.PerformClick()
        Events.Raise(m.main_bord, "KeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal(p, ptSakuzu.Take(4).ToArray())
        Board.Click(m, 910, 910, MouseButtons.Right) : My.Forms.zokuseihensyu.Button終了.PerformClick()
    End Sub

    ' 三角床 drawn inside a larger one, its centre level with the larger one's middle corner, is an
    ' overlap: the new triangle is discarded.
    <Fact>
    Public Sub TriangleInsideATriangleIsAnOverlap()
        Dim m = Plan(1, "RadioButton床入力")
        m.RadioButton三角床.Checked = True
        Board.Click(m, 0, 7280) : Board.Click(m, 5460, 3640) : Board.Click(m, 7280, 0)
        Board.Click(m, 5005, 3185) : Board.Click(m, 5005, 3640) : Board.Click(m, 4095, 4095)
        Assert.Equal(3, LineCount)
    End Sub

    ' 数値入力 with 回転: a small turned floor placed inside the one turned floor already drawn is an
    ' overlap: the new floor is discarded.
    <Fact>
    Public Sub TurnedFloorInsideTheOtherIsAnOverlap()
        Dim m = Plan(1, "RadioButton床入力")
        m.RadioButton数値入力.Checked = True
        Dim z As zokuseihensyu = My.Forms.zokuseihensyu
        For Each size In {"3640", "910"}
            z.Check回転.Checked = True : z.Text回転角度.Text = "30"
            z.TextＸ方向長.Text = size : z.TextＹ方向長.Text = size
            z.Button設定.PerformClick()
            Board.Click(m, 0, 0)
            If size = "3640" Then Board.Click(m, 0, 0, MouseButtons.Right)
        Next
        Assert.Equal(4, LineCount)
    End Sub

    ' 壁仕様複写 of slots ⑩ to ⑳ onto 36: the copy fills 36 to 40 and stops at the last slot.
    <Fact>
    Public Sub WallSpecRangeCopyStopsAtTheLastSlot()
        Dim m = Plan(1, "RadioButton壁入力")
        For i = 0 To 39 : KabeYoso(i, 0) = "外壁" & i : Next
        Events.Raise(m.Button仕様複写, "Click", EventArgs.Empty)
        m.Label壁複元初.Text = "10" : m.Label壁複元後.Text = "20" : m.Label231.Text = "36"
        Events.Raise(m.Button壁番号複写, "Click", EventArgs.Empty)
        Assert.Equal({"外壁9", "外壁13"}, {KabeYoso(35, 0), KabeYoso(39, 0)})
    End Sub

    ' 壁要素編集 of an element file that is there but empty opens the editor with no lines.
    <Fact>
    Public Sub EmptyElementFileOpensAnEmptyEditor()
        Dim m = Plan(1, "RadioButton壁入力")
        KihonFolder = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())
        IO.Directory.CreateDirectory(KihonFolder)
        TaiShindan = 1 : TaiShindanKOHO = 1
        FileOpen(9, KihonFolder & "\新外壁要素在来２.txt", OpenMode.Output) : FileClose(9)
        Events.Raise(m.Button壁仕設新１１, "Click", EventArgs.Empty)
        Assert.True(m.Panel部屋名編集.Visible)
    End Sub

    ' 戻る after 補助線延長 whose stored drawing was cut off (the main window asks before it closes)
    ' closes that file again: the next 補助線延長 stores under the same file number.
    <Fact>
    Public Sub UndoOfACutOffAuxiliaryEditClosesTheFile()
        Dim m = Plan(1, "RadioButton床入力")
        m.RadioButton補助線.Checked = True
        Board.Click(m, 0, 0) : Board.Click(m, 1820, 0)
        m.補助線延長ToolStripMenuItem.PerformClick()
        Board.Click(m, 1365, 0) : Board.Click(m, 2275, 0)
        Dim n = Events.Field(m, "fileNO")
        IO.File.WriteAllBytes(IO.Path.GetTempPath() & "TCadDataUndo1.DAT", {8, 0, 3})
        Dialogs.Refusing = "終了します"
        m.戻るToolStripMenuItem.PerformClick()
        Dialogs.Refusing = Nothing
        Board.Click(m, 1365, 0) : Board.Click(m, 2730, 0)
        Board.Click(m, 0, 0, MouseButtons.Right)
        Assert.Equal(n, Events.Field(m, "fileNO"))
    End Sub

    ' 端点 with 一般バックデータ表示: of a background end 60 mm right of the click and a drawn end 10 mm
    ' left of it, the drawn end is taken.
    <Fact>
    Public Sub EndSnapTakesTheNearerOfBackgroundAndDrawnEnds()
        Dim m = Plan(1, "RadioButton床入力")
        m.一般バックデータ表示ToolStripMenuItem.Checked = True
        Gosa = 100 : DxfData1count = 1 : LineCount = 1
        For c = 1 To 4 : DxfData1(1, c) = {60, 0, 60, 1820}(c - 1) : Next
        For c = 0 To 8 : CadData(1, c) = {2, -10, 0, -10, 1820, 0, 0, 0, 1}(c) : Next
        Dim f = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        GetType(maincad).GetField("WX", f).SetValue(m, 0.0) : GetType(maincad).GetField("WY", f).SetValue(m, 0.0)
        GetType(maincad).GetMethod("TanTen", f).Invoke(m, Nothing)
        Assert.Equal(-10.0, CDbl(Events.Field(m, "WX")))
    End Sub

    ' 選択 of a 三角床 level with its middle corner, whose two edges both rise, selects it.
    <Fact>
    Public Sub TriangleIsSelectedLevelWithItsMiddleCorner()
        Dim m = Plan(1, "RadioButton床入力")
        m.RadioButton三角床.Checked = True
        Board.Click(m, 0, 0) : Board.Click(m, 1820, 910) : Board.Click(m, 1820, 1820)
        m.RadioButton選択.Checked = True
        Dim f = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        GetType(maincad).GetField("WX", f).SetValue(m, 1365.0) : GetType(maincad).GetField("WY", f).SetValue(m, 910.0)
        GetType(maincad).GetMethod("YukaSentaku", f).Invoke(m, Nothing)
        Assert.Equal(New Double() {5}, Board.Row(1, 7))
    End Sub

    ' 選択 of a 四角床 zoomed in past 20 times the standard scale: the floor is selected.
    <Fact>
    Public Sub FloorIsSelectedZoomedFarIn()
        Dim m = Plan(1, "RadioButton床入力")
        Board.Click(m, 0, 0) : Board.Click(m, 1820, 1820)
        m.RadioButton選択.Checked = True
        scaleFactor = 20
        Dim f = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        GetType(maincad).GetField("WX", f).SetValue(m, 910.0) : GetType(maincad).GetField("WY", f).SetValue(m, 910.0)
        GetType(maincad).GetMethod("YukaSentaku", f).Invoke(m, Nothing)
        m.ToolStrip標準.PerformClick()
        Assert.Equal(1, SentakuKaku4Count)
    End Sub

    ' 選択 of a 床剛性 outline level with a corner between two rising edges selects it.
    <Fact>
    Public Sub RigidityOutlineIsSelectedLevelWithACorner()
        Dim m = Plan(1, "RadioButton床剛性")
        Board.Click(m, 0, 0) : Board.Click(m, 1820, 0) : Board.Click(m, 3640, 1365) : Board.Click(m, 3640, 2730)
        Board.Click(m, 0, 2730, MouseButtons.Right)
        m.RadioButton選択.Checked = True
        Dim f = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        GetType(maincad).GetField("WX", f).SetValue(m, 910.0) : GetType(maincad).GetField("WY", f).SetValue(m, 1365.0)
        GetType(maincad).GetMethod("TansenSentaku", f).Invoke(m, Nothing)
        Assert.Equal(New Double() {5}, Board.Row(5, 7))
    End Sub

    ' A 1st-floor wall inside a 2nd-floor triangle, its start level with the triangle's middle
    ' corner between two rising edges, lies under the upper floor.
    <Fact>
    Public Sub WallUnderATriangleLevelWithItsMiddleCorner()
        Dim m = Plan(1, "RadioButton壁入力")
        LineCount = 4 : Kaku3Count = 1 : Kaku4Count = 0 : SakuzuGosa = 5 : JokaiChk2 = True
        For i = 1 To 3
            For c = 0 To 9 : CadData(i, c) = {5, {0, 1000, 1500}(i - 1), {0, 500, 2000}(i - 1), 0, 0, 0, 0, 0, 2, 1}(c) : Next
        Next
        For c = 0 To 9 : CadData(4, c) = {4, 600, 500, 700, 600, 0, 0, 0, 1, 1}(c) : Next
        Dim f = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        GetType(maincad).GetField("KabeNumber", f).SetValue(m, 4)
        GetType(maincad).GetMethod("JokaiEriaSerch", f).Invoke(m, Nothing)
        Assert.False(JokaiChk2)
    End Sub

    ' 選択 of a beam stored from right to left (as a plan file may hold it): the click on its
    ' middle selects it.
    <Fact>
    Public Sub SelectTakesABeamStoredRightToLeft()
        Dim m = Plan(1, "RadioButton梁入力")
        Board.Click(m, 0, 0) : Board.Click(m, 1820, 0)
        CadData(1, 1) = 1820 : CadData(1, 3) = 0
        m.RadioButton選択.Checked = True
        Board.Click(m, 910, 0)
        Assert.Equal(New Double() {7, 1820, 0, 5}, Board.Row(1, 0, 1, 3, 7))
        Assert.Equal(1, WWorkLine)
        My.Forms.zokuseihensyu.Button終了.PerformClick()
    End Sub

    ' 通り芯 エリア削除: of two slanted grid lines the one inside the dragged area goes, the other
    ' moves up to the first row.
    <Fact>
    Public Sub AxisAreaDeleteKeepsTheOtherSlantedLine()
        Dim m = Plan(1, "RadioButton通り芯入力")
        NanameSinCount = 2
        For i = 1 To 2
            NanameSinData(i, 0) = 3 : NanameSinData(i, 1) = i * 910 : NanameSinData(i, 2) = 0 : NanameSinData(i, 3) = i * 910 + 910 : NanameSinData(i, 4) = 910
        Next
        m.RadioButtonエリア削除.Checked = True
        Board.Drag(m, 455, -455, 2275, 1365)
        Assert.Equal(1, NanameSinCount)
        Assert.Equal(New Double() {3, 1820}, {Val(NanameSinData(1, 0)), Val(NanameSinData(1, 1))})
    End Sub

    ' 単線削除 of the first of two walls: the damper on the second keeps to it under its new number.
    <Fact>
    Public Sub DamperFollowsItsWallAfterAnEarlierWallGoes()
        Dim m = Plan(1, "RadioButton壁入力")
        Board.Click(m, 0, 0) : Board.Click(m, 1820, 0)
        Board.Click(m, 0, 910) : Board.Click(m, 1820, 910)
        m.RadioButton制震壁.Checked = True
        Board.Click(m, 910, 910)
        m.RadioButton単線削除.Checked = True
        Board.Click(m, 910, 0)
        Assert.Equal(New Double() {4, 1, 201, 1}, Board.Row(1, 0, 11).Concat(Board.Row(2, 0, 25)))
    End Sub

    ' 通り芯 単線削除: a click on the second of two lines in one row, past the first one's end,
    ' deletes the second, for slanted and for straight grid lines alike.
    <Fact>
    Public Sub AxisDeleteTakesTheSecondLineOfARow()
        Dim m = Plan(1, "RadioButton通り芯入力")
        NanameSinCount = 2 : SinCount = 2
        For i = 1 To 2
            Dim a = (i - 1) * 2730
            NanameSinData(i, 0) = 3 : NanameSinData(i, 1) = a : NanameSinData(i, 2) = a : NanameSinData(i, 3) = a + 1820 : NanameSinData(i, 4) = a + 1820
            SinData(i, 0) = 2 : SinData(i, 1) = a : SinData(i, 2) = 910 : SinData(i, 3) = a + 1820 : SinData(i, 4) = 910
        Next
        m.RadioButton単線削除.Checked = True
        Board.Click(m, 3640, 3640) : Board.Click(m, 3640, 910)
        Assert.Equal(New Integer() {1, 1}, {NanameSinCount, SinCount})
        Assert.Equal(New Double() {1820, 1820}, {Val(NanameSinData(1, 3)), Val(SinData(1, 3))})
    End Sub

End Class

' Mouse actions on the drawing board at plan points (mm).
Friend Module Board
    Friend Function Px(m As maincad, x As Double, y As Double) As Point
        Dim w = Int(m.main_bord.Width / scaleFactor), h = Int(m.main_bord.Height / scaleFactor)
        Return New Point(CInt((x - Int(-w / 2 - w * GentenX)) * scaleFactor), CInt((Int(h / 2 + h * GentenY) - y) * scaleFactor))
    End Function

    Friend Sub Click(m As maincad, x As Double, y As Double, Optional b As MouseButtons = MouseButtons.Left)
        Drag(m, x, y, x, y, b)
    End Sub

    ' Presses at one point and lets go at another, moving over the board between.
    Friend Sub Drag(m As maincad, x1 As Double, y1 As Double, x2 As Double, y2 As Double, Optional b As MouseButtons = MouseButtons.Left)
        Dim p1 = Px(m, x1, y1), p2 = Px(m, x2, y2)
        Events.Raise(m.main_bord, "MouseDown", New MouseEventArgs(b, 1, p1.X, p1.Y, 0))
        Events.Raise(m.main_bord, "MouseMove", New MouseEventArgs(b, 0, p2.X, p2.Y, 0))
        Events.Raise(m.main_bord, "MouseUp", New MouseEventArgs(b, 1, p2.X, p2.Y, 0))
    End Sub

    Friend Function Row(i As Integer, ParamArray cols() As Integer) As Double()
        Return cols.Select(Function(c) CDbl(Val(CadData(i, c)))).ToArray()
    End Function
End Module
