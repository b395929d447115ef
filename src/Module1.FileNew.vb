Partial Module Module1

    '以下は最初のファイルを開いたときと「新規」作成のときの動作
    Public Sub FileNew()
        ' Resets all working data and the main screen to new-project defaults, then loads the
        ' sample file. Order matters in several places: numeric ranges are set before values,
        ' arrays are cleared before their specific defaults, and the sample load comes last so it
        ' runs on a fully reset state.
        DFSinCount = 0
        ' Both counters go back to zero on every call, before any control on maincad is changed.
        SeimituSinKai = 0
        ' Check劣化切捨 starts ticked, while most of the check boxes reset in this routine start
        ' cleared.
        maincad.Check劣化切捨.Checked = True
        ' The design-summary panel stays hidden for the whole reset and is shown again just before
        ' the sample load.
        maincad.Panel設計概要.Visible = False

        'ここは「新規」作成のときの動作
        If Saisyo1Chk = False Then
            ' Whatever Saisyo1Chk held on entry, it is True from here until it is lowered just
            ' before the sample load, so anything that runs during the reset sees it raised.
            ' FromLoadChk is cleared here and again near the end, so it ends False on either path.
            Saisyo1Chk = True
            FromLoadChk = False
        End If

        ' The drawing board loses its picture here and is hidden further down, so nothing drawn
        ' before the reset stays on it.
        maincad.main_bord.Image = Nothing

        '壁入力時の偏心充足計算
        maincad.Check偏心充足計算.Enabled = True
        ' The check box is enabled before it is ticked, so it ends both ticked and open to change.
        maincad.Check偏心充足計算.Checked = True

        ' The caption is set to a fixed text, replacing whatever maincad showed before.
        maincad.Text = "耐震Check5"
        '劣化補強
        RekkaHokyoChk = False
        ' RekkaHokyoChk and Check劣化補強後09 are reset together, so the flag and its check box agree
        ' when the reset ends.
        maincad.Check劣化補強後09.Checked = False
        Dim iii As Integer
        ' Assigning Nothing gives each element its type's default value: zero for a numeric type,
        ' Nothing for a reference type.
        For iii = 0 To 6
            HituyoTK(iii) = Nothing
        Next
        ' HituyoTairyoku and HituyoTAK share indices 0–3, four elements each, while HituyoTK above
        ' is cleared over 0–6. Each array must be at least that large, or the loop throws.
        For iii = 0 To 3
            HituyoTairyoku(iii) = Nothing
            HituyoTAK(iii) = Nothing
        Next
        ' HelpFormChk, which HelpForm raises on load and lowers on closing, is not among the
        ' FormChk flags lowered below, so an open help window keeps its flag through the reset.
        TaikenbanChk = False
        UtiwakeYukaSiyoChk = False
        KaberituSiyoChk = False
        GentenIDOChk = False
        ZokuHenkoChk = False
        YukaZokuSei = 0
        KaitenChk = False
        HooiKaiten = 0
        SetugoKekkaFormChk = False
        SetugoKekkaKeisanCHK = False
        SetugoSiyoChk = False
        SetugoKeisanChk = False
        bDown = False
        ZokuseiHensyuFormChk = False
        KeisanKekkaFormChk = False
        InsatuFormChk = False
        YomikomiFormChk = False
        KankyoFormChk = False
        DriveFormChk = False
        VersionFormChk = False
        UserFormChk = False
        SekeiFormChk = False '建物概要
        OffsetFormChk = False
        JusokuChk = False
        ' KanaHyojiCHK is numeric and starts at 1, while the flags around it are set to False.
        KanaHyojiCHK = 1
        GenTenSousaCHK = False '原点入力時は座標なし

        TatamiMai = Nothing '畳→壁算定鉄筋入力

        '増暗線
        ZoGenChi(0) = Nothing
        ZoGenChi(1) = Nothing
        ZoGenChi(2) = Nothing

        '新耐力度
        DFRenkabe = DFRenkabeMoto

        ' Indices 1–3 of GaisyuChk are cleared, and index 0 is left as it was.
        GaisyuChk(1) = False
        GaisyuChk(2) = False
        GaisyuChk(3) = False

        ' Kept in step with Radio報告書１, which is selected further down.
        HokokusyoBango = 1 '住宅リフォームセンター報告書番号

        KabeRyoSanteiCHK = False
        YukaMensekiSanteiCHK = False

        ' Of these two display items only 補助線表示 starts ticked. Both are set directly on the menu,
        ' with no module flag beside them here.
        maincad.補助線表示ToolStripMenuItem.Checked = True '補助線表示
        maincad.分割ライン表示ToolStripMenuItem.Checked = False '分割ライン表示

        TansenSakujoChk = False '単線化時の壁の始端、終端部の処理(マージンの処理)
        EriaSerchChk = False
        ShiftDownChk = False
        IdoHukusyaChk = False
        WorkSentakuSyile = Nothing
        SaisyoChk = False 'リンク時の劣化入力をコントロール
        HeikoHukusyaChk = False

        CopyMoveChk = Nothing

        '短期入力の区分け0 前年１ 今年度2
        DanperNo = 0

        '20110313　三角集計キャンセル処理
        SankakuChk = Nothing

        maincad.属性編集ToolStripMenuItem.Enabled = False '階属性編集メニュー使用不能

        ' These counts are zeroed before the two DoEvents calls further down, while CadData,
        ' JusokuData, SinData and NanameSinData are zeroed only after them. A handler run by
        ' DoEvents can therefore see zero counts next to tables that still hold earlier values.
        LineCount = 0
        YukaGoseiCount = 0
        YukaKukakuCount = 0
        Kaku4Count = 0
        SentakuKaku4Count = 0
        Kaku3Count = 0
        SentakuKaku3Count = 0
        Sankaku = 0
        SinCount = 0
        XSinCount = 0
        YSinCount = 0
        NanameSinCount = 0
        JusokuCount = 0
        ' The three DXF flags are lowered here, and the DXF counts and tables are cleared a few
        ' steps below.
        DXF_HyojiChk = False
        DXF_YomikomiChk = False
        DXF_IdoChk = False

        HiutiNO = Nothing
        HiutiSyurui = Nothing

        ' GentenIDOX and GentenIDOY go to zero, in step with GentenIDOChk lowered earlier.
        GentenIDOX = 0
        GentenIDOY = 0
        Oset = 0
        OsetHiuti(0) = Nothing
        OsetHiuti(1) = Nothing

        ' KonKozoWarimasi starts at 1 rather than 0, like DfTanpenWarimasi, JibanBairitu and
        ' JisinTiikiKeisu further down.
        KonKozoWarimasi = 1

        '壁の集計
        Dim a, b As Integer
        ' Rows 0–39 are cleared. Columns 0–2 get empty text, and columns 3–12, 16 and 17 get zero.
        ' Columns 13–15 are not touched here and keep whatever they held before.
        For a = 0 To 39
            KabeYoso(a, 0) = ""
            KabeYoso(a, 1) = ""
            KabeYoso(a, 2) = ""
            KabeYoso(a, 3) = 0
            KabeYoso(a, 4) = 0
            KabeYoso(a, 5) = 0
            KabeYoso(a, 6) = 0
            KabeYoso(a, 7) = 0
            KabeYoso(a, 8) = 0
            KabeYoso(a, 9) = 0
            KabeYoso(a, 10) = 0
            KabeYoso(a, 11) = 0
            KabeYoso(a, 12) = 0
            KabeYoso(a, 16) = 0
            KabeYoso(a, 17) = 0
        Next
        'DXF全データー取込む
        DxfData1count = 0
        DxfData2count = 0
        DxfData3count = 0
        ' VB upper bounds are inclusive, so each of the three DXF tables is cleared over 1001 rows
        ' by 10 columns. Each array must be declared at least that large, or the loop throws.
        For a = 0 To 1000
            For b = 0 To 9
                DxfData1(a, b) = 0
                DxfData2(a, b) = 0
                DxfData3(a, b) = 0
            Next
        Next

        ' Types 2 and 10 offer the general diagnosis alone, so the detailed-diagnosis choice and
        ' the floor-rigidity option are withdrawn.
        If PTypeChk = 2 Or PTypeChk = 10 Then '新診断法のみ 一般診断のみ
            maincad.Radio精密診断.Enabled = False
            maincad.RadioButton床剛性.Visible = False
        Else
            ' The Else branch restores both controls, so a state left by an earlier call with type
            ' 2 or 10 does not remain for other types.
            maincad.Radio精密診断.Enabled = True
            maincad.RadioButton床剛性.Visible = True
        End If

        maincad.Check接合.Checked = False

        ' The grid mode, the two-way division radio, GridBunkatu = 2 and the status text set at
        ' the end of the routine all describe one default and must change together.
        maincad.RadioButtonグリッド.Checked = True
        ' Panelグリッド分割 is disabled here and again after the first DoEvents, so it ends disabled
        ' even if a handler run in between changes it.
        maincad.Panelグリッド分割.Enabled = False
        maincad.RadioButton２分割.Checked = True
        GridBunkatu = 2

        '上下階対象
        maincad.RadioButton当階.Checked = True
        ' All three floor-target radios are made visible, with the current-floor radio selected.
        maincad.RadioButton当階.Visible = True
        maincad.RadioButton上階.Visible = True
        maincad.RadioButton下階.Visible = True

        '900未満の計算を標準にする
        maincad.Check９００未満算定.Checked = False
        ' Miman900Chk is lowered next to its check box, so the flag and the control agree.
        Miman900Chk = False

        '画面表示
        maincad.ToolStrip概要.Checked = True
        ' Each toolbar button is given a fixed resource image, replacing whatever it showed, and
        ' the 概要 button is ticked.
        maincad.ToolStrip概要.Image = My.Resources.Settei2
        maincad.ToolStrip１階.Image = My.Resources.K1f1
        maincad.ToolStrip２階.Image = My.Resources.K2f1
        maincad.ToolStrip３階.Image = My.Resources.K3f1
        maincad.ToolStrip計算結果.Image = My.Resources.keisan01

        maincad.ToolStripＸ方向軸組.Image = My.Resources.Xjiku1
        maincad.ToolStripＹ方向軸組.Image = My.Resources.Yjiku1
        maincad.ToolStrip斜め軸組.Image = My.Resources.Njiku1

        ' Group原点, both group boxes, Panel座標面積, the three drawing boards and the hardware-list
        ' button are hidden before the first DoEvents, so any repaint it runs already shows them
        ' hidden.
        maincad.Group原点.Visible = False
        maincad.GroupBox1.Visible = False
        maincad.GroupBox2.Visible = False
        maincad.Panel座標面積.Visible = False
        maincad.main_bord.Visible = False
        maincad.sub_bord.Visible = False
        maincad.ShigutiMainBord.Visible = False
        maincad.Button接合金物一覧.Visible = False

        ' DoEvents lets queued window messages, such as repaints of the controls just hidden, run
        ' now. Any event handler that fires here sees the data only partly reset.
        Application.DoEvents()

        ' These three panels are disabled between the two DoEvents calls, before the tab control
        ' is shown.
        maincad.Panel入力状態.Enabled = False
        maincad.Panelグリッド分割.Enabled = False
        maincad.Panel上下階枠.Enabled = False

        '高速のため
        Application.DoEvents()

        ' TabControl1 is shown with its first page selected. TabPages(0) needs at least one page,
        ' or the indexer throws.
        maincad.GroupBox3.Visible = False '壁操作枠非表示
        maincad.TabControl1.Visible = True
        maincad.TabControl1.SelectedTab = maincad.TabControl1.TabPages(0)
        maincad.StatusStrip1.Visible = False '入力モード表示ON/OFF
        maincad.List室名一覧.Visible = False

        ' A new project starts with only the floor-1 view available. The other floors, the results
        ' and the axis views begin disabled.
        maincad.ToolStrip１階.Enabled = True
        maincad.ToolStrip２階.Enabled = False
        maincad.ToolStrip３階.Enabled = False
        maincad.ToolStrip計算結果.Enabled = False
        maincad.ToolStripＸ方向軸組.Enabled = False
        maincad.ToolStripＹ方向軸組.Enabled = False
        maincad.ToolStrip斜め軸組.Enabled = False
        ' Save and print stay enabled, while 戻る is disabled in both the toolbar and the menu so
        ' the two entries stay in step.
        maincad.ToolStrip保存.Enabled = True
        maincad.ToolStrip印刷.Enabled = True
        maincad.ToolStrip戻る.Enabled = False
        maincad.戻るToolStripMenuItem.Enabled = False
        maincad.ToolStrip再表示.Enabled = False
        ' All nine view buttons from 再表示 to 右移動 start disabled.
        maincad.ToolStrip標準.Enabled = False
        maincad.ToolStrip拡大１.Enabled = False
        maincad.ToolStrip縮小.Enabled = False
        maincad.ToolStrip拡大２.Enabled = False
        maincad.ToolStrip上移動.Enabled = False
        maincad.ToolStrip下移動.Enabled = False
        maincad.ToolStrip左移動.Enabled = False
        maincad.ToolStrip右移動.Enabled = False

        'メイン画面の背景色
        maincad.Button基準施行床荷重.BackColor = Color.FromKnownColor(KnownColor.Control)

        '各種コマンド
        'DFへとすため"編集と印刷は使用不能
        maincad.編集ToolStripMenuItem.Enabled = False '編集
        ' 表示 is disabled and 表示２ hidden, while 印刷 stays enabled in step with the toolbar print
        ' button above.
        maincad.表示ToolStripMenuItem.Enabled = False
        maincad.表示２ToolStripMenuItem.Visible = False '表示２
        maincad.印刷ToolStripMenuItem.Enabled = True '印刷

        ' Of this group of nine menu items only the two save items, 上書き保存 and 名前を付けて保存, are
        ' enabled, matching the enabled save button on the toolbar.
        maincad.バックＤＡＴＡ読込ToolStripMenuItem.Enabled = False
        maincad.壁重複整理ToolStripMenuItem.Enabled = False '壁重複整理
        maincad.部屋整理ToolStripMenuItem.Enabled = False '部屋整理
        maincad.上書き保存ToolStripMenuItem.Enabled = True '上書き保存
        maincad.名前を付けて保存ToolStripMenuItem.Enabled = True
        maincad.ＤＸＦ出力ToolStripMenuItem.Enabled = False
        maincad.倒壊解析用ToolStripMenuItem.Enabled = False
        maincad.読込バックデータ保存ToolStripMenuItem.Enabled = False
        maincad.読込バックデータ破棄ToolStripMenuItem.Enabled = False

        'ありくんデフォルト設定reset
        maincad.ToolStripStatusLabel1.Text = ""
        ' The four status labels are emptied here and given the default input-mode prompts at the
        ' end of the routine. StatusStrip1 is hidden both here and earlier in the routine.
        maincad.ToolStripStatusLabel2.Text = ""
        maincad.ToolStripStatusLabel3.Text = ""
        maincad.ToolStripStatusLabel4.Text = "" '1間選択
        maincad.StatusStrip1.Visible = False '入力モード表示ON/OFF

        ' SubPaneiHyoji is not reset here, so the sub-panel menu keeps its previous state across
        ' new projects.
        If SubPaneiHyoji = True Then
            maincad.サブパネルToolStripMenuItem.Checked = True
        Else
            maincad.サブパネルToolStripMenuItem.Checked = False
        End If

        ' 制震金具箇所数 is both disabled and unticked.
        maincad.制震金具箇所数ToolStripMenuItem.Enabled = False '制震金具箇所数
        maincad.制震金具箇所数ToolStripMenuItem.Checked = False

        ' Of these three items only 環境設定内容 starts ticked; 任意軸名 and デフォルト are cleared.
        maincad.環境設定内容ToolStripMenuItem.Checked = True '環境設定の内容
        maincad.任意軸名ToolStripMenuItem.Checked = False '任意軸名
        maincad.デフォルトToolStripMenuItem.Checked = False 'デフォルト

        ' Both range-line display items start unticked.
        maincad.表示座標範囲線表示ToolStripMenuItem.Checked = False '表示座標範囲線
        maincad.建物外周３ｍ線表示ToolStripMenuItem.Checked = False '建物外周３ｍ線

        ' The three 金物 plan items are disabled before they are unticked, and the quantity list and
        ' 接合部仕様 items are disabled with them.
        maincad.金物平面表示ToolStripMenuItem.Enabled = False
        maincad.金物Ｎ値平面表示ToolStripMenuItem.Enabled = False
        maincad.金物い平面表示無ToolStripMenuItem.Enabled = False
        maincad.金物平面表示ToolStripMenuItem.Checked = False '金物平面表示
        maincad.金物Ｎ値平面表示ToolStripMenuItem.Checked = False '金物N値平面表示
        maincad.金物い平面表示無ToolStripMenuItem.Checked = False
        maincad.金物数量一覧ToolStripMenuItem.Enabled = False '金物数量一覧を使用不可にする
        maincad.接合部仕様ToolStripMenuItem.Enabled = False '金物平面が表示できないので使用不能
        '一般表示設定
        maincad.壁仕様接合ToolStripMenuItem.Checked = True
        maincad.壁仕様ToolStripMenuItem.Checked = False '壁仕様表示
        maincad.壁基準ToolStripMenuItem.Checked = False '壁基準表示
        maincad.壁算定ToolStripMenuItem.Checked = False '壁算定表示
        maincad.壁倍率ToolStripMenuItem.Checked = False '壁倍率
        maincad.壁仕様精密窓掃出ToolStripMenuItem.Checked = False
        maincad.壁仕様精密窓掃出ToolStripMenuItem.Visible = False
        SetugoHeimenChk = Nothing
        ' Both items start ticked, and 床剛性範囲下地塗 is hidden further down while keeping its tick.
        maincad.床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Checked = True
        maincad.床剛性範囲下地塗ToolStripMenuItem.Checked = True

        ' 一般表示 is ticked but then hidden with the other two items and their separator, so the menu
        ' keeps the tick though none of the three can be seen.
        maincad.一般表示ToolStripMenuItem.Checked = True '一般表示
        maincad.一般バックデータ表示ToolStripMenuItem.Checked = False '一般バックデータ表示
        maincad.バックデータ表示ToolStripMenuItem.Checked = False 'バックデータ表示
        maincad.ToolStripSeparator27.Visible = False '区切り線
        maincad.一般表示ToolStripMenuItem.Visible = False '一般表示
        maincad.一般バックデータ表示ToolStripMenuItem.Visible = False '一般バックデータ表示
        maincad.バックデータ表示ToolStripMenuItem.Visible = False 'バックデータ表示

        ' Only 標準壁表示 starts ticked among these items, and 劣化表示 is also hidden.
        maincad.標準壁表示ToolStripMenuItem.Checked = True
        maincad.改修壁表示ToolStripMenuItem.Checked = False
        maincad.接合部表示ToolStripMenuItem.Checked = False
        maincad.基礎表示ToolStripMenuItem.Checked = False
        maincad.劣化表示ToolStripMenuItem.Checked = False
        maincad.斜め壁表示ToolStripMenuItem.Checked = False
        maincad.劣化表示ToolStripMenuItem.Visible = False
        maincad.床剛性範囲下地塗ToolStripMenuItem.Visible = False

        ' 直下壁柱 is disabled and unticked together.
        maincad.直下壁柱ToolStripMenuItem.Enabled = False '直下壁柱
        maincad.直下壁柱ToolStripMenuItem.Checked = False

        ' KyoyoHensinChk is not reset here, so the menu item's check and availability follow the
        ' flag as it was left.
        If KyoyoHensinChk = False Then
            maincad.許容偏心距離表示ToolStripMenuItem.Checked = False '実験で使用後 許容偏心距離表示OFFにする
            maincad.許容偏心距離表示ToolStripMenuItem.Enabled = False
        Else
            maincad.許容偏心距離表示ToolStripMenuItem.Checked = True '許容偏心距離表示
            maincad.許容偏心距離表示ToolStripMenuItem.Enabled = True
        End If


        ' Both items are disabled for a new project.
        maincad.補正壁一覧ToolStripMenuItem.Enabled = False '補正壁一覧
        maincad.表示座標範囲線削除ToolStripMenuItem.Enabled = False

        '診断法の初期設定
        maincad.Radio一般診断.Checked = True
        ' From here each radio set to its default is followed by the module variable holding the
        ' same choice, so the variables carry the defaults without depending on any radio event
        ' handler.
        TaiShindan = 1
        maincad.Panel精密接合部仕様.Visible = False  '精密診断の接合部仕様の無効化

        maincad.Radio接合一般１.Checked = True
        ' WSetugoNo and the per-floor WWSetugoNo(1–3) all start at 1. WWSetugoNo(1–3) are copied
        ' into KabeSiyoHenkoChk near the end, so they must be set before that loop runs.
        WSetugoNo = 1
        WWSetugoNo(1) = 1
        WWSetugoNo(2) = 1
        WWSetugoNo(3) = 1
        maincad.Radio在来軸組.Checked = True
        TaiShindanKOHO = 1
        maincad.Radio加筆無し.Checked = True
        SindanNaiyoChk = 0
        maincad.Radio接合金物計算無.Checked = True
        KanaKeisanCHK = 0
        maincad.Radio床仕様１.Checked = True
        WYukaSiyo = 1

        ' Check形状割増 is cleared and disabled, so it cannot be ticked until something re-enables it.
        maincad.Check形状割増.Checked = False
        maincad.Check形状割増.Enabled = False

        Dim c As Integer
        For c = 0 To 2
            ' c + 1 shifts the loop onto indices 1–3, and index 0 is left as it was. All three
            ' start at 1, matching the "1.00" shown for floor 1.
            DfTanpenWarimasi(c + 1) = 1
        Next
        maincad.Text形状割増１階.Text = "1.00"
        ' Only floor 1 shows a value because the default building set above is single-storey
        ' (Radio平家建, Kaidate = 0).
        maincad.Text形状割増２階.Text = ""
        maincad.Text形状割増３階.Text = ""
        ' All three Text形状割増 boxes are disabled, and only Label形状割1 stays enabled, in line with
        ' the single-storey default set below.
        maincad.Text形状割増１階.Enabled = False
        maincad.Text形状割増２階.Enabled = False
        maincad.Text形状割増３階.Enabled = False
        maincad.Label形状割1.Enabled = True
        maincad.Label形状割2.Enabled = False
        maincad.Label形状割3.Enabled = False

        '地盤種類
        maincad.Radio１種地盤.Checked = True
        ' Check軟弱地盤 is disabled and cleared, and JibanSyurui = 0 goes with Radio１種地盤.
        maincad.Check軟弱地盤.Enabled = False
        maincad.Check軟弱地盤.Checked = False
        JibanSyurui = 0
        ' This factor of 1 is the value shown as "1.00" in Label必耐軟弱地 further down.
        JibanBairitu = 1

        ' YaneSyurui and YaneSyuruiKaju both start at 0 with Radio軽い建物 selected.
        maincad.Radio軽い建物.Checked = True
        YaneSyurui = 0
        YaneSyuruiKaju = 0

        maincad.Radio平家建.Checked = True
        ' Kaidate = 0 goes with Radio平家建, and it is the single-storey default behind the floor 1
        ' "1.00" shown above.
        Kaidate = 0

        maincad.Check非木造割増.Checked = False

        maincad.Radio偏心３０.Checked = True
        ' The 30 radio stands for a ratio of 0.3.
        KyoyoHensinRitu = 0.3

        maincad.Radio地域係数10.Checked = True
        ' This is the same factor that the required-strength label further down shows as "1.0".
        JisinTiikiKeisu = 1

        ' Kouzoutai is given the Single literal 1.0F, paired with Radio構造体分類3.
        maincad.Radio構造体分類3.Checked = True
        Kouzoutai = 1.0F

        '雪庇
        maincad.Radio積雪一般.Checked = True
        ' Group最深積雪量 is disabled while Radio積雪一般 is selected.
        maincad.Group最深積雪量.Enabled = False

        maincad.Radio必耐略算偏心.Checked = True
        ' TairyokuKeisan is set to 2 together with Radio必耐略算偏心.
        TairyokuKeisan = 2

        maincad.Check４ｍ吹抜.Checked = False
        WYukaSiyoHukinuke = False

        ' Radio必要耐力切上 and HituyouTairyokuChk = True are set as a pair, and Button評点再計算 is left
        ' enabled.
        maincad.Radio必要耐力切上.Checked = True
        HituyouTairyokuChk = True
        maincad.Button評点再計算.Enabled = True


        ' Every 評 result label for floors 1–3 is blanked, seven per direction per floor, 42 in
        ' all. The six 判定 labels then get the standard Control back colour.
        maincad.Label評1階XP.Text = ""
        maincad.Label評1階XE.Text = ""
        maincad.Label評1階XD.Text = ""
        maincad.Label評1階XPd.Text = ""
        maincad.Label評1階XQr.Text = ""
        maincad.Label評1階X点.Text = ""
        maincad.Label評1階X判定.Text = ""
        maincad.Label評1階YP.Text = ""
        maincad.Label評1階YE.Text = ""
        maincad.Label評1階YD.Text = ""
        maincad.Label評1階YPd.Text = ""
        maincad.Label評1階YQr.Text = ""
        maincad.Label評1階Y点.Text = ""
        maincad.Label評1階Y判定.Text = ""

        maincad.Label評2階XP.Text = ""
        maincad.Label評2階XE.Text = ""
        maincad.Label評2階XD.Text = ""
        maincad.Label評2階XPd.Text = ""
        maincad.Label評2階XQr.Text = ""
        maincad.Label評2階X点.Text = ""
        maincad.Label評2階X判定.Text = ""
        maincad.Label評2階YP.Text = ""
        maincad.Label評2階YE.Text = ""
        maincad.Label評2階YD.Text = ""
        maincad.Label評2階YPd.Text = ""
        maincad.Label評2階YQr.Text = ""
        maincad.Label評2階Y点.Text = ""
        maincad.Label評2階Y判定.Text = ""

        maincad.Label評3階XP.Text = ""
        maincad.Label評3階XE.Text = ""
        maincad.Label評3階XD.Text = ""
        maincad.Label評3階XPd.Text = ""
        maincad.Label評3階XQr.Text = ""
        maincad.Label評3階X点.Text = ""
        maincad.Label評3階X判定.Text = ""
        maincad.Label評3階YP.Text = ""
        maincad.Label評3階YE.Text = ""
        maincad.Label評3階YD.Text = ""
        maincad.Label評3階YPd.Text = ""
        maincad.Label評3階YQr.Text = ""
        maincad.Label評3階Y点.Text = ""
        maincad.Label評3階Y判定.Text = ""

        maincad.Label評1階X判定.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label評1階Y判定.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label評2階X判定.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label評2階Y判定.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label評3階X判定.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label評3階Y判定.BackColor = Color.FromKnownColor(KnownColor.Control)

        '耐震性能の標準　精密診断
        maincad.Label精評1階XQw.Text = ""
        maincad.Label精評1階XFs.Text = ""
        maincad.Label精評1階XFep.Text = ""
        maincad.Label精評1階XFef.Text = ""
        maincad.Label精評1階XQd.Text = ""
        maincad.Label精評1階X点.Text = ""
        maincad.Label精評1階X判定.Text = ""
        maincad.Label精評1階YQw.Text = ""
        maincad.Label精評1階YFs.Text = ""
        maincad.Label精評1階YFep.Text = ""
        maincad.Label精評1階YFef.Text = ""
        maincad.Label精評1階YQd.Text = ""
        maincad.Label精評1階Y点.Text = ""
        maincad.Label精評1階Y判定.Text = ""

        maincad.Label精評2階XQw.Text = ""
        maincad.Label精評2階XFs.Text = ""
        maincad.Label精評2階XFep.Text = ""
        maincad.Label精評2階XFef.Text = ""
        maincad.Label精評2階XQd.Text = ""
        maincad.Label精評2階X点.Text = ""
        maincad.Label精評2階X判定.Text = ""
        maincad.Label精評2階YQw.Text = ""
        maincad.Label精評2階YFs.Text = ""
        maincad.Label精評2階YFep.Text = ""
        maincad.Label精評2階YFef.Text = ""
        maincad.Label精評2階YQd.Text = ""
        maincad.Label精評2階Y点.Text = ""
        maincad.Label精評2階Y判定.Text = ""

        maincad.Label精評3階XQw.Text = ""
        maincad.Label精評3階XFs.Text = ""
        maincad.Label精評3階XFep.Text = ""
        maincad.Label精評3階XFef.Text = ""
        maincad.Label精評3階XQd.Text = ""
        maincad.Label精評3階X点.Text = ""
        maincad.Label精評3階X判定.Text = ""
        maincad.Label精評3階YQw.Text = ""
        maincad.Label精評3階YFs.Text = ""
        maincad.Label精評3階YFep.Text = ""
        maincad.Label精評3階YFef.Text = ""
        maincad.Label精評3階YQd.Text = ""
        maincad.Label精評3階Y点.Text = ""
        maincad.Label精評3階Y判定.Text = ""

        maincad.Label精評1階X判定.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label精評1階Y判定.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label精評2階X判定.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label精評2階Y判定.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label精評3階X判定.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label精評3階Y判定.BackColor = Color.FromKnownColor(KnownColor.Control)

        ' Label必耐地域 and Label必耐非木割 show one decimal place, while Label必耐軟弱地 shows two.
        maincad.Label必耐地域.Text = "1.0"
        maincad.Label必耐軟弱地.Text = "1.00"
        maincad.Label必耐非木割.Text = "1.0"

        ' The 床面, 必耐係, 積耐係, 形割 and Qr labels are blanked for all three floors, along with the
        ' eight coefficient labels Rf1, Rf2 and K1 to K6.
        maincad.Label必１階床面.Text = ""
        maincad.Label必１階必耐係.Text = ""
        maincad.Label必１階積耐係.Text = ""
        maincad.Label必１階形割.Text = ""
        maincad.Label必１階Qr.Text = ""

        maincad.Label必２階床面.Text = ""
        maincad.Label必２階必耐係.Text = ""
        maincad.Label必２階積耐係.Text = ""
        maincad.Label必２階形割.Text = ""
        maincad.Label必２階Qr.Text = ""

        maincad.Label必３階床面.Text = ""
        maincad.Label必３階必耐係.Text = ""
        maincad.Label必３階積耐係.Text = ""
        maincad.Label必３階形割.Text = ""
        maincad.Label必３階Qr.Text = ""

        maincad.Label必Rf1数値.Text = ""
        maincad.Label必Rf2数値.Text = ""
        maincad.Label必K1数値.Text = ""
        maincad.Label必K2数値.Text = ""
        maincad.Label必K3数値.Text = ""
        maincad.Label必K4数値.Text = ""
        maincad.Label必K5数値.Text = ""
        maincad.Label必K6数値.Text = ""

        '精密診断
        maincad.Label精必耐Z.Text = "1.0"
        maincad.Label精必耐Rt.Text = ""
        maincad.Label精必耐軟弱地.Text = "1.0"

        maincad.Label精必１階床面.Text = ""
        maincad.Label精必１階支重.Text = ""
        maincad.Label精必１階α.Text = ""
        maincad.Label精必１階Ａ.Text = ""
        maincad.Label精必１階Ｃ.Text = ""
        maincad.Label精必１階形割.Text = ""
        maincad.Label精必１階Qr.Text = ""

        maincad.Label精必２階床面.Text = ""
        maincad.Label精必２階支重.Text = ""
        maincad.Label精必２階α.Text = ""
        maincad.Label精必２階Ａ.Text = ""
        maincad.Label精必２階Ｃ.Text = ""
        maincad.Label精必２階形割.Text = ""
        maincad.Label精必２階Qr.Text = ""

        maincad.Label精必３階床面.Text = ""
        maincad.Label精必３階支重.Text = ""
        maincad.Label精必３階α.Text = ""
        maincad.Label精必３階Ａ.Text = ""
        maincad.Label精必３階Ｃ.Text = ""
        maincad.Label精必３階形割.Text = ""
        maincad.Label精必３階Qr.Text = ""

        ' Five 床倍率仕様 boxes and five 床倍率 boxes are emptied.
        maincad.Text床倍率仕様1.Text = ""
        maincad.Text床倍率仕様2.Text = ""
        maincad.Text床倍率仕様3.Text = ""
        maincad.Text床倍率仕様4.Text = ""
        maincad.Text床倍率仕様5.Text = ""
        maincad.Text床倍率1.Text = ""
        maincad.Text床倍率2.Text = ""
        maincad.Text床倍率3.Text = ""
        maincad.Text床倍率4.Text = ""
        maincad.Text床倍率5.Text = ""

        maincad.Label報告申込氏名.Text = ""
        maincad.Label報告申込住所.Text = ""
        maincad.Radio報告書１.Checked = True
        maincad.Button制震金具表示.Text = "制震金具表示"
        ' Panel5 is shown while Group制震金具 is hidden. The wall-attached inputs are then unticked,
        ' emptied and disabled, and Button制震壁付 is hidden.
        maincad.Panel5.Visible = True
        maincad.Group制震金具.Visible = False '制震補強　制震壁付
        maincad.Check制震壁付.Checked = False
        maincad.Combo制震壁付.Text = ""
        maincad.Text制震壁付.Text = ""
        maincad.Text制震壁付耐力.Text = ""
        maincad.Text制震壁付剛性.Text = ""
        maincad.Text制震壁付間隔.Text = ""

        maincad.Combo制震壁付.Enabled = False
        maincad.Text制震壁付.Enabled = False
        maincad.Text制震壁付耐力.Enabled = False
        maincad.Text制震壁付剛性.Enabled = False
        maincad.Text制震壁付間隔.Enabled = False
        maincad.Button制震壁付.Visible = False

        maincad.Label制震壁1.Enabled = False
        maincad.Label制震壁2.Enabled = False
        maincad.Label制震壁3.Enabled = False

        ' The 仕口 inputs get the same treatment: check cleared, three boxes emptied and disabled,
        ' and three labels disabled.
        maincad.Check制震仕口.Checked = False
        maincad.Text制震仕口.Text = ""
        maincad.Text制震仕口耐力.Text = ""
        maincad.Text制震仕口剛性.Text = ""

        maincad.Text制震仕口.Enabled = False
        maincad.Text制震仕口耐力.Enabled = False
        maincad.Text制震仕口剛性.Enabled = False

        maincad.Label制震仕1.Enabled = False
        maincad.Label制震仕2.Enabled = False
        maincad.Label制震仕3.Enabled = False

        ' Both 制震 radios are disabled without changing which one is checked.
        maincad.RadioButton制震壁.Enabled = False
        maincad.RadioButton制震金具.Enabled = False

        maincad.Button仕様複写.Enabled = False

        maincad.Button壁倍率算定.Enabled = False
        ' SaisyoChk is raised only while the degradation controls below are reset, then lowered
        ' again. After the sample load it is left True.
        SaisyoChk = True
        ' When both radios share a container, checking the second clears the first, so the
        ' 10-years-or-more option ends selected. The totals label shown at the end of the routine
        ' matches that choice.
        maincad.Radio劣化１０年未満.Checked = True 'DF  在不テスト
        maincad.Radio劣化１０年以上.Checked = True
        maincad.Check劣化点数１.Checked = False
        maincad.Check劣化点数２.Checked = False
        maincad.Check劣化点数３.Checked = False
        maincad.Check劣化点数４.Checked = False
        maincad.Check劣化点数５.Checked = False
        maincad.Check劣化点数６.Checked = False
        maincad.Check劣化点数７.Checked = False
        maincad.Check劣化点数８.Checked = False
        maincad.Check劣化点数９.Checked = False
        maincad.Check劣化点数１０.Checked = False
        maincad.Check劣化点数１１.Checked = False
        maincad.Check劣化点数１２.Checked = False
        maincad.Check劣化点数１３.Checked = False
        SaisyoChk = False

        maincad.Text地盤注意事項.Text = ""
        maincad.Text地形注意事項.Text = ""
        maincad.Text基礎注意事項.Text = ""

        ' Radio地盤良い, Radio地形平坦 and Radio基礎鉄筋１ become the default selections, after the three 注意事項
        ' boxes above are emptied.
        maincad.Radio地盤良い.Checked = True
        maincad.Radio地形平坦.Checked = True
        maincad.Radio基礎鉄筋１.Checked = True

        ' Seven 精密地盤, six 精密構面, four 精密横架材, five 屋根落下 and six 精密部位 check boxes are cleared over
        ' the next blocks.
        maincad.Check精密地盤１.Checked = False
        maincad.Check精密地盤２.Checked = False
        maincad.Check精密地盤３.Checked = False
        maincad.Check精密地盤４.Checked = False
        maincad.Check精密地盤５.Checked = False
        maincad.Check精密地盤６.Checked = False
        maincad.Check精密地盤７.Checked = False

        maincad.Check精密構面１.Checked = False
        maincad.Check精密構面２.Checked = False
        maincad.Check精密構面３.Checked = False
        maincad.Check精密構面４.Checked = False
        maincad.Check精密構面５.Checked = False
        maincad.Check精密構面６.Checked = False

        maincad.Check精密横架材１.Checked = False
        maincad.Check精密横架材２.Checked = False
        maincad.Check精密横架材３.Checked = False
        maincad.Check精密横架材４.Checked = False

        maincad.Check屋根落下棟瓦１.Checked = False
        maincad.Check屋根落下棟瓦２.Checked = False
        maincad.Check屋根落下平瓦１.Checked = False
        maincad.Check屋根落下平瓦２.Checked = False
        maincad.Check屋根落下平瓦３.Checked = False

        maincad.Check精密部位１.Checked = False
        maincad.Check精密部位２.Checked = False
        maincad.Check精密部位３.Checked = False
        maincad.Check精密部位４.Checked = False
        maincad.Check精密部位５.Checked = False
        maincad.Check精密部位６.Checked = False

        maincad.Radio基礎良い１.Checked = True
        maincad.Radio屋根落下該当無.Checked = True

        ' The two 独立柱 labels are blanked, and the nine 所見 boxes are emptied and then disabled.
        maincad.Label精密独立柱損傷.Text = ""
        maincad.Label精密独立柱総本数.Text = ""

        maincad.Text精密地盤所見.Text = ""
        maincad.Text精密構面所見.Text = ""
        maincad.Text精密横架材所見.Text = ""
        maincad.Text精密部位所見１.Text = ""
        maincad.Text精密部位所見２.Text = ""
        maincad.Text精密部位所見３.Text = ""
        maincad.Text精密部位所見４.Text = ""
        maincad.Text精密部位所見５.Text = ""
        maincad.Text精密部位所見６.Text = ""

        maincad.Text精密地盤所見.Enabled = False
        maincad.Text精密構面所見.Enabled = False
        maincad.Text精密横架材所見.Enabled = False
        maincad.Text精密部位所見１.Enabled = False
        maincad.Text精密部位所見２.Enabled = False
        maincad.Text精密部位所見３.Enabled = False
        maincad.Text精密部位所見４.Enabled = False
        maincad.Text精密部位所見５.Enabled = False
        maincad.Text精密部位所見６.Enabled = False

        ' The area fields are disabled before their ranges and values are reset below. Disabling a
        ' NumericUpDown does not stop code from setting its Value.
        maincad.Numeric１階床面積.Enabled = False
        maincad.Numeric２階床面積.Enabled = False
        maincad.Numeric３階床面積.Enabled = False

        maincad.Numeric１階小屋裏.Enabled = False
        maincad.Numeric２階小屋裏.Enabled = False
        maincad.Numeric３階小屋裏.Enabled = False


        maincad.Numeric１階ＢＡＬ.Enabled = False
        maincad.Numeric２階ＢＡＬ.Enabled = False
        maincad.Numeric１階ＯＨ.Enabled = False
        maincad.Numeric２階ＯＨ.Enabled = False
        maincad.Numeric１階ポーチ.Enabled = False
        maincad.Numeric２階吹抜.Enabled = False
        maincad.Numeric３階吹抜.Enabled = False
        maincad.Numeric２階考無床.Enabled = False
        maincad.Numeric３階考無床.Enabled = False
        maincad.Numeric１階考無置換床.Enabled = False
        maincad.Numeric２階考無置換床.Enabled = False

        ' CheckＤＦ床面積 is disabled before it is cleared, and ButtonＤＦ元 is disabled with it.
        maincad.CheckＤＦ床面積.Enabled = False


        maincad.CheckＤＦ床面積.Checked = False

        maincad.ButtonＤＦ元.Enabled = False

        ' All five 算定方法 labels are blanked.
        maincad.Label算定方法１.Text = ""
        maincad.Label算定方法２.Text = ""
        maincad.Label算定方法３.Text = ""
        maincad.Label算定方法４.Text = ""
        maincad.Label算定方法５.Text = ""

        maincad.Check考慮無床面有.Enabled = False

        ' NumericUpDown throws when Value falls outside Minimum..Maximum, so the range is set
        ' before Value. Each area field here accepts 0 to 1000.
        maincad.Numeric１階床面積.Maximum = 1000
        maincad.Numeric１階床面積.Minimum = 0
        maincad.Numeric１階床面積.Value = 0
        maincad.LabelＤＦ１階床面積.Text = ""

        maincad.Numeric１階小屋裏.Maximum = 1000
        maincad.Numeric１階小屋裏.Minimum = 0
        maincad.Numeric１階小屋裏.Value = 0
        maincad.LabelＤＦ１階小屋裏.Text = ""

        maincad.Numeric１階ＢＡＬ.Maximum = 1000
        maincad.Numeric１階ＢＡＬ.Minimum = 0
        maincad.Numeric１階ＢＡＬ.Value = 0
        maincad.LabelＤＦ１階ＢＡＬ.Text = ""

        maincad.Numeric１階ＯＨ.Maximum = 1000
        maincad.Numeric１階ＯＨ.Minimum = 0
        maincad.Numeric１階ＯＨ.Value = 0
        maincad.LabelＤＦ１階ＯＨ.Text = ""

        maincad.Numeric１階ポーチ.Maximum = 1000
        maincad.Numeric１階ポーチ.Minimum = 0
        maincad.Numeric１階ポーチ.Value = 0
        maincad.LabelＤＦ１階ポーチ.Text = ""

        maincad.Numeric１階考無置換床.Maximum = 1000
        maincad.Numeric１階考無置換床.Minimum = 0
        maincad.Numeric１階考無置換床.Value = 0
        maincad.LabelＤＦ１階考無置換床.Text = ""

        ' Label１階申請床 and its ＤＦ label have no NumericUpDown in this block and are only emptied;
        ' the same holds for floors 2 and 3.
        maincad.Label１階申請床.Text = ""
        maincad.LabelＤＦ１階申請床.Text = ""

        ' Floor 2 has seven area fields: floor 1's six without ポーチ, plus 吹抜 and 考無床.
        maincad.Numeric２階床面積.Maximum = 1000
        maincad.Numeric２階床面積.Minimum = 0
        maincad.Numeric２階床面積.Value = 0
        maincad.LabelＤＦ２階床面積.Text = ""

        maincad.Numeric２階小屋裏.Maximum = 1000
        maincad.Numeric２階小屋裏.Minimum = 0
        maincad.Numeric２階小屋裏.Value = 0
        maincad.LabelＤＦ２階小屋裏.Text = ""

        maincad.Numeric２階ＢＡＬ.Maximum = 1000
        maincad.Numeric２階ＢＡＬ.Minimum = 0
        maincad.Numeric２階ＢＡＬ.Value = 0
        maincad.LabelＤＦ２階ＢＡＬ.Text = ""

        maincad.Numeric２階ＯＨ.Maximum = 1000
        maincad.Numeric２階ＯＨ.Minimum = 0
        maincad.Numeric２階ＯＨ.Value = 0
        maincad.LabelＤＦ２階ＯＨ.Text = ""

        maincad.Numeric２階吹抜.Maximum = 1000
        maincad.Numeric２階吹抜.Minimum = 0
        maincad.Numeric２階吹抜.Value = 0
        maincad.LabelＤＦ２階吹抜.Text = ""

        maincad.Numeric２階考無床.Maximum = 1000
        maincad.Numeric２階考無床.Minimum = 0
        maincad.Numeric２階考無床.Value = 0
        maincad.LabelＤＦ２階考無床.Text = ""

        maincad.Numeric２階考無置換床.Maximum = 1000
        maincad.Numeric２階考無置換床.Minimum = 0
        maincad.Numeric２階考無置換床.Value = 0
        maincad.LabelＤＦ２階考無置換床.Text = ""

        maincad.Label２階申請床.Text = ""
        maincad.LabelＤＦ２階申請床.Text = ""

        ' Floor 3 gets four area fields, 床面積, 小屋裏, 吹抜 and 考無床, the same four disabled for it
        ' above.
        maincad.Numeric３階床面積.Maximum = 1000
        maincad.Numeric３階床面積.Minimum = 0
        maincad.Numeric３階床面積.Value = 0
        maincad.LabelＤＦ３階床面積.Text = ""

        maincad.Numeric３階小屋裏.Maximum = 1000
        maincad.Numeric３階小屋裏.Minimum = 0
        maincad.Numeric３階小屋裏.Value = 0
        maincad.LabelＤＦ３階小屋裏.Text = ""

        maincad.Numeric３階吹抜.Maximum = 1000
        maincad.Numeric３階吹抜.Minimum = 0
        maincad.Numeric３階吹抜.Value = 0
        maincad.LabelＤＦ３階吹抜.Text = ""

        maincad.Numeric３階考無床.Maximum = 1000
        maincad.Numeric３階考無床.Minimum = 0
        maincad.Numeric３階考無床.Value = 0
        maincad.LabelＤＦ３階考無床.Text = ""

        maincad.Label３階申請床.Text = ""
        maincad.LabelＤＦ３階申請床.Text = ""

        ' Both Tyoku flags are lowered with CheckＤＦ壁率比面積, and all four 壁率比面積 groups are disabled.
        TyokuYukaMensekiChk = False
        TyokuKaberituMensekiChk = False
        maincad.CheckＤＦ壁率比面積.Checked = False
        maincad.Group壁率比面積.Enabled = False
        maincad.Group壁率比面積１階.Enabled = False
        maincad.Group壁率比面積２階.Enabled = False
        maincad.Group壁率比面積３階.Enabled = False

        ' Twelve NumericUpDown and twelve Label controls, four sides for each of three floors, get
        ' the standard Control back colour.
        maincad.Numeric１階壁率面積上.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Numeric１階壁率面積下.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Numeric１階壁率面積左.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Numeric１階壁率面積右.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Numeric２階壁率面積上.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Numeric２階壁率面積下.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Numeric２階壁率面積左.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Numeric２階壁率面積右.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Numeric３階壁率面積上.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Numeric３階壁率面積下.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Numeric３階壁率面積左.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Numeric３階壁率面積右.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label１階壁率面積上.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label１階壁率面積下.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label１階壁率面積左.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label１階壁率面積右.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label２階壁率面積上.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label２階壁率面積下.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label２階壁率面積左.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label２階壁率面積右.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label３階壁率面積上.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label３階壁率面積下.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label３階壁率面積左.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label３階壁率面積右.BackColor = Color.FromKnownColor(KnownColor.Control)
        ' Only Minimum is set for these fields. Setting Value = 0 below relies on each control's
        ' existing Maximum being at least 0.
        maincad.Numeric１階壁率面積上.Minimum = 0
        maincad.Numeric１階壁率面積下.Minimum = 0
        maincad.Numeric１階壁率面積左.Minimum = 0
        maincad.Numeric１階壁率面積右.Minimum = 0
        maincad.Numeric２階壁率面積上.Minimum = 0
        maincad.Numeric２階壁率面積下.Minimum = 0
        maincad.Numeric２階壁率面積左.Minimum = 0
        maincad.Numeric２階壁率面積右.Minimum = 0
        maincad.Numeric３階壁率面積上.Minimum = 0
        maincad.Numeric３階壁率面積下.Minimum = 0
        maincad.Numeric３階壁率面積左.Minimum = 0
        maincad.Numeric３階壁率面積右.Minimum = 0
        maincad.Numeric１階壁率面積上.Value = 0
        maincad.Numeric１階壁率面積下.Value = 0
        maincad.Numeric１階壁率面積左.Value = 0
        maincad.Numeric１階壁率面積右.Value = 0
        maincad.Numeric２階壁率面積上.Value = 0
        maincad.Numeric２階壁率面積下.Value = 0
        maincad.Numeric２階壁率面積左.Value = 0
        maincad.Numeric２階壁率面積右.Value = 0
        maincad.Numeric３階壁率面積上.Value = 0
        maincad.Numeric３階壁率面積下.Value = 0
        maincad.Numeric３階壁率面積左.Value = 0
        maincad.Numeric３階壁率面積右.Value = 0
        ' The twelve matching labels are emptied after their fields reach zero.
        maincad.Label１階壁率面積上.Text = ""
        maincad.Label１階壁率面積下.Text = ""
        maincad.Label１階壁率面積左.Text = ""
        maincad.Label１階壁率面積右.Text = ""
        maincad.Label２階壁率面積上.Text = ""
        maincad.Label２階壁率面積下.Text = ""
        maincad.Label２階壁率面積左.Text = ""
        maincad.Label２階壁率面積右.Text = ""
        maincad.Label３階壁率面積上.Text = ""
        maincad.Label３階壁率面積下.Text = ""
        maincad.Label３階壁率面積左.Text = ""
        maincad.Label３階壁率面積右.Text = ""
        ' All four slots, indices 0–3, are cleared for every area total.
        For a = 0 To 3
            '20091118 追加修正
            '短期入力で使用する総量計算
            TyokuYukaMenseki(a) = 0
            TyokuBalMenseki(a) = 0
            TyokuKoyaMenseki(a) = 0
            TyokuOHMenseki(a) = 0
            TyokuPochMenseki(a) = 0
            TyokuHukiMenseki(a) = 0
            TyokuKoryoMenseki(a) = 0
            TyokuKoryoHoseiMenseki(a) = 0
            TyokuSinseiMenseki(a) = 0
            SumYukaMensekiB(a) = 0.0F
            SumHukiMenseki(a) = 0.0F
            SumBalMenseki(a) = 0.0F
            SumOHMenseki(a) = 0.0F
            SumPochMenseki(a) = 0.0F
            SumKoyauraMenseki(a) = 0.0F
            SumKoyauraSakujoMenseki(a) = 0.0F
            SumKoryoMenseki(a) = 0.0F
            SumKoryoHoseiMenseki(a) = 0.0F
            SumSinseiMenseki(a) = 0.0F
            ' SumYukaMenseki and SumYukaMensekiB are separate arrays, both zeroed over the same
            ' four indices.
            SumYukaMenseki(a) = 0
        Next
        '20091118　ここまで修正

        maincad.Label支持１階面1.Text = ""
        ' Sixteen 支持 labels are blanked, four each for the 1階面 row and the 1, 2 and 3 層面 rows.
        maincad.Label支持１階面2.Text = ""
        maincad.Label支持１階面3.Text = ""
        maincad.Label支持１階面4.Text = ""
        maincad.Label支持１層面1.Text = ""
        maincad.Label支持１層面2.Text = ""
        maincad.Label支持１層面3.Text = ""
        maincad.Label支持１層面4.Text = ""
        maincad.Label支持２層面1.Text = ""
        maincad.Label支持２層面2.Text = ""
        maincad.Label支持２層面3.Text = ""
        maincad.Label支持２層面4.Text = ""
        maincad.Label支持３層面1.Text = ""
        maincad.Label支持３層面2.Text = ""
        maincad.Label支持３層面3.Text = ""
        maincad.Label支持３層面4.Text = ""

        ' Komoku has 20 entries, 0–19, all emptied; the array must hold at least that many or the
        ' loop throws.
        For a = 0 To 19
            Komoku(a) = ""
        Next

        ' The 設計 and 建物仕様 boxes and the four 焼津相談士 boxes are emptied, and KakuMensekiKeisan is
        ' lowered after them.
        maincad.Text設計郵便.Text = ""
        maincad.Text設計住所１.Text = ""
        maincad.Text設計事名１.Text = ""
        maincad.Text設計氏名.Text = ""
        maincad.Text設計電話.Text = ""
        maincad.Text設計事登録.Text = ""
        maincad.Text設計資格.Text = ""
        maincad.Text設計住所２.Text = ""
        maincad.Text設計事名２.Text = ""
        maincad.Text建物仕様屋根.Text = ""
        maincad.Text建物仕様外壁.Text = ""
        maincad.Text焼津相談士１.Text = ""
        maincad.Text焼津相談士２.Text = ""
        maincad.Text焼津相談士３.Text = ""
        maincad.Text焼津相談士４.Text = ""
        KakuMensekiKeisan = False

        ' Check精層面直入 is cleared, and the sixteen 面直 boxes further down are emptied and disabled to
        ' match, with their sixteen labels blanked.
        maincad.Check精層面直入.Checked = False '直入力にする
        ' Each floor has seven 精荷設 text boxes but only five 精荷設 labels.
        maincad.Text精荷設１階１.Text = ""
        maincad.Text精荷設１階２.Text = ""
        maincad.Text精荷設１階３.Text = ""
        maincad.Text精荷設１階４.Text = ""
        maincad.Text精荷設１階５.Text = ""
        maincad.Text精荷設１階６.Text = ""
        maincad.Text精荷設１階７.Text = ""

        maincad.Text精荷設２階１.Text = ""
        maincad.Text精荷設２階２.Text = ""
        maincad.Text精荷設２階３.Text = ""
        maincad.Text精荷設２階４.Text = ""
        maincad.Text精荷設２階５.Text = ""
        maincad.Text精荷設２階６.Text = ""
        maincad.Text精荷設２階７.Text = ""

        maincad.Text精荷設３階１.Text = ""
        maincad.Text精荷設３階２.Text = ""
        maincad.Text精荷設３階３.Text = ""
        maincad.Text精荷設３階４.Text = ""
        maincad.Text精荷設３階５.Text = ""
        maincad.Text精荷設３階６.Text = ""
        maincad.Text精荷設３階７.Text = ""

        maincad.Label精荷設１階１.Text = ""
        maincad.Label精荷設１階２.Text = ""
        maincad.Label精荷設１階３.Text = ""
        maincad.Label精荷設１階４.Text = ""
        maincad.Label精荷設１階５.Text = ""
        maincad.Label精荷設２階１.Text = ""
        maincad.Label精荷設２階２.Text = ""
        maincad.Label精荷設２階３.Text = ""
        maincad.Label精荷設２階４.Text = ""
        maincad.Label精荷設２階５.Text = ""
        maincad.Label精荷設３階１.Text = ""
        maincad.Label精荷設３階２.Text = ""
        maincad.Label精荷設３階３.Text = ""
        maincad.Label精荷設３階４.Text = ""
        maincad.Label精荷設３階５.Text = ""

        maincad.Text精１階面直１.Text = ""
        maincad.Text精１階面直２.Text = ""
        maincad.Text精１階面直３.Text = ""
        maincad.Text精１階面直４.Text = ""
        maincad.Text精１層面直１.Text = ""
        maincad.Text精１層面直２.Text = ""
        maincad.Text精１層面直３.Text = ""
        maincad.Text精１層面直４.Text = ""
        maincad.Text精２層面直１.Text = ""
        maincad.Text精２層面直２.Text = ""
        maincad.Text精２層面直３.Text = ""
        maincad.Text精２層面直４.Text = ""
        maincad.Text精３層面直１.Text = ""
        maincad.Text精３層面直２.Text = ""
        maincad.Text精３層面直３.Text = ""
        maincad.Text精３層面直４.Text = ""

        maincad.Text精１階面直１.Enabled = False
        maincad.Text精１階面直２.Enabled = False
        maincad.Text精１階面直３.Enabled = False
        maincad.Text精１階面直４.Enabled = False
        maincad.Text精１層面直１.Enabled = False
        maincad.Text精１層面直２.Enabled = False
        maincad.Text精１層面直３.Enabled = False
        maincad.Text精１層面直４.Enabled = False
        maincad.Text精２層面直１.Enabled = False
        maincad.Text精２層面直２.Enabled = False
        maincad.Text精２層面直３.Enabled = False
        maincad.Text精２層面直４.Enabled = False
        maincad.Text精３層面直１.Enabled = False
        maincad.Text精３層面直２.Enabled = False
        maincad.Text精３層面直３.Enabled = False
        maincad.Text精３層面直４.Enabled = False

        maincad.Label精１階面直１.Text = ""
        maincad.Label精１階面直２.Text = ""
        maincad.Label精１階面直３.Text = ""
        maincad.Label精１階面直４.Text = ""
        maincad.Label精１層面直１.Text = ""
        maincad.Label精１層面直２.Text = ""
        maincad.Label精１層面直３.Text = ""
        maincad.Label精１層面直４.Text = ""
        maincad.Label精２層面直１.Text = ""
        maincad.Label精２層面直２.Text = ""
        maincad.Label精２層面直３.Text = ""
        maincad.Label精２層面直４.Text = ""
        maincad.Label精３層面直１.Text = ""
        maincad.Label精３層面直２.Text = ""
        maincad.Label精３層面直３.Text = ""
        maincad.Label精３層面直４.Text = ""

        maincad.Text精密荷せん断.Text = ""
        maincad.Text精密１階高.Text = ""
        maincad.Text精密２階高.Text = ""
        maincad.Text精密３階高.Text = ""
        maincad.Text精密２階剛Ｘ.Text = ""
        maincad.Text精密２階剛Ｙ.Text = ""
        maincad.Text精密３階剛Ｘ.Text = ""
        maincad.Text精密３階剛Ｙ.Text = ""
        ' Only the floor 2 and floor 3 剛 boxes are disabled; the height and 荷せん断 boxes are emptied
        ' but keep their Enabled state.
        maincad.Text精密２階剛Ｘ.Enabled = False
        maincad.Text精密２階剛Ｙ.Enabled = False
        maincad.Text精密３階剛Ｘ.Enabled = False
        maincad.Text精密３階剛Ｙ.Enabled = False
        maincad.Label精密建物仕.Text = ""
        maincad.Label精密設定荷.Text = ""


        For a = 0 To 47
            ' Sekoreikaju holds 48 entries, 0–47, all emptied, and SaikoTakasa and SonotaTrykChk
            ' are reset right after it.
            Sekoreikaju(a) = ""
        Next
        SaikoTakasa = 0
        maincad.Radioその他耐力算定1.Checked = True
        SonotaTrykChk = True

        ' Group無開口壁率 and its three labels are disabled.
        maincad.Group無開口壁率.Enabled = False
        maincad.Label267.Enabled = False
        maincad.Label268.Enabled = False
        maincad.Label269.Enabled = False
        ' The X and Y 無開 rows hold three values each for 建長, 壁長 and αw, eighteen controls in all,
        ' every one emptied.
        maincad.Text無開建長X1.Text = ""
        maincad.Text無開建長X2.Text = ""
        maincad.Text無開建長X3.Text = ""
        maincad.Text無開壁長X1.Text = ""
        maincad.Text無開壁長X2.Text = ""
        maincad.Text無開壁長X3.Text = ""
        maincad.Labelαwx1.Text = ""
        maincad.Labelαwx2.Text = ""
        maincad.Labelαwx3.Text = ""

        maincad.Text無開建長Y1.Text = ""
        maincad.Text無開建長Y2.Text = ""
        maincad.Text無開建長Y3.Text = ""
        maincad.Text無開壁長Y1.Text = ""
        maincad.Text無開壁長Y2.Text = ""
        maincad.Text無開壁長Y3.Text = ""
        maincad.Labelαwy1.Text = ""
        maincad.Labelαwy2.Text = ""
        maincad.Labelαwy3.Text = ""
        maincad.Panel筋かい表.Visible = False
        ' KataSujiHonsu(0–3) are zeroed as Panel筋かい表 is hidden.
        KataSujiHonsu(0) = 0
        KataSujiHonsu(1) = 0
        KataSujiHonsu(2) = 0
        KataSujiHonsu(3) = 0
        ' Panel属性移動 is hidden and both offset boxes emptied; the 耐震Converter panel below gets the
        ' same treatment.
        maincad.Panel属性移動.Visible = False
        maincad.Text属性移動Ｘ.Text = ""
        maincad.Text属性移動Ｙ.Text = ""
        maincad.Panel耐震Converter.Visible = False
        maincad.Combo耐震Ｃｏｎ１.Text = ""
        maincad.Combo耐震Ｃｏｎ２.Text = ""
        maincad.Combo耐震Ｃｏｎ３.Text = ""
        maincad.Label耐震Ｃｏｎ１.Text = ""
        maincad.Label耐震Ｃｏｎ２.Text = ""
        maincad.Label耐震Ｃｏｎ３.Text = ""
        maincad.Label耐震Ｃｏｎ合計.Text = ""
        ' Both input radios are disabled for a new project.
        maincad.RadioButton通り芯入力.Enabled = False
        maincad.RadioButton梁入力.Enabled = False

        '20110619
        If KankyoSettei(271) = "True" Then
            TSBairitudataChk = True
        Else
            TSBairitudataChk = False
        End If
        ' Val reads the leading number of the text and gives 0 when there is none. For example,
        ' "12a" gives 12 and "" gives 0.
        TSdataChk1 = Val(KankyoSettei(272))
        TSdataChk2 = Val(KankyoSettei(273))
        '耐震壁に継手と差し筋のデフォルト
        DFTSBairitudataChk = TSBairitudataChk
        DFTSdataChk1 = TSdataChk1
        DFTSdataChk2 = TSdataChk2
        ' TSdataChk3 is not read from KankyoSettei in this routine, so its default copies whatever
        ' value it already holds.
        DFTSdataChk3 = TSdataChk3

        'Ｌ１１０使用コントロール
        If KankyoSettei(280) = "True" Then
            L1HasiraCHK = True
        Else
            L1HasiraCHK = False
        End If
        ' The L110 and L112 menu items are checked as an exclusive pair driven by the one setting.
        If L1HasiraCHK = True Then
            maincad.Ｌ１１０ToolStripMenuItem.Checked = True
            maincad.Ｌ１１２ToolStripMenuItem.Checked = False
        Else
            maincad.Ｌ１１０ToolStripMenuItem.Checked = False
            maincad.Ｌ１１２ToolStripMenuItem.Checked = True
        End If

        ' Settings 283, 284 and 290 follow the same exact-text rule, so any text but "True" gives
        ' False.
        If KankyoSettei(283) = "True" Then
            NSUJIKAICHK = True
        Else
            NSUJIKAICHK = False
        End If

        If KankyoSettei(284) = "True" Then
            TantyuKeisanCHK = True
        Else
            TantyuKeisanCHK = False
        End If

        If KankyoSettei(290) = "True" Then
            RekkaTeigenChk = True
        Else
            RekkaTeigenChk = False
        End If

        '20101014 NO31がい用リストの標準設定
        If KankyoSettei(291) = "False" Then
            Jusoku31Chk = False
        Else
            Jusoku31Chk = True
        End If

        '20101022 仮金物管理
        KanaKanriCHK = True

        ' Kanamono(n) reads setting 252 + n. For example, Kanamono(0) is setting 252 and
        ' Kanamono(10) is setting 262.
        Kanamono(0) = KankyoSettei(252)
        Kanamono(1) = KankyoSettei(253)
        Kanamono(2) = KankyoSettei(254)
        Kanamono(3) = KankyoSettei(255)
        Kanamono(4) = KankyoSettei(256)
        Kanamono(5) = KankyoSettei(257)
        Kanamono(6) = KankyoSettei(258)
        Kanamono(7) = KankyoSettei(259)
        Kanamono(8) = KankyoSettei(260)
        Kanamono(9) = KankyoSettei(261)
        Kanamono(10) = KankyoSettei(262)
        '-----------------------------------------
        If KanaKanriCHK = True Then
            ' With KanaKanriCHK set True just above, row 0 of KanaITIRAN is filled with fixed
            ' labels in columns 0–10, eleven in all.
            KanaITIRAN(0, 0) = "(い)"
            KanaITIRAN(0, 1) = "(ろ)"
            KanaITIRAN(0, 2) = "(は)"
            KanaITIRAN(0, 3) = "(に)"
            KanaITIRAN(0, 4) = "(ほ)"
            KanaITIRAN(0, 5) = "(へ)"
            KanaITIRAN(0, 6) = "(と)"
            KanaITIRAN(0, 7) = "(ち)"
            KanaITIRAN(0, 8) = "(り)"
            KanaITIRAN(0, 9) = "(ぬ)"
            KanaITIRAN(0, 10) = "???"
        ElseIf KanaKanriCHK = False Then
            For a = 0 To 10
                KanaITIRAN(0, a) = KanaITIRAN(3, a)
            Next
        End If

        '補助線関係
        XJikumei = Val(KankyoSettei(300))
        YJikumei = Val(KankyoSettei(301)) '補助線
        SinGenten = Val(KankyoSettei(302)) '補助線
        KaisyuHyojiNO = Val(KankyoSettei(315))

        ' Nothing used as an Integer index converts to 0, so this writes element 0. Settings
        ' 304–309 fill indices 0–5.
        HDhyojiChk(Nothing) = KankyoSettei(304)
        HDhyojiChk(1) = KankyoSettei(305)
        HDhyojiChk(2) = KankyoSettei(306)
        HDhyojiChk(3) = KankyoSettei(307)
        HDhyojiChk(4) = KankyoSettei(308)
        HDhyojiChk(5) = KankyoSettei(309)
        '寸法グリッドの設定
        DfGRID = DfGRIDReg
        ' The text box shows the value DfGRID has just taken from DfGRIDReg.
        maincad.Text１間寸法.Text = DfGRID
        '劣化点数初期設定
        SyokiGoseiTeigen(Nothing, 2) = Val(KankyoSettei(140))
        SyokiGoseiTeigen(Nothing, 3) = Val(KankyoSettei(141))
        SyokiGoseiTeigen(1, 2) = Val(KankyoSettei(142))
        SyokiGoseiTeigen(1, 3) = Val(KankyoSettei(143))
        ' Setting 144 is not read: rows 0 and 1 take settings 140–143 and rows 2 and 3 take
        ' 145–148. For example, row 3, column 3 comes from setting 148.
        SyokiGoseiTeigen(2, 2) = Val(KankyoSettei(145))
        SyokiGoseiTeigen(2, 3) = Val(KankyoSettei(146))
        SyokiGoseiTeigen(3, 2) = Val(KankyoSettei(147))
        SyokiGoseiTeigen(3, 3) = Val(KankyoSettei(148))

        JokaiChk1 = False   'C##

        '階数選択ラジオボタン
        maincad.Radio建物階数.Checked = True        '1=一般1 , 2=精密選択
        ' Kaisu = 1 goes with Radio建物階数 and is a separate variable from Kaidate, which was set to
        ' 0 with Radio平家建.
        Kaisu = 1

        '全てのデータをクリアする
        'データワークテーブル
        maincad.LabelＸ座標.Text = "0"
        ' These coordinate and 壁量 labels show "0" rather than empty text.
        maincad.LabelＹ座標.Text = "0"

        maincad.LabelＸ座標D.Text = "0"
        maincad.LabelＹ座標D.Text = "0"

        maincad.Label壁量Ｘ.Text = "0"
        maincad.Label壁量Ｙ.Text = "0"

        ' Same inclusive bounds: 1001 rows by 39 columns of CAD data are zeroed.
        For a = 0 To 1000
            For b = 0 To 38
                CadData(a, b) = 0
            Next
        Next

        ' With inclusive bounds, KyokaiData is cleared over 5 × 5, JusokuData over 201 × 11,
        ' SinData over 101 × 19 and NanameSinData over 21 × 10. Each array must be at least that
        ' size.
        For a = 0 To 4
            For b = 0 To 4
                KyokaiData(a, b) = 0        '境界線データー
            Next
        Next

        For a = 0 To 200
            For b = 0 To 10
                JusokuData(a, b) = 0        '寸法データー
            Next
        Next

        For a = 0 To 100
            For b = 0 To 18
                SinData(a, b) = 0           '通り芯データ
            Next
        Next

        For a = 0 To 20
            For b = 0 To 9
                NanameSinData(a, b) = 0           '自由軸データ
            Next
        Next

        ' Each of the nine tables is reset to empty text over 53 × 53 cells.
        For a = 0 To 52
            For b = 0 To 52
                SetugoKekka1(a, b) = ""
                SetugoKekka2(a, b) = ""
                Hyo3Kekka1(a, b) = ""
                Hyo3Kekka2(a, b) = ""
                ToshiHasira(a, b) = ""
                SumiHashira1(a, b) = ""
                SumiHashira2(a, b) = ""
                SetugoSiyo1(a, b) = ""
                SetugoSiyo2(a, b) = ""
            Next
        Next

        '壁修耐改修(通過率1.0以下の簡易精密診断) 
        maincad.GroupBox37.Visible = False
        ' Panel壁仕様変更表 is set to a fixed width of 611 pixels while GroupBox37 is hidden, and the
        ' eight 修 labels are blanked.
        maincad.Panel壁仕様変更表.Width = 611
        maincad.Label修耐1.Text = ""
        maincad.Label修耐2.Text = ""
        maincad.Label修耐3.Text = ""
        maincad.Label修耐4.Text = ""
        maincad.Label修剛1.Text = ""
        maincad.Label修剛2.Text = ""
        maincad.Label修剛3.Text = ""
        maincad.Label修剛4.Text = ""

        '処理途中状態
        bbChk = 0

        ' Indices 1–3 are reset, and index 0 is left as it was.
        For a = 1 To 3
            SaisyoHyoji(a) = False
            SaisyoHyoji1(a) = False
        Next
        '数値入力補助動作データー
        For a = 0 To 22
            ' Everything is zeroed first so the specific defaults set after the loop win. Keep the
            ' loop ahead of them.
            SutiNyurokuData(a) = 0
        Next
        ' After the loop, elements 1, 2 and 5 hold 3, 1 and 100, element 9 holds empty text, and
        ' every other element from 0 to 22 holds 0.
        SutiNyurokuData(1) = 3
        SutiNyurokuData(2) = 1
        SutiNyurokuData(9) = ""
        SutiNyurokuData(5) = 100
        SutiNyurokuData(16) = 0

        ' Entries 0–500 are emptied, then entries 140–251 (112 of them) are set to "0". The second
        ' loop must stay after the first.
        For a = 0 To 500
            EhimeSyosiki(a) = ""
        Next
        For a = 140 To 251
            EhimeSyosiki(a) = "0"
        Next

        ' All snow values start at 0 except SekisetuJisin, which starts at 0.35.
        SekisetuHukasa = 0
        SekisetuTuika = 0
        SekisetuTaniJ = 0
        SekisetuYane = 0
        SekisetuNoki = 0
        SekisetuJisin = 0.35

        ' These three flags are lowered so the new project starts unsaved and without a completed
        ' overview setup.
        DataSeiriChk = False
        HozonCHK = False
        GaiyoSetteiCHK = False
        '20100713
        FromLoadChk = False '    From_Load起動時に仕様入力にする
        KabeSiyoHyoji = 0
        '20100729
        For a = 1 To 3
            '壁仕様変更チェック用　カウント用　(1=標準 , 2=改修)
            KabeSiyoHenkoChk(a) = WWSetugoNo(a)
        Next
        ' KisoSiyoHenkoChk = 1 goes with the label text 基礎 Ⅰ.
        KisoSiyoHenkoChk = 1
        maincad.Label基礎仕様DF.Text = "基礎 Ⅰ"
        KaisyuHyojiChk = False

        ' JikuHyoji starts at 4, set just before Saisyo1Chk is lowered.
        JikuHyoji = 4
        ' Lowered before the sample load, so the load runs with Saisyo1Chk False.
        Saisyo1Chk = False

        ' These prompts describe the default mode set above: rectangle floor input with the grid
        ' split in two.
        maincad.ToolStripStatusLabel1.Text = "　四角の始点を左クリック"
        maincad.ToolStripStatusLabel2.Text = "床入力"
        maincad.ToolStripStatusLabel3.Text = "四角床"
        maincad.ToolStripStatusLabel4.Text = "グリッド２分割"

        ' Shown again only now, after every field has been reset and just before the sample load.
        maincad.Panel設計概要.Visible = True
        サンプルファイル読込()
        ' Re-applied after the sample load. Here PTypeChk = 2 or 10 disables detailed diagnosis,
        ' and the floor-rigidity option keeps the visibility set earlier in the routine.
        If PTypeChk = 2 Or PTypeChk = 10 Then
            maincad.Radio精密診断.Enabled = False
        Else
            ' Whatever the sample load left in Radio精密診断.Enabled is overwritten by this choice.
            maincad.Radio精密診断.Enabled = True
        End If

        ' Group精密Box is hidden only after the sample load, so it ends hidden whatever the load
        ' did.
        maincad.Group精密Box.Visible = False
        SaisyoChk = True
        ' The visible total is the one for the 10-years-or-more radio left selected in the
        ' degradation reset.
        maincad.Label劣化１０未満計.Visible = False
        maincad.Label劣化１０以上計.Visible = True
        ' RadioButton補助線 and RadioButton三角編集 are enabled only after the sample load.
        maincad.RadioButton補助線.Enabled = True
        maincad.RadioButton三角編集.Enabled = True

        ' GRIDONCHK is not reset here, so the grid menu keeps its previous state.
        If GRIDONCHK = True Then
            maincad.グリッド表示ToolStripMenuItem.Checked = True
        Else
            maincad.グリッド表示ToolStripMenuItem.Checked = False
        End If
    End Sub
    '#####################################################################################################################################

End Module
