Imports System.Reflection
Imports Xunit
Imports MineLix
Imports MineLix.Module1

''' <summary>
''' These tests write the shared module state (CadData, LineCount and the many flags) directly, then
''' run form or module routines, some through reflection, and read results from shared arrays or
''' form controls. Because that state outlives each test, every test rebuilds what it needs through
''' Plan, Jiku or Array.Clear first.
''' </summary>
Public Class CalcTests

    ' 床：四角形の辺を作図と同じ左・右・下・上の順に入れる
    Private Shared Sub Yuka(ByRef n As Integer, no As Integer, kai As Integer, x2 As Double, y2 As Double)
        ' Each row is start x, start y, end x, end y of one edge. For 7280×5460 the right edge is
        ' (7280,0)-(7280,5460) and the top edge is (0,5460)-(7280,5460).
        Dim h(,) As Double = {{0, 0, 0, y2}, {x2, 0, x2, y2}, {0, 0, x2, 0}, {0, y2, x2, y2}}
        For e = 0 To 3
            ' n is ByRef and is incremented before writing, so records fill rows from 1 upward and
            ' the caller's count ends on the last row written.
            n += 1
            ' Kind code 2 in column 0; the kai argument goes to column 8 and the no argument to
            ' column 9.
            CadData(n, 0) = 2 : CadData(n, 5) = "室" : CadData(n, 8) = kai : CadData(n, 9) = no : CadData(n, 15) = 0
            ' Columns 1 to 4 take the four coordinates of edge e.
            For c = 0 To 3 : CadData(n, c + 1) = h(e, c) : Next
        Next
    End Sub

    ' 壁：倍率 2.0、接合仕様 1
    Private Shared Sub Kabe(ByRef n As Integer, kai As Integer, x1 As Double, y1 As Double, x2 As Double, y2 As Double)
        ' Appends one kind-4 record at the next row and leaves n on it, so a caller can overwrite
        ' columns of that wall right after the call, as several tests do with columns 10, 14 and
        ' 15.
        n += 1
        ' Endpoints are stored in the order given, so passing x1 > x2 or y1 > y2 yields a wall
        ' drawn backwards, which the direction tests rely on.
        CadData(n, 0) = 4 : CadData(n, 1) = x1 : CadData(n, 2) = y1 : CadData(n, 3) = x2 : CadData(n, 4) = y2
        CadData(n, 8) = kai : CadData(n, 9) = 1 : CadData(n, 14) = 2.0 : CadData(n, 15) = 2.0
        CadData(n, 16) = 1 : CadData(n, 18) = 1 : CadData(n, 20) = 0 : CadData(n, 21) = 0 : CadData(n, 23) = 0
    End Sub

    ' 二階建て：１階 7280×5460、２階 3640×5460（x 0～3640）。１階の壁は倍率 2.0、長さ 1820 が各方向２枚
    Private Shared Function Plan(keisan As Integer) As maincad
        ' Clearing the whole array drops records left by earlier tests before rows 1 onward are
        ' refilled.
        Array.Clear(CadData, 0, CadData.Length)
        Dim n = 0
        ' Rows 1 to 4 form the first-floor rectangle, 7.28 × 5.46 m.
        Yuka(n, 1, 1, 7280, 5460)            ' 39.7488 ㎡
        ' Rows 5 to 8 form the second-floor rectangle.
        Yuka(n, 2, 2, 3640, 5460)            ' 19.8744 ㎡
        ' Rows 9 to 12 are the four first-floor walls, so LineCount becomes 12 below.
        Kabe(n, 1, 0, 0, 1820, 0) : Kabe(n, 1, 0, 5460, 1820, 5460)
        Kabe(n, 1, 0, 0, 0, 1820) : Kabe(n, 1, 7280, 0, 7280, 1820)
        ' Kaku4Count 2 matches the two rectangles drawn above, and Kaku3Count 0 means no
        ' triangles.
        LineCount = n : Kaku4Count = 2 : Kaku3Count = 0 : KabeYoso(0, 6) = 2.0 : KabeYoso(0, 11) = 2.0
        ' keisan is the only setting callers vary; the tests pass 2 or 3.
        TaiShindan = 1 : TairyokuKeisan = keisan : TaiShindanKOHO = 2 : Kaidate = 1 : YaneSyurui = 0 : TasetuTiku = 1
        KonKozoWarimasi = 1 : JisinTiikiKeisu = 1 : Kouzoutai = 1 : JibanBairitu = 1 : SekisetuHukasa = 0
        For i = 0 To 3 : DfTanpenWarimasi(i) = 0 : Next
        HituyouTairyokuChk = False : YukamensekiKoryoChk = False : TyokuYukaMensekiChk = False
        YaneJuryo = 1 : YukaJuryo = 1 : KisoBunRui = 1 : KaikoKijunTairyokuChk = 0 : JokaiChk1 = False
        DanperUMUchk = False : Danper2UMUchk = False : WWWRekaTeigen = 1 : RekkaHokyoChk = False
        WYukaSiyo = 1 : WYukaSiyoHukinuke = False : KyoyoHensinRitu = 0.15
        RyakuHituyoTairyoku = False : Jusoku31Chk = False : TyokuKaberituMensekiChk = False : SonotaTrykChk = False
        ' Returns the default form instance. All the values above are written before it, so
        ' callers can show the form and then call Plan again to restore them.
        Return My.Forms.maincad
    End Function

    ''' <summary>
    ''' Calls the protected On&lt;name&gt; method of ToolStripItem by reflection, raising Click or
    ''' MouseUp with the given arguments as a real user action would. A misspelled name makes
    ''' GetMethod return Nothing, and Invoke then throws.
    ''' </summary>
    Friend Shared Sub Tool(t As ToolStripItem, name As String, e As EventArgs)
        GetType(ToolStripItem).GetMethod("On" & name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(t, {e})
    End Sub

    Private Shared Sub Santei(f As maincad)
        ' Runs the two private maincad routines in this fixed order on the given form, with no
        ' arguments.
        For Each m In {"YukaMensekiSantei", "KabeRyoSantei"}
            GetType(maincad).GetMethod(m, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing)
        Next
    End Sub

    ' 計算結果：１階の表示から計算結果ボタンを左クリックすると、計算して keisan_kekka が１階の床面積・必要耐力・
    ' 壁耐力・偏心率・評点を示す（一般診断、偏心率による配置低減）
    <Fact>
    Public Sub 計算結果が数値を示す()
        Dialogs.Answering()
        ' Plan runs once before Show and again after it, so the click below works from the values
        ' Plan sets, whatever showing the form did to them.
        Dim f = Plan(2)
        f.Show() : Application.DoEvents()
        Plan(2) : Kaisu = 1 : PTypeChk = 1
        ' Switches the form to the first-floor view before the results button is pressed.
        Tool(f.ToolStrip１階, "Click", EventArgs.Empty)
        ' 体験版は変更の有るデータを計算しない：読み込んだままのデータとして計算する
        HozonCHK = False : stuvwxy = False : stuuwxy = False : stuvvxy = False : stuvxxy = False : sttvwxy = False : stuwwxy = False
        ' A left-button MouseUp with one click at (0,0) raises the same handler as a real click on
        ' the results button.
        Tool(f.ToolStrip計算結果, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))

        Dim k = My.Forms.keisan_kekka
        Assert.True(k.Visible)
        ' Index 2 is the third row of ListView3, the one the asserts below read as first-floor
        ' figures.
        Dim r = k.ListView3.Items(2).SubItems
        ' 100 倍の 3974.88 を 0.9 切上げ：39.75 ㎡。Rf1 = 19.88/39.75 = 0.50：K1 0.70×0.72→0.50、短辺 3640 で割増 1.3
        Assert.Equal("39.75", r(1).Text)
        Assert.Equal("0.50", r(2).Text)
        ' Values are compared as text, so the two-decimal formatting is also part of the check.
        Assert.Equal("25.84", r(8).Text)
        ' 壁 1.82m×2.0 が各方向２枚：7.28 kN、評点 7.28/25.84→0.28
        Assert.Equal("7.28", k.ListView8.Items(2).SubItems(1).Text)
        Assert.Equal("0.28", k.ListView8.Items(2).SubItems(6).Text)
        ' 剛心 X 3639、重心 X = (144.685＋36.171)×1000/59.62 = 3033：偏心距離 0.606、
        ' 弾力半径 √((3.64×(2.729²＋2.731²)＋3.64×(3.639²＋3.641²))/7.28) = 4.549、偏心率 0.133
        Assert.Equal("4.549", k.ListView5.Items(1).SubItems(2).Text.Trim())
        Assert.Equal("0.133", k.ListView5.Items(4).SubItems(2).Text.Trim())
        ' Closing the shown default instance disposes it, so a later My.Forms.keisan_kekka gets a
        ' new form.
        k.Close()
    End Sub

    <Fact>
    Public Sub 四分割法の充足率と配置低減()
        Dim f = Plan(3)
        Dim n As Integer = LineCount
        ' Adds a third wall on the right edge, (7280,1820)-(7280,3640). The right band then holds
        ' two Y walls, 2 × 3.64 = 7.28, and the left band holds one, 3.64.
        Kabe(n, 1, 7280, 1820, 7280, 3640) : LineCount = n
        ' Computes the band areas, required wall amounts, sufficiency ratios and placement
        ' reductions without showing the form.
        Santei(f)

        ' １階の帯：Ｘ 0～1820・5460～7280、Ｙ 0～1365・4095～5460、各 9.9372 ㎡→9.93
        Assert.Equal(9.93, CDbl(MaxTakakuMenseki(1, 0)), 2)
        ' 左の帯には２階が載る：0.50×1.3＝0.65×9.93＝6.454、右は平家 0.28×1.3＝0.364×9.93＝3.614
        Assert.Equal(6.454, CDbl(HituyoKabe1P4Y(1, 0)), 3)
        Assert.Equal(3.614, CDbl(HituyoKabe1P4Y(1, 1)), 3)
        ' 左 3.64/6.454→0.56、右 7.28/3.614→2.01
        Assert.Equal(0.56, CDbl(JusokuRituY(1, 0)), 2)
        Assert.Equal(2.01, CDbl(JusokuRituY(1, 1)), 2)
        ' 0.56/2.01 < 0.5：(0.56＋2.01)/(2×2.01)＝0.639。Ｘは上下とも 0.56 で低減なし
        Assert.Equal(0.639, CDbl(HaitiTeigenY(1)), 3)
        Assert.Equal(1.0, CDbl(HaitiTeigenX(1)), 3)
        ' 評点Ｙ：10.92×0.639＝6.97、6.97/25.84→0.26
        Assert.Equal("0.26", f.Label評1階Y点.Text)
    End Sub

    ' Ｎ値の窓：Single の -0.16 と 4.19 は Double に広げると窓の下端をわずかに超えるが、-0.15・4.2 に丸めない
    <Fact>
    Public Sub Ｎ値の窓が下端の値を丸めない()
        KeisanNo1 = 1 : KeisanNo2 = 1
        ' The input window is set from the -0.16 in KenkokuSetugo2, with KenkokuSetugo1 at 0.
        KenkokuSetugo1(1, 10) = 0 : KenkokuSetugo2(1, 10) = -0.16 : KenkokuSetugo1(1, 21) = 0
        N1N2KeisanSekisetu()
        ' Precision 2 rounds both sides to two decimals, so a result clamped to -0.15 would fail
        ' here.
        Assert.Equal(-0.16, CDbl(KenkokuSetugo1(1, 22)), 2)
        ' Second case: the 4.19 is now in KenkokuSetugo1 and the other array holds 0.
        KenkokuSetugo1(1, 10) = 4.19 : KenkokuSetugo2(1, 10) = 0
        N1N2KeisanSekisetu()
        Assert.Equal(4.19, CDbl(KenkokuSetugo1(1, 22)), 2)
        ' N1N2Keisan is checked separately; it writes column 11 rather than 22.
        N1N2Keisan()
        Assert.Equal(4.19, CDbl(KenkokuSetugo1(1, 11)), 2)
    End Sub

    ' 開口の低減（第一の表、積雪 2m）：基礎 1・接合 2 は 3 で 0.95、5 で 0.85。4.8 は 0.95−0.10×0.9＝0.86
    <Fact>
    Public Sub 開口低減が５の表の値へ補間する()
        ' Kaidate 0 makes this a single-storey case. 4.8 lies (4.8 − 3)/2 = 0.9 of the way from 3
        ' to 5.
        Kaidate = 0 : KaikoKijunTairyoku = 4.8 : WKisoBunRui = 1 : WSetugoNo = 2 : SekisetuHukasa = 2
        KabeTairyokuTeigen2()
        Assert.Equal(0.86, CDbl(WSetugoTeigen), 2)
    End Sub

    ' 精密診断：剛性（列 21、壁 2.0×1.82→3）で剛心と弾力半径を求める
    <Fact>
    Public Sub 精密診断の剛心と弾力半径()
        Dim f = Plan(2)
        ' Switches to the detailed diagnosis after Plan, which sets TaiShindan to 1.
        TaiShindan = 2
        Santei(f)
        ' Ｙ方向の壁 3 が x = 0 と 7280：剛心 X 3640。Ｘ方向の壁は y = 0 と 5460：剛心 Y 2730
        Assert.Equal(6, CDbl(SumKabeRyoY(1)))
        ' The centre is (3 × 0 + 3 × 7280)/6 = 3640.
        Assert.Equal(3640, CInt(GosinX(1)))
        ' ねじり剛性（壁ごとに小数 3 桁切捨て）22.358×2＋39.748×2 = 124.212、√(124.212/6) = 4.54995 → 4.549
        Assert.Equal(4.549, CDbl(DanryokuHankeiY(1)), 3)
    End Sub

    ' 補正壁一覧：精密診断で、外面材 2.0・筋かい 1.6（剛性 400・300）の壁①を長さ 455、内法高 2.73、外面材高 2.2 で
    ' 入れる。計算結果が補正壁を見つけると補正壁一覧メニューが使え、SetugoKekka がその壁を補正値と共に示す
    <Fact>
    Public Sub 補正壁一覧が補正した壁を示す()
        Dialogs.Answering()
        Dim f = Plan(2)
        f.Show() : Application.DoEvents()
        ' The radio button is set while the form is shown; Plan is then rerun and TaiShindan set
        ' to 2 directly, so the shared value matches.
        f.Radio精密診断.Checked = True
        Plan(2) : TaiShindan = 2 : Kaisu = 1 : PTypeChk = 1
        ' Row 0 of KabeYoso holds the wall spec: name, face material 2.0, bracing 1.6, total 3.6,
        ' bracing stiffness 400 in column 8 and total 700 in column 11.
        KabeYoso(0, 1) = "筋かい＋構造用合板" : KabeYoso(0, 3) = 2.0 : KabeYoso(0, 4) = 1.6 : KabeYoso(0, 6) = 3.6
        KabeYoso(0, 8) = 400 : KabeYoso(0, 11) = 700
        Dim n As Integer = LineCount
        ' A 455-long wall on the right edge, y 5005 to 5460; n is left on its row for the column
        ' writes below.
        Kabe(n, 1, 7280, 5005, 7280, 5460)
        ' GaiyoSettei2 が入れた面材の低減：2.2/2.73×0.9→0.725、2.0×0.275→0.55（剛性は DataSeiri が仕様の 700 に戻す）
        CadData(n, 32) = 2.73 : CadData(n, 35) = 2.2 : CadData(n, 14) = 3.05 : LineCount = n
        HozonCHK = False : stuvwxy = False : stuuwxy = False : stuvvxy = False : stuvxxy = False : sttvwxy = False : stuwwxy = False
        Tool(f.ToolStrip計算結果, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        ' Only the side effects of the calculation matter here, so the result window is closed at
        ' once.
        My.Forms.keisan_kekka.Close()

        ' PerformClick raises the menu item's Click, which is expected to open SetugoKekka.
        f.補正壁一覧ToolStripMenuItem.PerformClick()
        Dim s = My.Forms.SetugoKekka
        ' Exactly one corrected wall is expected, the one just added.
        Assert.Equal(1, s.ListBox4.Items.Count)
        ' Each item is split on ★, and each field is passed through Val and formatted as "0.###".
        ' So "2.20" becomes "2.2", and the numbers compare without trailing zeros.
        Dim v = s.ListBox4.Items(0).ToString().Split("★"c).Select(Function(x) Format(Val(x), "0.###"))
        ' 外面材高・内法高・低減率 0.725→2.0−0.55＝1.45、400−110＝290。筋かい 2.73/0.455＝6＞3.5：3.5×455/2.73→0.583、
        ' 1.6×0.417→0.66：0.94、300×0.417→125：175。壁の基準耐力・剛性 3.05−0.66＝2.39、700−125＝575
        Assert.Equal("2.2 2.73 0.725 0.583 1.45 290 0.94 175 2.39 575", String.Join(" ", {6, 7, 10, 11, 13, 14, 15, 16, 19, 20}.Select(Function(c) v(c))))
        s.Close()
    End Sub

    ' 直下の耐力壁：２階の壁 x 0～3640（呼出し元が左から右へ並べる）の下に、右から左へ描いた１階の壁 x 1820～0、
    ' 上から下へ描いた y 1820～0 が有る。下の壁は上の壁に含まれ、直下に壁が有るとされる
    <Fact>
    Public Sub 逆向きに描いた直下の壁を見つける()
        Array.Clear(CadData, 0, CadData.Length)
        Dim n = 0
        ' Both first-floor walls are drawn backwards: x from 1820 to 0, and y from 1820 to 0.
        Kabe(n, 1, 1820, 0, 0, 0) : Kabe(n, 1, 0, 1820, 0, 0) : LineCount = n
        ' First a horizontal upper wall, (0,0)-(3640,0), then a vertical one, (0,0)-(0,3640).
        For Each t In {({0, 0, 3640, 0}), ({0, 0, 0, 3640})}
            ' Index 0 is reset to 0 before each call, so a 1 left from the first pass cannot
            ' satisfy the second assert. Index 5 is set to 2.
            TyokkaZahyo(0) = 0 : TyokkaZahyo(5) = 2
            ' Indices 1 to 4 take the upper wall's coordinates from the tuple.
            For c = 1 To 4 : TyokkaZahyo(c) = t(c - 1) : Next
            TyokkaKabeHantei()
            Assert.Equal(1.0!, TyokkaZahyo(0))
        Next
    End Sub

    ' 接合金物計算有りの二階建て：２階にも壁、壁の端と角に柱、通り芯 X1～X4（x 0、1820、3640、7280）、
    ' Y1～Y3（y 0、1820、5460）と斜めの通り１本。１階の表示にして、読み込んだままのデータとする
    Friend Shared Function Jiku() As maincad
        Dialogs.Answering()
        Dim f = Plan(2)
        f.Show() : Application.DoEvents()
        Plan(2) : Kaisu = 1 : PTypeChk = 1
        ' Checked while the form is shown, before the records below are added.
        f.Radio接合金物計算有.Checked = True
        Dim n As Integer = LineCount
        ' Second-floor walls, story 2, inside the second floor's x range of 0 to 3640.
        Kabe(n, 2, 0, 0, 1820, 0) : Kabe(n, 2, 0, 5460, 1820, 5460)
        Kabe(n, 2, 0, 0, 0, 1820) : Kabe(n, 2, 3640, 0, 3640, 1820)
        ' Each triple is story, x, y: seven posts per floor, 14 records in all.
        For Each p In {({1, 0, 0}), ({1, 1820, 0}), ({1, 0, 1820}), ({1, 0, 5460}), ({1, 1820, 5460}), ({1, 7280, 0}), ({1, 7280, 1820}),
                       ({2, 0, 0}), ({2, 1820, 0}), ({2, 0, 1820}), ({2, 0, 5460}), ({2, 1820, 5460}), ({2, 3640, 0}), ({2, 3640, 1820})}
            n += 1
            ' Kind 6 with equal start and end points, so each post is stored as a point.
            CadData(n, 0) = 6 : CadData(n, 1) = p(1) : CadData(n, 2) = p(2) : CadData(n, 3) = p(1) : CadData(n, 4) = p(2)
            CadData(n, 7) = 26 : CadData(n, 8) = p(0) : CadData(n, 9) = 3 : CadData(n, 10) = 2 : CadData(n, 11) = 1 : CadData(n, 29) = 1
        Next
        LineCount = n
        ' Grid-line counts are reset so that only the lines below exist.
        SinCount = 0 : XSinCount = 0 : YSinCount = 0
        For Each x In {0, 1820, 3640, 7280}
            SinCount += 1 : XSinCount += 1
            ' An X grid line is vertical: fixed x, with y running from -100000 to 100000 so it
            ' crosses the whole plan. Column 9 is its 1-based index among X lines.
            SinData(SinCount, 0) = 1 : SinData(SinCount, 1) = x : SinData(SinCount, 3) = x : SinData(SinCount, 2) = -100000 : SinData(SinCount, 4) = 100000
            SinData(SinCount, 7) = 2 : SinData(SinCount, 9) = XSinCount
        Next
        For Each y In {0, 1820, 5460}
            SinCount += 1 : YSinCount += 1
            ' A Y grid line is horizontal, with the x range made wide in the same way.
            SinData(SinCount, 0) = 2 : SinData(SinCount, 2) = y : SinData(SinCount, 4) = y : SinData(SinCount, 1) = -100000 : SinData(SinCount, 3) = 100000
            SinData(SinCount, 7) = 2 : SinData(SinCount, 9) = YSinCount
        Next
        ' One diagonal line, from (0,0) to the far corner (7280,5460).
        NanameSinCount = 1 : NanameSinData(1, 0) = 3 : NanameSinData(1, 1) = 0 : NanameSinData(1, 2) = 0 : NanameSinData(1, 3) = 7280 : NanameSinData(1, 4) = 5460
        Tool(f.ToolStrip１階, "Click", EventArgs.Empty)
        ' 壁の倍率（列 10）2.5
        For i = 1 To LineCount
            If CadData(i, 0) = 4 Then CadData(i, 10) = 2.5
        Next
        ' Cleared after the first-floor view is chosen, so results are computed from the data as
        ' loaded.
        HozonCHK = False
        Return f
    End Function

    ' 接合金物一覧：接合金物一覧ボタンで SetugoKekka が開き、各柱のＮ値を示す
    <Fact>
    Public Sub 接合金物一覧がＮ値を示す()
        Jiku().Button接合金物一覧.PerformClick()
        Dim s = My.Forms.SetugoKekka
        Assert.True(s.Visible)
        ' 行 X1～X4、列 Y3・Y2・Y1。倍率 2.5 の壁の片側の出隅：２階 2.5×0.8−0.4＝1.6、１階 2.5×0.8×2−1.0＝3.0、
        ' 上に柱の無い１階は 1.6。壁端のその他の柱：２階 2.5×0.5−0.6＝0.65、１階 1.25×2−1.6＝0.9、上に柱が無ければ 0.65
        Dim N = Function(t(,) As Object, r As Integer) CStr(t(r, 2)) & " " & CStr(t(r, 3)) & " " & CStr(t(r, 4))
        ' Rows 2 to 5 are the first-floor table's rows for X1 to X4.
        Assert.Equal({"3 0.9 3", "0.9 0 0.9", "0 0 0", "0 0.65 1.6"}, {N(SetugoKekka1, 2), N(SetugoKekka1, 3), N(SetugoKekka1, 4), N(SetugoKekka1, 5)})
        Assert.Equal({"1.6 0.65 1.6", "0.65 0 0.65", "0 0.65 1.6", "0 0 0"}, {N(SetugoKekka2, 2), N(SetugoKekka2, 3), N(SetugoKekka2, 4), N(SetugoKekka2, 5)})
        s.Close()
    End Sub

    ' 筋かいの補正値（１階・２階とも）：両側とも 40～43 の柱は倍率が上限（40・41 は 4、42・43 は 4.5）なら上限側として数える。
    ' 上限×上限 4、上限×下限（2・2.5）2、上限×その他 2.5（40・42 と 41・43 の組は先に 0）
    <Fact>
    Public Sub 補正値_上限の40番台同士()
        ' Both arrays are cleared so that only the three rows written below count.
        Array.Clear(KenkokuSetugo1, 0, KenkokuSetugo1.Length) : Array.Clear(KenkokuSetugo2, 0, KenkokuSetugo2.Length)
        ' Each row is multiplier, post number, multiplier, post number for the two sides. The
        ' cases are 4/40 with 4/40, 4.5/43 with 2/40, and 4/41 with 3/42.
        Dim r(,) As Double = {{4, 40, 4, 40}, {4.5, 43, 2, 40}, {4, 41, 3, 42}}
        For i = 1 To 3
            ' The same rows go into both arrays, columns 2 to 5, so both floors must give the same
            ' results.
            For c = 0 To 3 : KenkokuSetugo1(i, c + 2) = r(i - 1, c) : KenkokuSetugo2(i, c + 2) = r(i - 1, c) : Next
        Next
        KenkokuSetugoCount = 3
        SetugoKeisanAllahosei2()
        ' Column 7 holds the correction value for each post.
        Assert.Equal({4.0, 2.0, 2.5}, {CDbl(KenkokuSetugo1(1, 7)), CDbl(KenkokuSetugo1(2, 7)), CDbl(KenkokuSetugo1(3, 7))})
        Assert.Equal({4.0, 2.0, 2.5}, {CDbl(KenkokuSetugo2(1, 7)), CDbl(KenkokuSetugo2(2, 7)), CDbl(KenkokuSetugo2(3, 7))})
    End Sub

    ' 最大化して閉じた（その状態を覚えた）接合金物一覧を、元の大きさで閉じると、元の大きさを覚える
    <Fact>
    Public Sub 接合金物一覧は閉じた時の状態を覚える()
        Dim f = Jiku()
        ' The stored state is preset to Maximized before the list is opened.
        SetugoKekkaGamen(0) = FormWindowState.Maximized
        f.Button接合金物一覧.PerformClick()
        ' The window is returned to Normal before Close, so the state saved on closing must be
        ' Normal.
        My.Forms.SetugoKekka.WindowState = FormWindowState.Normal
        My.Forms.SetugoKekka.Close()
        Assert.Equal(FormWindowState.Normal, CType(SetugoKekkaGamen(0), FormWindowState))
    End Sub

    ' 入力内容一覧と軸組：表示メニューの入力内容一覧が SetugoKekka に一覧を描き、Ｘ・Ｙ・斜めの軸組ボタンが軸組図を描く
    <Fact>
    Public Sub 入力内容一覧と軸組図()
        Dim f = Jiku()
        f.入力内容一覧ToolStripMenuItem.PerformClick()
        Dim s = My.Forms.SetugoKekka
        Assert.Equal("入力内容一覧", s.Text)
        Assert.NotNull(s.PictureBox1.Image)
        s.Close()
        For Each t In {f.ToolStripＸ方向軸組, f.ToolStripＹ方向軸組, f.ToolStrip斜め軸組}
            ' The image is cleared before each click, so NotNull proves that this button drew a
            ' new picture.
            f.sub_bord.Image = Nothing
            Tool(t, "Click", EventArgs.Empty)
            Assert.True(t.Checked)
            Assert.NotNull(f.sub_bord.Image)
        Next
        ' After the last button, the diagonal framing, the display mode is 3.
        Assert.Equal(3, JikuHyoji)
    End Sub

    ' 倍率 3.5 の壁：１階の出隅 3.5×0.8×2−1.0＝4.6、２階の壁端のその他の柱 3.5×0.5−0.6＝1.15。表の小数２桁で 0.01 を落とさない
    <Fact>
    Public Sub 接合金物一覧のＮ値が小数２桁を保つ()
        Dim f = Jiku()
        For i = 1 To LineCount
            ' Only walls change: all of them get multiplier 3.5.
            If CadData(i, 0) = 4 Then CadData(i, 10) = 3.5
        Next
        f.Button接合金物一覧.PerformClick()
        Dim s = My.Forms.SetugoKekka
        s.Close()
        Dim N = Function(t(,) As Object, r As Integer) CStr(t(r, 2)) & " " & CStr(t(r, 3)) & " " & CStr(t(r, 4))
        ' Following the comment's pattern, the first-floor other post is 3.5 × 0.5 × 2 − 1.6 =
        ' 1.9, and the second-floor corner is 3.5 × 0.8 − 0.4 = 2.4.
        Assert.Equal({"4.6 1.9 4.6", "2.4 1.15 2.4"}, {N(SetugoKekka1, 2), N(SetugoKekka2, 2)})
    End Sub

    ' Ｙ1 上に柱 50 本（x 8080～47280）を足してＸ方向の柱位置を 54 にし、最後の x 47280 に通り芯Ｘ5 と壁・両端の柱を置く：
    ' Ｘ5 は表の 50 行に入らず、そのＹ3 の柱のＮ値 0.65 がＸ4 の行に混ざらない
    <Fact>
    Public Sub 表に入らない通りのＮ値が前の通りに混ざらない()
        Dim f = Jiku()
        Dim m As Integer = LineCount
        For k = 1 To 51
            ' On the last pass Kabe first appends the wall at x 47280, and column 10 is then set
            ' on that wall's row, before m moves on to the post row.
            If k = 51 Then Kabe(m, 1, 47280, 0, 47280, 5460) : CadData(m, 10) = 2.5
            m += 1
            ' Posts k = 1 to 50 sit on y 0 at 8080, 8880 and on to 47280. Post 51 sits at (47280,
            ' 5460), the wall's top end.
            Dim x = If(k <= 50, 7280 + k * 800, 47280), y = If(k <= 50, 0, 5460)
            CadData(m, 0) = 6 : CadData(m, 1) = x : CadData(m, 2) = y : CadData(m, 3) = x : CadData(m, 4) = y
            CadData(m, 7) = 26 : CadData(m, 8) = 1 : CadData(m, 9) = 3 : CadData(m, 10) = 2 : CadData(m, 11) = 1 : CadData(m, 29) = 1
        Next
        LineCount = m
        ' X5 is appended after the Jiku grid lines, so its index is 5.
        SinCount += 1 : XSinCount += 1
        SinData(SinCount, 0) = 1 : SinData(SinCount, 1) = 47280 : SinData(SinCount, 3) = 47280 : SinData(SinCount, 2) = -100000 : SinData(SinCount, 4) = 100000
        SinData(SinCount, 7) = 2 : SinData(SinCount, 9) = XSinCount
        f.Button接合金物一覧.PerformClick()
        My.Forms.SetugoKekka.Close()
        ' Row 5, X4, must equal the value from the earlier list test.
        Assert.Equal("0 0.65 1.6", CStr(SetugoKekka1(5, 2)) & " " & CStr(SetugoKekka1(5, 3)) & " " & CStr(SetugoKekka1(5, 4)))
    End Sub

    ' 計算結果で２階を見てから１階に戻す（偏心充足に開口考慮、柱負担 1.00）：偏心充足の表は７列のままで、
    ' 壁耐力は柱負担を一度だけ引いた 7.28−1.00＝6.28
    <Fact>
    Public Sub 階を切り替えても列が増えず柱負担を一度だけ引く()
        Dialogs.Answering()
        Dim f = Plan(2)
        f.Show() : Application.DoEvents()
        Plan(2) : Kaisu = 1 : PTypeChk = 1
        Tool(f.ToolStrip１階, "Click", EventArgs.Empty)
        ' The eccentricity-sufficiency option is checked before the calculation runs.
        f.Check偏心充足計算.Checked = True
        HozonCHK = False : stuvwxy = False : stuuwxy = False : stuvvxy = False : stuvxxy = False : sttvwxy = False : stuwwxy = False
        Tool(f.ToolStrip計算結果, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Dim k = My.Forms.keisan_kekka
        ' Set after the calculation, so the 1.00 enters only through the redraw that follows the
        ' floor switch.
        SumHasiraRyoXK(1) = 1
        ' Switching to floor 2 and back to floor 1 rebuilds the tables twice.
        k.Radio２階.Checked = True : k.Radio１階.Checked = True
        Assert.Equal(7, k.ListView8.Columns.Count)
        Assert.Equal("6.28", k.ListView8.Items(2).SubItems(1).Text)
        k.Close()
    End Sub

    ' Ｘ方向軸組（Ｙ0 通り）：２階の壁 (0,0)-(1820,30) は終点が作図誤差の外。１階・３階と同じく、両端が通りに載る壁として記録しない
    <Fact>
    Public Sub 軸組図は２階の壁も作図誤差で通りを判定する()
        Dim f = Jiku()
        For i = 1 To LineCount
            ' Finds the second-floor wall ending at (1820,0) and moves that end up by 30.
            If CadData(i, 0) = 4 And CadData(i, 8) = 2 And CadData(i, 3) = 1820 And CadData(i, 4) = 0 Then CadData(i, 4) = 30
        Next
        Tool(f.ToolStripＸ方向軸組, "Click", EventArgs.Empty)
        ' Reads the form's ItijiData table, filled by the X framing click.
        Dim d As Object(,) = Events.Field(f, "ItijiData")
        ' Rows 1 to ItijiDataCount are scanned, and none may have 3350 in column 2.
        Assert.DoesNotContain(3350.0, Enumerable.Range(1, Events.Field(f, "ItijiDataCount")).Select(Function(r) CDbl(d(r, 2))))
    End Sub

    ' 斜め軸組で２階の柱位置が一つだけ：１階だけの表になり、Ｂの行も「B2」でなく「B1」と示す
    <Fact>
    Public Sub 斜め軸組の１階だけの表はＢの行もB1()
        Dim f = Jiku()
        Tool(f.ToolStrip斜め軸組, "Click", EventArgs.Empty)
        ' The expected label is drawn in a 30×14 bitmap with the given font and hinting.
        Dim b As Bitmap = f.ShigutiSubBord.Image, s As New Bitmap(30, 14)
        Using g = Graphics.FromImage(s), ft As New Font("ＭＳ ゴシック", 9, FontStyle.Regular)
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
            g.DrawString("B1", ft, Brushes.Black, 0, 0)
        End Using
        ' Looks for a row y where all 420 pixels at x offset 17 equal the reference exactly; k Mod
        ' 30 is the column and k \ 30 the row. Any rendering difference fails the match.
        Assert.Contains(Enumerable.Range(0, b.Height - 14), Function(y) Enumerable.Range(0, 30 * 14).All(Function(k) b.GetPixel(17 + k Mod 30, y + k \ 30) = s.GetPixel(k Mod 30, k \ 30)))
    End Sub

    ' 直下率：右から左へ描いた２階の壁 x 3640～0 の下に１階の壁 x 0～1820 が有り、その長さが直下に有る：Ｘ方向 0.50
    <Fact>
    Public Sub 逆向きに描いた上の壁の直下率()
        Array.Clear(CadData, 0, CadData.Length)
        Dim n = 0
        ' The upper wall runs backwards from 3640 to 0. The lower wall covers 1820 of its 3640,
        ' which gives 0.5.
        Kabe(n, 2, 3640, 0, 0, 0) : Kabe(n, 1, 0, 0, 1820, 0) : LineCount = n : Kaidate = 1
        ' The private routine is invoked on the default form instance, without showing it.
        GetType(maincad).GetMethod("TyokkaRitu", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(My.Forms.maincad, Nothing)
        Assert.Equal(0.5, CDbl(TyokaKabeRituX(1)))
    End Sub

    ' 二階建てから三階建てへ：２階の形状割増は欄の 1.00 と同じく 1 に戻り、前の値で計算しない
    <Fact>
    Public Sub 三階建てにすると２階の形状割増が１に戻る()
        Dim f = Plan(2)
        f.Radio２階建.Checked = True
        ' The 1.3 is set between the two radio changes, so the switch to three storeys must
        ' replace it.
        DfTanpenWarimasi(2) = 1.3
        f.Radio３階建.Checked = True
        Assert.Equal("1.00", f.Text形状割増２階.Text)
        Assert.Equal(1.0, CDbl(DfTanpenWarimasi(2)))
    End Sub

    ' ３階の申請床（床面積考慮なし）：１・２階と同じく小屋裏を引き、考慮しない床は引かない。30−2−3＝25.00
    <Fact>
    Public Sub 三階の申請床は小屋裏を引く()
        Dim f = Plan(2)
        Kaidate = 2 : UtiwakeYukaSiyoChk = True
        ' The ranges are widened first, because setting NumericUpDown.Value outside
        ' Minimum..Maximum throws.
        For Each c In {f.Numeric３階床面積, f.Numeric３階考無床, f.Numeric３階吹抜, f.Numeric３階小屋裏} : c.Minimum = 0 : c.Maximum = 1000 : Next
        f.Numeric３階床面積.Value = 30 : f.Numeric３階考無床.Value = 4 : f.Numeric３階吹抜.Value = 3
        UtiwakeYukaSiyoChk = False
        ' The attic value is set last and is expected to update the label.
        f.Numeric３階小屋裏.Value = 2
        Assert.Equal("25.00", f.Label３階申請床.Text)
    End Sub

    ' 三階建て（３階 3640×2730、Rf2 0.50）を計算した後に二階建てを計算する：Rf2 は前の 0.50 を残さず 0.00
    <Fact>
    Public Sub 二階建てに戻すとRf2は前の値を残さない()
        Dim f = Plan(2)
        Dim n As Integer = LineCount
        ' The third floor is 3.64 × 2.73 = 9.9372 m², half of the second floor's 19.8744 m², which
        ' gives the 0.50.
        Yuka(n, 3, 3, 3640, 2730) : LineCount = n : Kaidate = 2
        Santei(f)
        Assert.Equal("0.50", f.Label必Rf2数値.Text)
        ' Plan clears CadData, so the second run sees no third floor.
        Plan(2)
        Santei(f)
        Assert.Equal("0.00", f.Label必Rf2数値.Text)
    End Sub
    ' ダンパー（Ｘ方向、１階、１基、倍率 1.5）を (1820, 3640) に置く：壁の表の列 23 は 1.5×Ｙ座標 3640 の 5.46
    <Fact>
    Public Sub Ｘ方向ダンパーの列23はＹ座標で求める()
        Dim f = Plan(2)
        ' A record appended by hand at the next row, without the Kabe helper.
        Dim n As Integer = LineCount + 1
        ' Kind 200 with equal endpoints places the damper at a single point.
        CadData(n, 0) = 200 : CadData(n, 1) = 1820 : CadData(n, 2) = 3640 : CadData(n, 3) = 1820 : CadData(n, 4) = 3640
        CadData(n, 8) = 1 : CadData(n, 10) = 1 : LineCount = n
        DanperUMUchk = True : DanperBairitu = 1.5 : DanperBairitu1 = 1.5
        ' The flag is turned off again so that later tests run without dampers.
        Santei(f) : DanperUMUchk = False
        ' KabeMaisuDataX(1) is used as the row index, so the last first-floor X row is checked.
        Assert.Equal(5.46, CDbl(KabeSyuturyokuData1X(KabeMaisuDataX(1), 23)), 3)
    End Sub

    ' 倍率 0 の２次壁の斜め壁を２階に２枚（長辺Ｘ、長辺Ｙ）：幅 0 で合計も 0 のまま。剛心は 0 で割らず 0 のまま
    <Fact>
    Public Sub 幅が０の斜め壁だけの階の剛心()
        Dim f = Plan(3)
        Dim n As Integer = LineCount
        ' The first wall spans 2000 in x and 500 in y, so it is longer in X; the second spans 500
        ' by 2000, longer in Y.
        Dim p(,) As Integer = {{500, 1000, 2500, 1500}, {1000, 1000, 1500, 3000}}
        For k = 0 To 1
            n += 1
            CadData(n, 0) = 201 : CadData(n, 8) = 2 : CadData(n, 12) = 0 : CadData(n, 14) = 0 : CadData(n, 15) = 0
            CadData(n, 16) = 1 : CadData(n, 18) = 1 : CadData(n, 23) = 0
            ' Columns 26 to 29 receive the same coordinates as columns 1 to 4.
            For c = 0 To 3 : CadData(n, c + 1) = p(k, c) : CadData(n, c + 26) = p(k, c) : Next
        Next
        LineCount = n : Danper2UMUchk = True
        Santei(f) : Danper2UMUchk = False
        ' Each wall is counted once in its long direction.
        Assert.Equal(New Double() {1, 1}, {CDbl(KabeMaisuDataX(2)), CDbl(KabeMaisuDataY(2))})
        Assert.Equal(New Double() {0, 0}, {CDbl(GosinYK(2)), CDbl(GosinXK(2))})
    End Sub

    ' 倍率 0 の耐力壁の斜め壁を２階に２枚（長辺Ｘ、長辺Ｙ）：剛心は 0 で割らず 0 のまま
    <Fact>
    Public Sub 幅が０の斜めの耐力壁だけの階の剛心()
        Dim f = Plan(3)
        Dim n As Integer = LineCount
        ' Multipliers are zeroed on the row Kabe just wrote.
        Kabe(n, 2, 500, 1000, 2500, 1500) : CadData(n, 14) = 0 : CadData(n, 15) = 0
        Kabe(n, 2, 1000, 1000, 1500, 3000) : CadData(n, 14) = 0 : CadData(n, 15) = 0
        LineCount = n
        Santei(f)
        Assert.Equal(New Double() {1, 1}, {CDbl(KabeMaisuDataX(2)), CDbl(KabeMaisuDataY(2))})
        Assert.Equal(New Double() {0, 0}, {CDbl(GosinYK(2)), CDbl(GosinXK(2))})
    End Sub

    ' 精密診断の式(3-2)：二階建てで列 1 が１階 3、２階 1 なら平均は (3＋1)/2＝2。無い３階の 1 を足さない：２階 0.5→0.857
    <Fact>
    Public Sub 二階建ての平均に無い３階を足さない()
        Dim f = Plan(2)
        TaiShindan = 2
        Santei(f)
        ' These are set after Santei, so they replace the computed values before the routine runs.
        HituyoTairyoku(1) = 1 : SumKabeRyoX(1) = 3 : HituyoTairyoku(2) = 1 : SumKabeRyoX(2) = 1
        GetType(maincad).GetMethod("SeimituHensinrituSantei", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing)
        Assert.Equal(0.857, CDbl(GoseiTeigenX(2, 3)), 3)
    End Sub

    ' 床倍率を直下床面積で割る設定で、２階の床面積 19.87 ㎡・直下床面積 0：２階の床倍率は 0 のままで、0 で割らない
    <Fact>
    Public Sub 直下床面積が０の階は床倍率を割らない()
        Dim f = Plan(2)
        ' The area is nonzero while the area below is 0.
        TyokuYukaMensekiChk = True : SumYukaMenseki(2) = 19.87 : TyokuYukaMenseki(2) = 0
        ' The flag is restored right after the call so that later tests are not affected.
        GetType(maincad).GetMethod("YukaBairituSantei", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing) : TyokuYukaMensekiChk = False
        Assert.Equal(0.0, CDbl(Yukabairitu(2, 4)))
    End Sub

    ' 斜め軸組を見ている時に、通り芯の無いＸ方向軸組を押す：斜め軸組のままで、平面図の表示に戻さない
    <Fact>
    Public Sub 通り芯が無ければ斜め軸組のまま()
        Dim f = Jiku()
        Tool(f.ToolStrip斜め軸組, "Click", EventArgs.Empty)
        ' With no grid lines left, the X framing click has nothing to draw.
        SinCount = 0
        Tool(f.ToolStripＸ方向軸組, "Click", EventArgs.Empty)
        Assert.True(f.ToolStrip斜め軸組.Checked)
        Assert.Equal(3, JikuHyoji)
    End Sub
    ' バルコニーの三角 (0,0)、(8000,0)、(4000,4000)（区画 x 0～8000、帯の端 2000・6000）は両端の帯に掛かる。
    ' 上側の切れ端 (6000,0)、(6000,2000)、(8000,0) は 2 ㎡：下側の和を持ち越さず 0.4×2＝0.8
    <Fact>
    Public Sub 両端の帯に掛かる三角の上側の面積()
        Array.Clear(CadData, 0, CadData.Length) : Array.Clear(JusikuBalMenseki, 0, JusikuBalMenseki.Length)
        ' Indices 0 to 3 are reset so that only the 8000 width below applies.
        For i = 0 To 3 : MaxWidthX1(i) = 0 : MaxWidthX2(i) = 0 : MaxWidthY1(i) = 0 : MaxWidthY2(i) = 0 : Next
        MaxWidthX2(1) = 8000
        Dim p(,) As Integer = {{0, 0}, {8000, 0}, {4000, 4000}}
        For n = 1 To 3
            ' Three kind-5 records; only their start points hold the triangle's corners.
            CadData(n, 0) = 5 : CadData(n, 5) = "Bal" : CadData(n, 8) = 1 : CadData(n, 9) = 1 : CadData(n, 1) = p(n - 1, 0) : CadData(n, 2) = p(n - 1, 1)
        Next
        ' Kaku3Count 1 marks a single triangle.
        LineCount = 3 : Kaku3Count = 1
        ' The cut-off piece has half-base 2 m by height 2 m: 0.5 × 2 × 2 = 2 m².
        GetType(maincad).GetMethod("JusokuBal3Menseki", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(My.Forms.maincad, Nothing)
        Assert.Equal(0.8, CDbl(JusikuBalMenseki(1, 1)), 4)
    End Sub

    ' 回転バルコニー 1000×2000（区画 x 0～8000 の下側の帯、端 2000 の内）を、一辺を二つに分けた５本の線で描く：
    ' 面積は５本目で二度目を足さず 0.4×2＝0.8
    <Fact>
    Public Sub 五本の線のバルコニーの面積を一度だけ足す()
        Array.Clear(CadData, 0, CadData.Length) : Array.Clear(JusikuBalMenseki, 0, JusikuBalMenseki.Length)
        For i = 0 To 3 : MaxWidthX1(i) = 0 : MaxWidthX2(i) = 0 : MaxWidthY1(i) = 0 : MaxWidthY2(i) = 0 : Next
        MaxWidthX2(1) = 8000
        ' The left edge is split at y 1000 into two records, making five lines for one 1000×2000
        ' rectangle.
        Dim h(,) As Integer = {{0, 0, 1000, 0}, {1000, 0, 1000, 2000}, {1000, 2000, 0, 2000}, {0, 2000, 0, 1000}, {0, 1000, 0, 0}}
        For n = 1 To 5
            ' Columns 12 and 13 hold the balcony's 1000 and 2000 size.
            CadData(n, 0) = 2 : CadData(n, 5) = "Bal" : CadData(n, 8) = 1 : CadData(n, 9) = 1 : CadData(n, 11) = 1 : CadData(n, 12) = 1000 : CadData(n, 13) = 2000
            For c = 0 To 3 : CadData(n, c + 1) = h(n - 1, c) : Next
        Next
        LineCount = 5 : Kaku4Count = 1
        GetType(maincad).GetMethod("JusokuKaitenBalconyMenseki", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(My.Forms.maincad, Nothing)
        ' 1 m × 2 m = 2 m², taken once even though there are five lines.
        Assert.Equal(0.8, CDbl(JusikuBalMenseki(1, 0)), 4)
    End Sub
End Class
