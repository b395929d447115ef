Public Class FormsTests

    ' ヘルプ: the menu item disables the main window and opens HelpForm; closing it gives the window back.
    <Fact>
    Public Sub HelpGivesTheMainWindowBack()
        Dim m As maincad = My.Forms.maincad
        m.Show()
        m.ヘルプToolStripMenuItem1.PerformClick()
        Assert.False(m.Enabled)
        Assert.True(My.Forms.HelpForm.Visible)
        My.Forms.HelpForm.Button閉じる.PerformClick()
        Assert.True(m.Enabled)
        Assert.False(HelpFormChk)
    End Sub

    ' 設計者選択: a registered designer is kept in KihonFolder and, chosen again later, fills the Text設計 fields.
    <Fact>
    Public Sub DesignerChoiceFillsTheDesignerFields()
        Dim m As maincad = My.Forms.maincad
        m.Show()
        KihonFolder = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())
        IO.Directory.CreateDirectory(KihonFolder)
        m.Text設計事名１.Text = "黒田設計" : m.Text設計氏名.Text = "黒田　一" : m.Text設計住所２.Text = "二丁目"
        Events.Raise(m.Button設計者選択, "Click", EventArgs.Empty)
        My.Forms.sekeisya.Button登録.PerformClick()
        My.Forms.sekeisya.Button閉じる.PerformClick()
        m.Text設計事名１.Text = "" : m.Text設計氏名.Text = "" : m.Text設計住所２.Text = ""

        Events.Raise(m.Button設計者選択, "Click", EventArgs.Empty)
        Assert.False(m.TabControl1.Enabled)
        My.Forms.sekeisya.List設計者.SelectedIndex = 0
        My.Forms.sekeisya.Button選択.PerformClick()
        Assert.Equal("黒田設計", m.Text設計事名１.Text)
        Assert.Equal("黒田　一", m.Text設計氏名.Text)
        Assert.Equal("二丁目", m.Text設計住所２.Text)
        Assert.True(m.TabControl1.Enabled)
        Assert.False(SekeiFormChk)
    End Sub

    ' 原点移動 (全階): the point picked on the board becomes the origin of every floor's data.
    <Fact>
    Public Sub OriginMoveShiftsThePlan()
        Dim m = Tool(Function(c) c.RadioButton床入力)
        LineCount = 2
        For i = 1 To 2
            CadData(i, 0) = 1 : CadData(i, 1) = 1000 : CadData(i, 2) = 2000 : CadData(i, 3) = 3000 : CadData(i, 4) = 2000 : CadData(i, 8) = i
        Next
        m.全ＤＡＴＡToolStripMenuItem.PerformClick()
        Dim z As zokuseihensyu1 = My.Forms.zokuseihensyu1
        z.Button画面指定.PerformClick()
        Dim p = Board.Px(m, 1820, 455)
        Events.Raise(m.main_bord, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0))
        Assert.Equal("1820", z.Text原点Ｘ.Text)
        z.ButtonＯＫ.PerformClick()
        Assert.Equal(New Double() {-820, 1545}, Board.Row(2, 1, 4))
        Assert.True(m.前に戻すToolStripMenuItem.Enabled)
        Assert.True(m.main_bord.Enabled)
    End Sub

    ' 火打: the corner and the two lengths entered in OffsetBord give the 火打 placed at the clicked
    ' corner, until キャンセル closes the entry and gives the tools back.
    <Fact>
    Public Sub OffsetEntryPlacesAHiuchi()
        Dim m = Tool(Function(c) c.RadioButton火打)
        Dim o As OffsetBord = My.Forms.OffsetBord
        o.Radio火打左上.Checked = True : o.Text火打Ｘ.Text = "910" : o.Text火打Ｙ.Text = "455"
        o.ButtonＯＫ.PerformClick()
        Board.Click(m, 1820, 1820)
        Assert.Equal(New Double() {12, 910, 1820, 1820, 2275, 1}, Board.Row(LineCount, 0, 1, 2, 3, 4, 8))
        o.Buttonキャンセル.PerformClick()
        Assert.False(HeikoHukusyaChk)
        Assert.True(m.RadioButton選択.Checked)
        Assert.True(m.GroupBox1.Enabled)
    End Sub

    ' 制震金具: the direction and the count chosen in OffsetBord go with the 金具 placed at the column.
    <Fact>
    Public Sub OffsetEntryPlacesADamper()
        Dim m = Tool(Function(c) c.RadioButton制震金具)
        Dim o As OffsetBord = My.Forms.OffsetBord
        o.Radio金具右.Checked = True : o.Check金具２本.Checked = True
        o.ButtonＯＫ.PerformClick()
        Board.Click(m, 910, 0)
        Assert.Equal(New Double() {200, 910, 0, 5, 1}, Board.Row(LineCount, 0, 1, 2, 10, 8))
        o.Buttonキャンセル.PerformClick()
    End Sub

    ' 平行複写: the line picked and then the side clicked give a copy at the distance entered.
    <Fact>
    Public Sub OffsetEntryCopiesALineInParallel()
        Dim m = Tool(Function(c) c.RadioButton床入力)
        LineCount = 1
        Dim row = {1, 0, 0, 1820, 0, 0, 1, 6, 1}
        For c = 0 To 8 : CadData(1, c) = row(c) : Next
        m.RadioButton平行複写.Checked = True
        Dim o As OffsetBord = My.Forms.OffsetBord
        o.Text距離.Text = "910" : o.Radio複写.Checked = True
        o.ButtonＯＫ.PerformClick()
        Board.Click(m, 910, 0)
        Board.Click(m, 910, 300)
        Assert.Equal(New Double() {1, 0, 910, 1820, 910, 1}, Board.Row(2, 0, 1, 2, 3, 4, 8))
        Assert.Equal(0.0, CDbl(CadData(1, 2)))
        o.Buttonキャンセル.PerformClick()
    End Sub

    ' A fresh floor-1 plan, grid 455, with the given tool chosen.
    Private Shared Function Tool(radio As Func(Of maincad, RadioButton)) As maincad
        Dim m As maincad = My.Forms.maincad
        m.Show()
        Dialogs.Answering()
        FileNew()
        m.ToolStrip１階.PerformClick()
        GRID = 455
        radio(m).Checked = True
        Application.DoEvents()
        Return m
    End Function

    ' 胴縁計算: a value cleared after a calculation takes its results and transfer buttons away.
    <Fact>
    Public Sub FurringCalculationDropsClearedResults()
        Dim m As maincad = My.Forms.maincad
        m.Text壁仕変１１.Text = "1" : m.Text壁仕変１３.Text = "1000"
        Events.Raise(m.Button胴縁計算, "Click", EventArgs.Empty)
        Assert.Equal("1.00", m.Label修耐1.Text)
        m.Text壁仕変１１.Text = ""
        Events.Raise(m.Button胴縁計算, "Click", EventArgs.Empty)
        Assert.Equal("", m.Label修耐1.Text)
        Assert.False(m.Button75転記1.Enabled)
    End Sub

    ' 制震壁付: unchecked and checked again, the damper's wall type can be chosen again.
    <Fact>
    Public Sub WallDamperTypeIsOfferedAgain()
        Dim m = Tool(Function(c) c.RadioButton床入力)
        m.Check制震壁付.Checked = True : m.Check制震壁付.Checked = False : m.Check制震壁付.Checked = True
        Assert.True(m.Combo制震壁付.Enabled)
    End Sub

End Class
