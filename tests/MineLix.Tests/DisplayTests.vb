Public Class DisplayTests

    ' 拡大１ and 左移動 change the scale and the offset, and the board is drawn again with them: the
    ' 1st floor's wall at x 7280 lies where the new scale and offset put it. 標準 goes back.
    <Fact>
    Public Sub ZoomAndPanRedrawTheBoard()
        Dim f = Plan()
        IdoKakuninCHK = True
        Dim s = scaleFactor
        Assert.True(IsWall(f, 7280, 900))
        f.ToolStrip拡大１.PerformClick()
        Assert.Equal(s + 0.005, scaleFactor, 4)
        Assert.True(IsWall(f, 7280, 900))
        f.ToolStrip左移動.PerformClick()
        Assert.Equal(0.1, CDbl(GentenX), 4)
        Assert.True(IsWall(f, 7280, 900))
        f.ToolStrip標準.PerformClick()
        Assert.Equal(s, scaleFactor, 4)
        Assert.Equal(0.0, CDbl(GentenX))
    End Sub

    ' 拡大２ and a drag around the 1st floor's wall at x 7280 (y 0 to 1820) show that area: the wall
    ' reaches over more of the board, is drawn there, and the toolbar is given back.
    <Fact>
    Public Sub ZoomToADraggedArea()
        Dim f = Plan()
        Dim a = Board.Px(f, 7280, 0).Y - Board.Px(f, 7280, 1820).Y, c = Pixel(f, 7280, 900)
        f.ToolStrip拡大２.PerformClick()
        Board.Drag(f, 6800, -200, 7800, 2000)
        Assert.True(Board.Px(f, 7280, 0).Y - Board.Px(f, 7280, 1820).Y > 2 * a)
        Assert.Equal(c, Pixel(f, 7280, 900))
        Assert.True(f.ToolStrip1.Enabled And Not f.ToolStrip拡大２.Checked)
        f.ToolStrip標準.PerformClick()
    End Sub

    ' The floor buttons show each floor's own plan: the wall at x 3640 is on the 2nd floor only.
    <Fact>
    Public Sub FloorButtonsShowEachFloor()
        Dim f = Plan()
        Assert.False(IsWall(f, 3640, 900))
        f.ToolStrip２階.PerformClick()
        Assert.Equal(2, Kaisu)
        Assert.True(IsWall(f, 3640, 900))
        f.ToolStrip１階.PerformClick()
        Assert.Equal(1, Kaisu)
        Assert.False(IsWall(f, 3640, 900))
    End Sub

    ' Each view of 表示 and 表示２ (in 床入力, then in 壁入力) draws the board anew with what it shows,
    ' and the view it was switched from (or the same item again) gives the first board back.
    <Fact>
    Public Sub EachViewChangesWhatIsDrawn()
        Dim f = Plan()
        ' A guide line (補助線) across the 1st floor, and the N values worked out for the 金物 view.
        LineCount += 1
        For c = 0 To 8 : CadData(LineCount, c) = {1, 0, 3640, 7280, 3640, 0, 0, 6, 1}(c) : Next
        f.Button接合金物一覧.PerformClick()
        My.Forms.SetugoKekka.Close()
        f.RadioButton床入力.Checked = True
        Toggle(f, {f.床入力時塗床表示ToolStripMenuItem, f.床入力時塗床表示ToolStripMenuItem}, {f.床小屋裏床剛性入力時柱壁表示ToolStripMenuItem, f.床小屋裏床剛性入力時柱壁表示ToolStripMenuItem})
        f.RadioButton壁入力.Checked = True
        f.標準壁表示ToolStripMenuItem.PerformClick()
        f.壁仕様接合ToolStripMenuItem.PerformClick()
        Toggle(f, {f.部屋名表示ToolStripMenuItem, f.部屋名表示ToolStripMenuItem}, {f.グリッド表示ToolStripMenuItem, f.グリッド表示ToolStripMenuItem},
               {f.補助線表示ToolStripMenuItem, f.補助線表示ToolStripMenuItem},
               {f.一般バックデータ表示ToolStripMenuItem, f.一般表示ToolStripMenuItem}, {f.バックデータ表示ToolStripMenuItem, f.一般表示ToolStripMenuItem},
               {f.改修壁表示ToolStripMenuItem, f.標準壁表示ToolStripMenuItem}, {f.接合部表示ToolStripMenuItem, f.標準壁表示ToolStripMenuItem},
               {f.基礎表示ToolStripMenuItem, f.標準壁表示ToolStripMenuItem}, {f.劣化表示ToolStripMenuItem, f.標準壁表示ToolStripMenuItem},
               {f.斜め壁表示ToolStripMenuItem, f.標準壁表示ToolStripMenuItem}, {f.筋かい内法補正ToolStripMenuItem, f.標準壁表示ToolStripMenuItem},
               {f.壁基準ToolStripMenuItem, f.壁仕様接合ToolStripMenuItem}, {f.壁算定ToolStripMenuItem, f.壁仕様接合ToolStripMenuItem},
               {f.壁倍率ToolStripMenuItem, f.壁仕様接合ToolStripMenuItem}, {f.許容偏心距離表示ToolStripMenuItem, f.許容偏心距離表示ToolStripMenuItem},
               {f.分割ライン表示ToolStripMenuItem, f.分割ライン表示ToolStripMenuItem}, {f.金物平面表示ToolStripMenuItem, f.金物平面表示ToolStripMenuItem})
        f.RadioButton床入力.Checked = True
    End Sub

    Private Shared Sub Toggle(f As maincad, ParamArray views()() As ToolStripMenuItem)
        Dim board = Drawn(f)
        For Each v In views
            v(0).PerformClick()
            Assert.True(Drawn(f) <> board, v(0).Name)
            v(1).PerformClick()
            Assert.True(Drawn(f) = board, v(1).Name)
        Next
    End Sub

    ' The plan of CalcTests on the 1st floor in the standard view.
    Private Shared Function Plan() As maincad
        Dim f = CalcTests.Jiku()
        f.ToolStrip標準.PerformClick()
        f.一般表示ToolStripMenuItem.PerformClick()
        Return f
    End Function

    ' Whether the board shows a wall at the point: the colour of a wall that both floors have.
    Private Shared Function IsWall(f As maincad, x As Double, y As Double) As Boolean
        Return Pixel(f, x, y) = Pixel(f, 900, 5460)
    End Function

    Private Shared Function Pixel(f As maincad, x As Double, y As Double) As Color
        Dim p = Board.Px(f, x, y)
        Return CType(f.main_bord.Image, Bitmap).GetPixel(p.X, p.Y)
    End Function

    Private Shared Function Drawn(f As maincad) As String
        Using ms As New IO.MemoryStream
            f.main_bord.Image.Save(ms, Imaging.ImageFormat.Bmp)
            Return Convert.ToBase64String(ms.ToArray())
        End Using
    End Function

    ' Ｘ方向軸組の目盛の数字：中心が右の白枠（枠の外）にくる数字は、負の数字と同じく描かない
    <Fact>
    Public Sub 軸組図の目盛の数字は枠の外に出ない()
        Dim f = CalcTests.Jiku()
        CalcTests.Tool(f.ToolStripＸ方向軸組, "Click", EventArgs.Empty)
        Dim w = f.sub_bord.Width, ws = Int(w / scaleFactor)
        GentenX = (ws / 2 - Int(2 * Val(GRID)) - 25 / scaleFactor) / ws
        GetType(maincad).GetMethod("GamenSaiHyoji2", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)
        GentenX = 0
        Dim b As Bitmap = f.sub_bord.Image
        Assert.DoesNotContain(Enumerable.Range(0, 25 * b.Height), Function(k) b.GetPixel(w - 25 + k Mod 25, k \ 25).R < 160 And b.GetPixel(w - 25 + k Mod 25, k \ 25).A = 255)
    End Sub

    ' 筋かい内法補正's legend hides rows 3 and 4; 標準壁表示 then shows the 1st floor's brace counts in them.
    <Fact>
    Public Sub BraceCountRowsComeBackAfterTheHeightLegend()
        Dim f = BoardInputTests.Plan(1, "RadioButton壁入力")
        f.筋かい内法補正ToolStripMenuItem.PerformClick()
        f.標準壁表示ToolStripMenuItem.PerformClick()
        f.Panel筋かい表.Visible = True
        Assert.True(f.Label筋かい数３.Visible And f.Label筋かい数４.Visible)
    End Sub

    ' 一般バックデータ表示 on the 2nd floor with 下階: a DXF text of height 0 on both floors is drawn at the
    ' smallest size, and the 2nd floor's wall at x 3640, drawn after it, stays where it was.
    <Fact>
    Public Sub ZeroHeightDxfTextKeepsTheBoardInPlace()
        Dim f = Plan()
        f.ToolStrip２階.PerformClick()
        f.RadioButton壁入力.Checked = True
        f.RadioButton下階.Checked = True
        f.一般バックデータ表示ToolStripMenuItem.PerformClick()
        Dim c = Pixel(f, 3640, 900)
        DxfMojiSu = 10 : DxfData1count = 1 : DxfData2count = 1
        For Each d In {DxfData1, DxfData2}
            d(1, 0) = 3 : d(1, 1) = 0 : d(1, 2) = 0 : d(1, 3) = 0 : d(1, 6) = "A"
        Next
        f.一般バックデータ表示ToolStripMenuItem.PerformClick()
        DxfData1count = 0 : DxfData2count = 0
        Assert.Equal(c, Pixel(f, 3640, 900))
        f.一般表示ToolStripMenuItem.PerformClick()
        f.RadioButton当階.Checked = True
    End Sub

    ' 劣化表示 in 壁入力 (not 精密診断): a wall whose column 24 is 1 (改修) is outlined in cyan, as in
    ' the other 劣化 views.
    <Fact>
    Public Sub DegradationViewOutlinesRetrofittedWallsInCyan()
        Dim f = Plan()
        f.RadioButton壁入力.Checked = True
        For i = 1 To LineCount
            If CadData(i, 0) = 4 Then CadData(i, 24) = 1
        Next
        f.劣化表示ToolStripMenuItem.PerformClick()
        Dim p = Board.Px(f, 7280, 900), q = Board.Px(f, 7400, 900), b As Bitmap = f.main_bord.Image
        Assert.Contains(Enumerable.Range(p.X, q.X - p.X + 1), Function(x) b.GetPixel(x, p.Y).ToArgb() = Color.FromArgb(128, 255, 255).ToArgb())
        f.標準壁表示ToolStripMenuItem.PerformClick()
    End Sub
End Class
