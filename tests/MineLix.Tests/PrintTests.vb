Imports System.Reflection
Imports System.Drawing.Printing

Public Class PrintTests

    ' 印刷 in the trial: from the main window the print form opens with its print button off, and the
    ' preview of each report kind (and of the A3 plan sheets) draws its pages without a failure, every
    ' page but the cover under the trial's watermark.
    <Fact>
    Public Sub PreviewOfEachReportKindCarriesTheTrialWatermark()
        Dim p = Open(1)
        Assert.Contains("体験版の制限", Dialogs.Captions)
        Assert.False(p.Button印刷.Enabled)
        Dim kinds = ReportKinds(p)
        For Each k In kinds.Where(Function(c) c.Enabled)
            For Each c In kinds : c.Checked = c Is k : Next
            Dim pages = Preview.Pages(p.Buttonプレビュー)
            Assert.True(pages.Length > 0, k.Name)
            Assert.All(pages, Sub(g) Assert.True(Watermarked(g) = (k IsNot p.Check表紙), k.Name))
        Next
        p.Check平面図.Checked = True : p.Check平面図Ａ３.Checked = True
        Assert.All(Preview.Pages(p.ButtonプレビューＡ３), Sub(g) Assert.True(Watermarked(g)))
        p.Close()
    End Sub

    ' 必要保有耐力 (一般診断) in the trial: its preview page draws under the watermark the floor table below
    ' its title band. Across the page: the band's two lines, the heading's two and two a floor (Ｘ and Ｙ).
    <Fact>
    Public Sub TrialPreviewOf必要保有耐力DrawsTheFloorTable()
        Dim p = Open(1)
        For Each c In ReportKinds(p) : c.Checked = c Is p.Check必要保有耐力 : Next
        Dim page = CType(Preview.Pages(p.Buttonプレビュー).Single(), Bitmap), lines = 0
        For y = 1 To page.Height - 1
            If page.GetPixel(page.Width \ 2, y).R < 128 And page.GetPixel(page.Width \ 2, y - 1).R >= 128 Then lines += 1
        Next
        Assert.True(Watermarked(page))
        Assert.Equal(2 + 2 + 2 * (Kaidate + 1), lines)
        p.Close()
    End Sub

    ' 印刷 stays behind the licence check. In the trial the print button's click sends nothing to the
    ' printer. An edition the test sets without a key is checked again on the click: it goes back to
    ' the trial, the form closes, and what reaches the printer carries the watermark.
    <Fact>
    Public Sub PrintingStaysBehindTheLicenceCheck()
        Dim p = Open(1)
        p.Check表紙.Checked = False
        Dim pages = 0
        AddHandler p.PrintDocument1.PrintPage, Sub() pages += 1
        Events.Raise(p.Button印刷, "Click", EventArgs.Empty)
        Assert.Equal(0, pages)
        Assert.True(p.Visible)

        Dim preview As New PreviewPrintController
        p.PrintDocument1.PrintController = preview
        PTypeChk = 859746225
        Events.Raise(p.Button印刷, "Click", EventArgs.Empty)
        Assert.Equal(1, PTypeChk)
        Assert.True(p.IsDisposed)
        Assert.All(preview.GetPreviewPageInfo(), Sub(i) Assert.True(Watermarked(i.Image)))
    End Sub

    ' 表紙 with the plan on A3: the A4 preview is the cover alone, no blank sheet follows it.
    <Fact>
    Public Sub CoverWithTheA3PlanHasNoBlankSheet()
        Dim p = Open(1)
        For Each c In ReportKinds(p) : c.Checked = c Is p.Check表紙 Or c Is p.Check平面図 : Next
        p.Check平面図Ａ３.Checked = True
        Assert.Equal(1, Preview.Pages(p.Buttonプレビュー).Length)
        p.Close()
    End Sub

    ' 軸組斜め方向 with its one diagonal axis entered, then 補足説明: the notes still follow the frame.
    <Fact>
    Public Sub NotesFollowAnEnteredDiagonalAxis()
        Dim p = Open(1)
        For Each c In ReportKinds(p) : c.Checked = c Is p.Check軸組斜め方向 Or c Is p.Check補足説明 : Next
        Dim whole = Preview.Pages(p.Buttonプレビュー).Length
        p.Text軸組斜め軸.Text = "1"
        Assert.Equal(whole, Preview.Pages(p.Buttonプレビュー).Length)
        p.Close()
    End Sub

    ' 直下率 of a three-storey plan: the preview draws storeys 2 and 3, and the document printed again
    ' (as the preview's print button does) draws the same two sheets, on A4 and on A3.
    <Fact>
    Public Sub 直下率PrintedAgainDrawsTheSameStoreys()
        Dim p = Open(1)
        Kaidate = 2
        p.Check直下率.Checked = True
        For Each d In {(p.Buttonプレビュー, p.PrintDocument1), (p.ButtonプレビューＡ３, p.PrintDocument3)}
            Assert.Equal(2, Preview.Pages(d.Item1).Length)
            Dim again As New PreviewPrintController
            d.Item2.PrintController = again
            d.Item2.Print()
            Assert.Equal(2, again.GetPreviewPageInfo().Length)
        Next
        Kaidate = 1
        p.Close()
    End Sub

    ' The A3 sheets printed again with neither the plan nor the hardware plan ticked: the job ends
    ' (one empty sheet) instead of turning for ever.
    <Fact>
    Public Sub A3SheetsWithNothingTickedEnd()
        Dim p = Open(1)
        p.Check平面図.Checked = True : p.Check平面図Ａ３.Checked = True
        Preview.Pages(p.ButtonプレビューＡ３)
        p.Check平面図.Checked = False : p.CheckＮ値一覧.Checked = False
        p.PrintDocument3.PrintController = New PreviewPrintController
        Dim t As New Threading.Thread(Sub() p.PrintDocument3.Print()) With {.IsBackground = True}
        t.Start()
        Dim ended = t.Join(10000)
        If Not ended Then t.Abort()
        Assert.True(ended)
        p.Close()
    End Sub

    ' 軸組斜め方向 with the second of two diagonal axes entered: that axis's frame is the one drawn.
    <Fact>
    Public Sub EnteredDiagonalAxisIsDrawn()
        Dim p = Open(1)
        NanameSinCount = 2
        For i = 0 To 4 : NanameSinData(2, i) = NanameSinData(1, i) : Next
        For Each c In ReportKinds(p) : c.Checked = c Is p.Check軸組斜め方向 : Next
        p.Text軸組斜め軸.Text = "2"
        Dim drawn As New List(Of Integer)
        AddHandler p.PrintDocument1.PrintPage, Sub() drawn.Add(NTori)
        Preview.Pages(p.Buttonプレビュー)
        Assert.Equal(2, drawn.Last())
        p.Close()
    End Sub

    ' 給紙: of the trays "Bypass Tray" and "Tray", the one chosen, "Tray", feeds the report.
    <Fact>
    Public Sub ChosenTrayFeedsTheReport()
        Dim p = Open(1)
        p.Check給紙方法.Checked = True
        p.給紙SUBList.Items.Clear() : p.Combo給紙.Items.Clear()
        For Each n In {"Bypass Tray", "Tray"}
            p.給紙SUBList.Items.Add(New PaperSource With {.SourceName = n})
            p.Combo給紙.Items.Add(n)
        Next
        p.Combo給紙.SelectedIndex = 1
        For Each c In ReportKinds(p) : c.Checked = c Is p.Check表紙 : Next
        Preview.Pages(p.Buttonプレビュー)
        Assert.Equal("Tray", p.PrintDocument1.DefaultPageSettings.PaperSource.SourceName)
        p.Check給紙方法.Checked = False
        p.Close()
    End Sub

    ' 直下率 drawn with wall outlines (TaiShindanKOHO 3): the walls stored end first draw the same sheet.
    <Fact>
    Public Sub 直下率OutlinesDoNotDependOnWallDirection()
        Dim p = Open(1)
        TaiShindanKOHO = 3
        Dim dated = p.Check日付印刷.Checked
        p.Check日付印刷.Checked = False
        p.Check直下率.Checked = True
        Dim before = CType(Preview.Pages(p.Buttonプレビュー).Single(), Bitmap)
        For i = 1 To LineCount
            If CadData(i, 0) = 4 Then
                Dim x = CadData(i, 1), y = CadData(i, 2)
                CadData(i, 1) = CadData(i, 3) : CadData(i, 2) = CadData(i, 4) : CadData(i, 3) = x : CadData(i, 4) = y
            End If
        Next
        Dim after = CType(Preview.Pages(p.Buttonプレビュー).Single(), Bitmap), differ = 0
        For y = 0 To before.Height - 1
            For x = 0 To before.Width - 1
                If before.GetPixel(x, y) <> after.GetPixel(x, y) Then differ += 1
            Next
        Next
        TaiShindanKOHO = 2 : p.Check日付印刷.Checked = dated
        Assert.Equal(0, differ)
        p.Close()
    End Sub

    ' 建物概要 (一般診断, three storeys): a bracketed storey-2 balcony alone brings the footnote under the
    ' area table, as a bracketed storey-1 balcony does, so the page's lines lie alike.
    <Fact>
    Public Sub BracketedStorey2BalconyBringsTheFootnote()
        Dim p = Open(1)
        Kaidate = 2 : TairyokuKeisan = 1
        For Each c In ReportKinds(p) : c.Checked = c Is p.Check建物概要 : Next
        Dim lines As New List(Of String)
        For Each k In {1, 2}
            For j = 1 To 3 : TyokuBalMenseki(j) = 0 : TyokuKoyaMenseki(j) = 0 : HituyoQD(j, 17) = 0 : HituyoQD(j, 18) = 0 : Next
            TyokuBalMenseki(k) = 5 : HituyoQD(k, 17) = 5
            Dim page = CType(Preview.Pages(p.Buttonプレビュー).Single(), Bitmap), ys As New List(Of Integer)
            For y = 1 To page.Height - 1
                If page.GetPixel(page.Width \ 2, y).R < 128 And page.GetPixel(page.Width \ 2, y - 1).R >= 128 Then ys.Add(y)
            Next
            lines.Add(String.Join(" ", ys))
        Next
        Kaidate = 1 : TairyokuKeisan = 2
        Assert.Equal(lines(0), lines(1))
        p.Close()
    End Sub

    ' 壁仕様一覧５ with wall-mounted dampers alone (no joint-type block above them): the block's title
    ' is centred on its row, midway between its two rules. The page is drawn in pixels, ten a unit,
    ' as Mono places text by pixels under the millimetre unit.
    <Fact>
    Public Sub WallDamperTitleIsCentredWithoutJointDampers()
        Dim p = Open(1)
        Dim field = Function(n As String) GetType(insatu).GetField(n, BindingFlags.NonPublic Or BindingFlags.Instance)
        DanperUMUchk = False : Danper2UMUchk = True : field("Danper2PrChk").SetValue(p, True)
        p.ListBox3.Items.Clear() : p.ListBox3.Items.Add("D1;1.5;100")
        PLeft = 20 : field("InjiTop").SetValue(p, 10.0F)
        Dim page As New Bitmap(2100, 800)
        Using g = Graphics.FromImage(page)
            g.Clear(Color.White) : g.ScaleTransform(10, 10)
            GetType(insatu).GetMethod("壁仕様一覧５", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(p, {g})
        End Using
        Danper2UMUchk = False
        ' The title's first character alone lies in 410 to 445; the rules reach 1970.
        Dim rules As New List(Of Integer), ink As New List(Of Integer)
        For y = 1 To page.Height - 1
            If page.GetPixel(1970, y).R < 128 Then
                If page.GetPixel(1970, y - 1).R >= 128 Then rules.Add(y)
            ElseIf Enumerable.Range(410, 36).Any(Function(x) page.GetPixel(x, y).R < 128) Then
                ink.Add(y)
            End If
        Next
        Dim middle = (rules(0) + rules(1)) / 2
        Assert.InRange((ink.Min() + ink.Max()) / 2, middle - 15, middle + 15)
        p.Close()
    End Sub

    ' 表紙 with the office's 氏名 alone: its row, the office block's first, lies 200 mm below the top
    ' margin (the preview draws the page's text as if its millimetres were pixels), not a margin lower.
    <Fact>
    Public Sub CoverOfficeBlockSitsBelowTheTopMargin()
        Dim p = Open(1)
        Dim dated = p.Check日付印刷.Checked
        p.Check日付印刷.Checked = False
        For Each c In ReportKinds(p) : c.Checked = c Is p.Check表紙 : Next
        Dim blank = CType(Preview.Pages(p.Buttonプレビュー).Single(), Bitmap)
        Komoku(4) = "氏名"
        Dim named = CType(Preview.Pages(p.Buttonプレビュー).Single(), Bitmap), top = -1
        Komoku(4) = "" : p.Check日付印刷.Checked = dated
        For y = named.Height - 1 To 0 Step -1
            For x = 0 To named.Width - 1
                If blank.GetPixel(x, y) <> named.GetPixel(x, y) Then top = y : Exit For
            Next
        Next
        Assert.InRange(top, CInt(PTop) + 200 - 1, CInt(PTop) + 200 + 4)
        p.Close()
    End Sub

    ' 表紙 of HokokusyoBango 2 with none of the three office kinds chosen: the value cell beside
    ' 建築士事務所種別 stays blank, so it holds no ink that the cover with 一級建築士事務所 chosen lacks.
    <Fact>
    Public Sub CoverLeavesAnUnchosenOfficeKindBlank()
        Dim p = Open(1)
        Dim dated = p.Check日付印刷.Checked, kinds = {EhimeSyosiki(470), EhimeSyosiki(471), EhimeSyosiki(472)}
        HokokusyoBango = 2 : p.Check日付印刷.Checked = False
        For Each c In ReportKinds(p) : c.Checked = c Is p.Check表紙 : Next
        For i = 470 To 472 : EhimeSyosiki(i) = "" : Next
        Dim none = CType(Preview.Pages(p.Buttonプレビュー).Single(), Bitmap)
        EhimeSyosiki(470) = "True"
        Dim chosen = CType(Preview.Pages(p.Buttonプレビュー).Single(), Bitmap), extra = 0
        For i = 0 To 2 : EhimeSyosiki(470 + i) = kinds(i) : Next
        HokokusyoBango = 1 : p.Check日付印刷.Checked = dated
        For y = 0 To none.Height - 1
            For x = 0 To none.Width - 1
                If none.GetPixel(x, y).R < 128 And chosen.GetPixel(x, y).R >= 128 Then extra += 1
            Next
        Next
        Assert.Equal(0, extra)
        p.Close()
    End Sub

    ' 平面図 in colour of a 精密診断 plan (TaiShindan 2): the centre of rigidity, drawn in blue, keeps its
    ' label 剛 with TairyokuKeisan 3 as with 2.
    <Fact>
    Public Sub RigidityCentreOf精密診断KeepsItsLabel()
        Dim p = Open(1), shindan = TaiShindan, keisan = TairyokuKeisan
        For Each c In ReportKinds(p) : c.Checked = c Is p.Check平面図 : Next
        p.Checkカラー印刷.Checked = True
        TaiShindan = 2
        Dim blue As New List(Of String)
        For Each k In {2, 3}
            TairyokuKeisan = k
            blue.Add(String.Join(" ", Tinted(Preview.Pages(p.Buttonプレビュー)(0), Function(c) c.B = 255 And c.R = c.G And c.R < 200)))
        Next
        TaiShindan = shindan : TairyokuKeisan = keisan : p.Checkカラー印刷.Checked = False
        Assert.Equal(blue(0), blue(1))
        p.Close()
    End Sub

    ' 平面図 in colour with the origin 右下: the red reference point (circle and 基点) lies on the level
    ' of 左下's and lines up with 右上's label, right of 左下's.
    <Fact>
    Public Sub ReferencePoint右下IsMarkedAtTheLowerRight()
        Dim p = Open(1)
        For Each c In ReportKinds(p) : c.Checked = c Is p.Check平面図 : Next
        p.Checkカラー印刷.Checked = True
        Dim red As Func(Of Color, Boolean) = Function(c) c.R = 255 And c.G = c.B And c.G < 200
        Dim origin = p.GroupBox4.Controls.OfType(Of RadioButton)().First(Function(r) r.Checked)
        p.Radio原点ＤＦ.Checked = True
        Dim plain = Tinted(Preview.Pages(p.Buttonプレビュー)(0), red), marks As New List(Of Rectangle)
        For Each r In {p.Radio原点左下, p.Radio原点右上, p.Radio原点右下}
            r.Checked = True
            Dim pts = Tinted(Preview.Pages(p.Buttonプレビュー)(0), red).Except(plain).ToList()
            marks.Add(Rectangle.FromLTRB(pts.Min(Function(q) q.X), pts.Min(Function(q) q.Y), pts.Max(Function(q) q.X) + 1, pts.Max(Function(q) q.Y) + 1))
        Next
        origin.Checked = True : p.Checkカラー印刷.Checked = False
        Assert.Equal(marks(0).Top, marks(2).Top)
        Assert.Equal(marks(0).Bottom, marks(2).Bottom)
        Assert.Equal(marks(1).Left, marks(2).Left)
        Assert.True(marks(1).Left > marks(0).Right)
        p.Close()
    End Sub

    ' The plan of CalcTests, shown in 概要, with 印刷 chosen in the edition given; the print form
    ' places its pages by the fixed margins (Mono gives no printable area) and prints no contents.
    Private Shared Function Open(edition As Integer) As insatu
        Dim f = CalcTests.Jiku()
        f.ToolStrip概要.PerformClick()
        PTypeChk = edition
        Dialogs.Captions.Clear()
        f.印刷ToolStripMenuItem.PerformClick()
        Dim p As insatu = My.Forms.insatu
        Assert.True(p.Visible)
        p.Checkズレ修正.Checked = True
        p.Check目次印刷.Checked = False
        Return p
    End Function

    ' The report kinds' check boxes.
    Private Shared Function ReportKinds(p As insatu) As CheckBox()
        Return {p.Check表紙, p.Check総合評価, p.Check建物概要調査, p.Check聞取調査, p.Check伝統老朽度, p.Check平面図, p.Check水平構面,
                p.Check建物概要, p.Check壁仕様一覧, p.Check床面積, p.Check耐力要素, p.Check劣化度低減, p.Check必要保有耐力, p.Check注意事項,
                p.Check軸組Ｘ方向, p.Check軸組Ｙ方向, p.Check軸組斜め方向, p.CheckＮ値一覧, p.Check補足説明}
    End Function

    ' The points of a page whose colour passes the test.
    Private Shared Function Tinted(page As Image, tint As Func(Of Color, Boolean)) As List(Of Point)
        Dim b = CType(page, Bitmap), pts As New List(Of Point)
        For y = 0 To b.Height - 1
            For x = 0 To b.Width - 1
                If tint(b.GetPixel(x, y)) Then pts.Add(New Point(x, y))
            Next
        Next
        Return pts
    End Function

    ' The watermark is drawn in silver.
    Private Shared Function Watermarked(page As Image) As Boolean
        Dim b = CType(page, Bitmap), n = 0
        For y = 0 To b.Height - 1 Step 2
            For x = 0 To b.Width - 1 Step 2
                If b.GetPixel(x, y).ToArgb() = Color.Silver.ToArgb() Then n += 1
            Next
        Next
        Return n > 500
    End Function

    ' 平面図 with wall outlines (TaiShindanKOHO 3) and a damper on the axis (0, 0)–(3000, 4000), drawn at a
    ' tenth: the wall's outline keeps the width 40 (4 pixels a side), and the damper is the diamond 400
    ' along the axis and 200 across it, centred on its point.
    <Fact>
    Public Sub WallOutlineKeepsItsWidthAndSlopedDamperIsADiamond()
        Dim p = Open(1)
        Array.Clear(CadData, 0, CadData.Length)
        CadData(1, 0) = 4 : CadData(1, 2) = -1000 : CadData(1, 4) = 1000 : CadData(1, 8) = 1 : CadData(1, 9) = 1
        CadData(2, 0) = 201 : CadData(2, 1) = 1000 : CadData(2, 8) = 1 : CadData(2, 12) = 3 : CadData(2, 28) = 3000 : CadData(2, 29) = 4000
        LineCount = 2 : TaiShindanKOHO = 3 : Danper2UMUchk = True
        GetType(insatu).GetField("MMkai", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(p, 1)
        Dim page As New Bitmap(300, 400)
        Using g = Graphics.FromImage(page)
            g.Clear(Color.White) : g.TranslateTransform(100, 200) : g.ScaleTransform(0.1, 0.1)
            GetType(insatu).GetMethod("壁柱作図", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(p, {g})
        End Using
        TaiShindanKOHO = 2 : Danper2UMUchk = False
        Dim ink = Function(x As Integer, y As Integer) page.GetPixel(x, y).R < 200
        ' The wall at x 0, pixel 100, across its middle row; the damper at (1000, 0), pixel (200, 200), with its
        ' tips ±(120, 160) and sides ±(80, −60) from there, and the pen's 20 beyond them.
        Assert.InRange(Enumerable.Range(80, 40).Count(Function(x) ink(x, 200)), 7, 9)
        Dim pts = (From x In Enumerable.Range(150, 100) From y In Enumerable.Range(150, 100) Where ink(x, y) Select New Point(x, y)).ToList()
        Dim xs = pts.Select(Function(q) q.X), ys = pts.Select(Function(q) q.Y)
        Assert.InRange(xs.Min() + xs.Max(), 398, 402) : Assert.InRange(ys.Min() + ys.Max(), 398, 402)
        Assert.InRange(xs.Max() - xs.Min(), 25, 31) : Assert.InRange(ys.Max() - ys.Min(), 31, 37)
        p.Close()
    End Sub
End Class

' Presses a preview button and takes the pages its PrintPreviewDialog draws, then closes the dialog;
' no message may come up on the way (a failing page shows one).
Friend Module Preview
    Private Drawn As Image()
    Private WithEvents Ticker As New Timer With {.Interval = 50}

    Friend Function Pages(button As Button) As Image()
        Drawn = Nothing
        Dialogs.Answering()
        Dialogs.Captions.Clear()
        Ticker.Start()
        button.PerformClick()
        Ticker.Stop()
        Assert.Empty(Dialogs.Captions)
        Return Drawn
    End Function

    Private Sub Ticker_Tick(sender As Object, e As EventArgs) Handles Ticker.Tick
        For Each d In Application.OpenForms.OfType(Of PrintPreviewDialog)().Where(Function(x) x.Visible).ToList()
            Dim infos = CType(GetType(PrintPreviewControl).GetField("page_infos", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(d.PrintPreviewControl), PreviewPageInfo())
            If infos IsNot Nothing Then
                Drawn = infos.Select(Function(i) CType(i.Image.Clone(), Image)).ToArray()
                d.Close()
            End If
        Next
    End Sub
End Module
