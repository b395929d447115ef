Public Class ZokuseihensyuTests

    ' The pick as maincad's selection leaves it, then 属性編集 from the Edit menu. The editor's own timer
    ' fills it from the picked element.
    Private Function OpenEditor(mode As Integer, Optional style As Integer = 6) As zokuseihensyu
        Dim m As maincad = My.Forms.maincad
        WorkStyle = style : WorkSentakuSyile = mode : SentakuZumiChk = True : ZokuseiHensyuChk = 0
        TaiShindan = 1 : TaiShindanKOHO = 1 : KanaKeisanCHK = 0 : Kaisu = 1
        scaleFactor = 0.1 : HyojiGamenW = 1280 : HyojiGamenH = 1024
        m.属性編集ToolStripMenuItem.Enabled = True
        m.属性編集ToolStripMenuItem.PerformClick()
        Pump(700)
        Return My.Forms.zokuseihensyu
    End Function

    Private Sub Pump(ms As Integer)
        Dim t = Stopwatch.StartNew()
        While t.ElapsedMilliseconds < ms
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ' One picked vertical wall (0,0)-(0,1820) of spec 1 with joint spec 2.
    Private Sub PickWall()
        LineCount = 1
        For j = 0 To 38 : CadData(1, j) = Nothing : Next
        CadData(1, 0) = 4 : CadData(1, 1) = 0 : CadData(1, 2) = 0 : CadData(1, 3) = 0 : CadData(1, 4) = 1820
        CadData(1, 7) = 5 : CadData(1, 8) = 1 : CadData(1, 9) = 1 : CadData(1, 12) = 2 : CadData(1, 16) = 2
        For r = 0 To 2 : KabeYoso(r, 6) = 1 + r / 10 : Next
        WWorkLine = 1 : WWxx1 = 0 : WWxx2 = 0 : WWyy1 = 0 : WWyy2 = 1820
    End Sub

    ' 設定 on a wall: the chosen spec and joint and the lengthened side reach its CadData row, and
    ' maincad's timer redraws the board.
    <Fact>
    Public Sub WallEditIsStoredAndRedrawn()
        PickWall()
        Dim f = OpenEditor(1)
        Assert.Equal("1820.0", f.TextＹ方向長.Text)
        f.Radio壁複仕様03.Checked = True
        f.Radio接仕変3.Checked = True
        f.TextＹ方向増減.Text = "910"
        f.Button設定.PerformClick()
        Assert.Equal(3, CInt(CadData(1, 9)))
        Assert.Equal(3, CInt(CadData(1, 16)))
        Assert.Equal(-910.0, CDbl(CadData(1, 2)))
        Assert.Equal("基準耐力： 1.20", f.ListBox7.Items(0))
        Pump(700)
        Assert.False(ZokuHenkoChk)
        f.Button終了.PerformClick()
    End Sub

    ' 計算 puts the boxes back from the element, and 終了 leaves the row as it was.
    <Fact>
    Public Sub CloseLeavesTheRow()
        PickWall()
        Dim f = OpenEditor(1)
        f.Radio壁複仕様02.Checked = True
        f.TextＹ方向増減.Text = "910"
        f.Button計算.PerformClick()
        Assert.Equal("0.0", f.TextＹ方向増減.Text)
        f.TextＹ方向増減.Text = "910"
        f.Button終了.PerformClick()
        Assert.False(f.Visible)
        Assert.Equal({0.0, 0.0, 0.0, 1820.0}, {CDbl(CadData(1, 1)), CDbl(CadData(1, 2)), CDbl(CadData(1, 3)), CDbl(CadData(1, 4))})
        Assert.Equal(1, CInt(CadData(1, 9)))
    End Sub

    ' An attic shows the height maincad read from the pick (KoyaTakasa, m) and 設定 stores the new one.
    <Fact>
    Public Sub AtticHeightComesFromThePick()
        LineCount = 4
        Dim ends = {({0, 0, 0, 3640}), ({3640, 0, 3640, 3640}), ({0, 0, 3640, 0}), ({0, 3640, 3640, 3640})}
        For i = 1 To 4
            For j = 0 To 38 : CadData(i, j) = Nothing : Next
            CadData(i, 0) = 10 : CadData(i, 5) = 1.4 : CadData(i, 8) = 1 : CadData(i, 9) = 1 : CadData(i, 11) = 0
            For j = 1 To 4 : CadData(i, j) = ends(i - 1)(j - 1) : Next
        Next
        WWorkLine = 1 : WWxx1 = 0 : WWxx2 = 3640 : WWyy1 = 0 : WWyy2 = 3640
        SentakuKaku4Count = 1 : SentakuKaku3Count = 0 : KaitenChk = False : KoyaTakasa = 1.4
        Dim f = OpenEditor(6)
        Assert.Equal("1400.0", f.Text物置高.Text)
        f.Text物置高.Text = "1200"
        f.Button設定.PerformClick()
        Assert.Equal(1.2, CDbl(CadData(3, 5)))
        Assert.Equal(1.2, CDbl(KoyaTakasa))
        f.Button終了.PerformClick()
    End Sub

    ' Bulk wall edit (WorkStyle 112): ticking 基礎仕様 shows the wall's stored foundation spec
    ' (column 23), and 設定 keeps it.
    <Fact>
    Public Sub FoundationBoxShowsTheStoredSpec()
        PickWall()
        CadData(1, 18) = 1 : CadData(1, 23) = 2
        Dim f = OpenEditor(1, 112)
        f.Check基礎仕様.Checked = True
        Assert.True(f.Radio基仕変2.Checked)
        f.Button設定.PerformClick()
        Assert.Equal(2, CInt(CadData(1, 23)))
        f.Button終了.PerformClick()
    End Sub

    ' 削除 with a full list of 101 room names (what 追加 can fill): the name goes, no "damaged" report.
    <Fact>
    Public Sub FullRoomListStillDeletes()
        PickWall()
        KihonFolder = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())
        IO.Directory.CreateDirectory(KihonFolder)
        IO.File.WriteAllLines(KihonFolder & "/室名一覧.DAT", Enumerable.Range(0, 101).Select(Function(i) "室" & i))
        Dim f = OpenEditor(1)
        Dialogs.Answering()
        Dialogs.Captions.Clear()
        f.Combo部屋名.Text = "室5"
        Events.Raise(f.Button部屋名削除, "Click", EventArgs.Empty)
        Assert.DoesNotContain("読込不能", Dialogs.Captions)
        Assert.Equal(100, IO.File.ReadAllLines(KihonFolder & "/室名一覧.DAT").Length)
        f.Button終了.PerformClick()
    End Sub

End Class
