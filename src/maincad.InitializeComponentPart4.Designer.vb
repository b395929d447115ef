Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(maincad))
        Me.斜め壁削除ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.誤差50mm未満ToolStripMenuItem, Me.誤差100mm未満ToolStripMenuItem})
        Me.斜め壁削除ToolStripMenuItem.Name = "斜め壁削除ToolStripMenuItem"
        Me.斜め壁削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.斜め壁削除ToolStripMenuItem.Text = "斜め壁削除"
        '
        '誤差50mm未満ToolStripMenuItem
        '
        Me.誤差50mm未満ToolStripMenuItem.Name = "誤差50mm未満ToolStripMenuItem"
        Me.誤差50mm未満ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.誤差50mm未満ToolStripMenuItem.Tag = "1"
        Me.誤差50mm未満ToolStripMenuItem.Text = "誤差50mm未満"
        '
        '誤差100mm未満ToolStripMenuItem
        '
        Me.誤差100mm未満ToolStripMenuItem.Name = "誤差100mm未満ToolStripMenuItem"
        Me.誤差100mm未満ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.誤差100mm未満ToolStripMenuItem.Tag = "2"
        Me.誤差100mm未満ToolStripMenuItem.Text = "誤差100mm未満"
        '
        '単柱全削除ToolStripMenuItem
        '
        Me.単柱全削除ToolStripMenuItem.Name = "単柱全削除ToolStripMenuItem"
        Me.単柱全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.単柱全削除ToolStripMenuItem.Tag = "1"
        Me.単柱全削除ToolStripMenuItem.Text = "単柱全削除"
        '
        '通し柱全削除ToolStripMenuItem
        '
        Me.通し柱全削除ToolStripMenuItem.Name = "通し柱全削除ToolStripMenuItem"
        Me.通し柱全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.通し柱全削除ToolStripMenuItem.Tag = "2"
        Me.通し柱全削除ToolStripMenuItem.Text = "通し柱全削除"
        '
        '出隅柱全削除ToolStripMenuItem
        '
        Me.出隅柱全削除ToolStripMenuItem.Name = "出隅柱全削除ToolStripMenuItem"
        Me.出隅柱全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.出隅柱全削除ToolStripMenuItem.Tag = "3"
        Me.出隅柱全削除ToolStripMenuItem.Text = "出隅柱全削除"
        '
        '垂壁全削除ToolStripMenuItem
        '
        Me.垂壁全削除ToolStripMenuItem.Name = "垂壁全削除ToolStripMenuItem"
        Me.垂壁全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.垂壁全削除ToolStripMenuItem.Text = "腰壁・垂れ壁全削除"
        '
        '梁全削除ToolStripMenuItem
        '
        Me.梁全削除ToolStripMenuItem.Name = "梁全削除ToolStripMenuItem"
        Me.梁全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.梁全削除ToolStripMenuItem.Text = "梁全削除"
        '
        '床剛性全削除ToolStripMenuItem
        '
        Me.床剛性全削除ToolStripMenuItem.Name = "床剛性全削除ToolStripMenuItem"
        Me.床剛性全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.床剛性全削除ToolStripMenuItem.Tag = "1"
        Me.床剛性全削除ToolStripMenuItem.Text = "床剛性全削除"
        '
        '火打全削除ToolStripMenuItem
        '
        Me.火打全削除ToolStripMenuItem.Name = "火打全削除ToolStripMenuItem"
        Me.火打全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.火打全削除ToolStripMenuItem.Tag = "2"
        Me.火打全削除ToolStripMenuItem.Text = "火打全削除"
        '
        '室名リストの修正ToolStripMenuItem
        '
        Me.室名リストの修正ToolStripMenuItem.Name = "室名リストの修正ToolStripMenuItem"
        Me.室名リストの修正ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.室名リストの修正ToolStripMenuItem.Text = "室名リストの修正"
        '
        'Ｌ１１階中柱２階出隅柱ToolStripMenuItem
        '
        Me.Ｌ１１階中柱２階出隅柱ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Ｌ１１０ToolStripMenuItem, Me.Ｌ１１２ToolStripMenuItem})
        Me.Ｌ１１階中柱２階出隅柱ToolStripMenuItem.Name = "Ｌ１１階中柱２階出隅柱ToolStripMenuItem"
        Me.Ｌ１１階中柱２階出隅柱ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.Ｌ１１階中柱２階出隅柱ToolStripMenuItem.Text = "Ｌ１＝１階中柱－２階出隅柱"
        '
        'Ｌ１１０ToolStripMenuItem
        '
        Me.Ｌ１１０ToolStripMenuItem.Name = "Ｌ１１０ToolStripMenuItem"
        Me.Ｌ１１０ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.Ｌ１１０ToolStripMenuItem.Tag = "1"
        Me.Ｌ１１０ToolStripMenuItem.Text = "１．０"
        '
        'Ｌ１１２ToolStripMenuItem
        '
        Me.Ｌ１１２ToolStripMenuItem.Name = "Ｌ１１２ToolStripMenuItem"
        Me.Ｌ１１２ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.Ｌ１１２ToolStripMenuItem.Tag = "2"
        Me.Ｌ１１２ToolStripMenuItem.Text = "１．２"
        '
        '通り芯一括作成ToolStripMenuItem
        '
        Me.通り芯一括作成ToolStripMenuItem.Name = "通り芯一括作成ToolStripMenuItem"
        Me.通り芯一括作成ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.通り芯一括作成ToolStripMenuItem.Text = "通り芯一括作成"
        '
        '通り芯全削除ToolStripMenuItem
        '
        Me.通り芯全削除ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Ｘ方向Ｙ軸通り芯全削除ToolStripMenuItem, Me.Ｙ方向Ｘ軸通り芯全削除ToolStripMenuItem, Me.両方向通り芯全削除ToolStripMenuItem})
        Me.通り芯全削除ToolStripMenuItem.Name = "通り芯全削除ToolStripMenuItem"
        Me.通り芯全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.通り芯全削除ToolStripMenuItem.Text = "通り芯全削除"
        '
        'Ｘ方向Ｙ軸通り芯全削除ToolStripMenuItem
        '
        Me.Ｘ方向Ｙ軸通り芯全削除ToolStripMenuItem.Name = "Ｘ方向Ｙ軸通り芯全削除ToolStripMenuItem"
        Me.Ｘ方向Ｙ軸通り芯全削除ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.Ｘ方向Ｙ軸通り芯全削除ToolStripMenuItem.Tag = "1"
        Me.Ｘ方向Ｙ軸通り芯全削除ToolStripMenuItem.Text = "Ｘ方向Ｙ軸通り芯全削除"
        '
        'Ｙ方向Ｘ軸通り芯全削除ToolStripMenuItem
        '
        Me.Ｙ方向Ｘ軸通り芯全削除ToolStripMenuItem.Name = "Ｙ方向Ｘ軸通り芯全削除ToolStripMenuItem"
        Me.Ｙ方向Ｘ軸通り芯全削除ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.Ｙ方向Ｘ軸通り芯全削除ToolStripMenuItem.Tag = "2"
        Me.Ｙ方向Ｘ軸通り芯全削除ToolStripMenuItem.Text = "Ｙ方向Ｘ軸通り芯全削除"
        '
        '両方向通り芯全削除ToolStripMenuItem
        '
        Me.両方向通り芯全削除ToolStripMenuItem.Name = "両方向通り芯全削除ToolStripMenuItem"
        Me.両方向通り芯全削除ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.両方向通り芯全削除ToolStripMenuItem.Tag = "3"
        Me.両方向通り芯全削除ToolStripMenuItem.Text = "両方向通り芯全削除"
        '
        '通芯任意一括ToolStripMenuItem
        '
        Me.通芯任意一括ToolStripMenuItem.Name = "通芯任意一括ToolStripMenuItem"
        Me.通芯任意一括ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.通芯任意一括ToolStripMenuItem.Text = "通り芯一括任意文字変更"
        '
        '通芯座標一括ToolStripMenuItem
        '
        Me.通芯座標一括ToolStripMenuItem.Name = "通芯座標一括ToolStripMenuItem"
        Me.通芯座標一括ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.通芯座標一括ToolStripMenuItem.Text = "通り芯一括座標変更"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(223, 6)
        '
        '表示座標範囲外削除ToolStripMenuItem
        '
        Me.表示座標範囲外削除ToolStripMenuItem.Name = "表示座標範囲外削除ToolStripMenuItem"
        Me.表示座標範囲外削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.表示座標範囲外削除ToolStripMenuItem.Tag = "1"
        Me.表示座標範囲外削除ToolStripMenuItem.Text = "表示座標範囲外ＤＡＴＡ削除"
        '
        '表示座標範囲線削除ToolStripMenuItem
        '
        Me.表示座標範囲線削除ToolStripMenuItem.Name = "表示座標範囲線削除ToolStripMenuItem"
        Me.表示座標範囲線削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.表示座標範囲線削除ToolStripMenuItem.Tag = "2"
        Me.表示座標範囲線削除ToolStripMenuItem.Text = "表示座標範囲線削除"
        '
        '表示ToolStripMenuItem
        '
        Me.表示ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.入力内容一覧ToolStripMenuItem, Me.ToolStripSeparator26, Me.部屋名表示ToolStripMenuItem, Me.グリッド表示ToolStripMenuItem, Me.補助線表示ToolStripMenuItem, Me.ToolStripSeparator27, Me.一般表示ToolStripMenuItem, Me.一般バックデータ表示ToolStripMenuItem, Me.バックデータ表示ToolStripMenuItem, Me.ToolStripSeparator30, Me.床小屋裏床剛性入力時柱壁表示ToolStripMenuItem, Me.床入力時塗床表示ToolStripMenuItem, Me.床剛性範囲下地塗ToolStripMenuItem, Me.床剛性一覧表ToolStripMenuItem, Me.ToolStripSeparator31, Me.標準壁表示ToolStripMenuItem, Me.改修壁表示ToolStripMenuItem, Me.接合部表示ToolStripMenuItem, Me.基礎表示ToolStripMenuItem, Me.劣化表示ToolStripMenuItem, Me.斜め壁表示ToolStripMenuItem, Me.筋かい内法補正ToolStripMenuItem, Me.面材高補正ToolStripMenuItem, Me.補正壁一覧ToolStripMenuItem, Me.ToolStripSeparator28, Me.壁仕様接合ToolStripMenuItem, Me.壁仕様精密窓掃出ToolStripMenuItem, Me.壁仕様ToolStripMenuItem, Me.壁基準ToolStripMenuItem, Me.壁算定ToolStripMenuItem, Me.壁倍率ToolStripMenuItem, Me.ToolStripSeparator29, Me.耐力壁配置確認ToolStripMenuItem, Me.直下壁柱ToolStripMenuItem, Me.ToolStripSeparator36, Me.筋かい方向表示ToolStripMenuItem, Me.制震金具箇所数ToolStripMenuItem, Me.サブパネルToolStripMenuItem, Me.ToolStripSeparator33, Me.許容偏心距離表示ToolStripMenuItem, Me.重心剛心の基点距離ToolStripMenuItem, Me.ToolStripSeparator34, Me.表示座標範囲線表示ToolStripMenuItem, Me.建物外周３ｍ線表示ToolStripMenuItem, Me.ToolStripSeparator39, Me.分割ライン表示ToolStripMenuItem, Me.ToolStripSeparator42, Me.壁入替ToolStripMenuItem})
        Me.表示ToolStripMenuItem.Name = "表示ToolStripMenuItem"
        Me.表示ToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.表示ToolStripMenuItem.Text = "表" & Global.Microsoft.VisualBasic.ChrW(12288) & "示"
        '
        '入力内容一覧ToolStripMenuItem
        '
        Me.入力内容一覧ToolStripMenuItem.Name = "入力内容一覧ToolStripMenuItem"
        Me.入力内容一覧ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.入力内容一覧ToolStripMenuItem.Text = "入力内容一覧"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(271, 6)
        '
        '部屋名表示ToolStripMenuItem
        '
        Me.部屋名表示ToolStripMenuItem.Checked = True
        Me.部屋名表示ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.部屋名表示ToolStripMenuItem.Name = "部屋名表示ToolStripMenuItem"
        Me.部屋名表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.部屋名表示ToolStripMenuItem.Text = "部屋名表示"
        '
        'グリッド表示ToolStripMenuItem
        '
        Me.グリッド表示ToolStripMenuItem.Name = "グリッド表示ToolStripMenuItem"
        Me.グリッド表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.グリッド表示ToolStripMenuItem.Text = "グリッド表示"
        '
        '補助線表示ToolStripMenuItem
        '
        Me.補助線表示ToolStripMenuItem.Name = "補助線表示ToolStripMenuItem"
        Me.補助線表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.補助線表示ToolStripMenuItem.Text = "補助線表示"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(271, 6)
        '
        '一般表示ToolStripMenuItem
        '
        Me.一般表示ToolStripMenuItem.Name = "一般表示ToolStripMenuItem"
        Me.一般表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.一般表示ToolStripMenuItem.Tag = "1"
        Me.一般表示ToolStripMenuItem.Text = "一般表示"
        Me.一般表示ToolStripMenuItem.ToolTipText = "バックデータを読込むと" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "使用可能となります。"
        '
        '一般バックデータ表示ToolStripMenuItem
        '
        Me.一般バックデータ表示ToolStripMenuItem.Name = "一般バックデータ表示ToolStripMenuItem"
        Me.一般バックデータ表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.一般バックデータ表示ToolStripMenuItem.Tag = "2"
        Me.一般バックデータ表示ToolStripMenuItem.Text = "一般＋バックデータ表示"
        '
        'バックデータ表示ToolStripMenuItem
        '
        Me.バックデータ表示ToolStripMenuItem.Name = "バックデータ表示ToolStripMenuItem"
        Me.バックデータ表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.バックデータ表示ToolStripMenuItem.Tag = "3"
        Me.バックデータ表示ToolStripMenuItem.Text = "バックデータ表示"
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        Me.ToolStripSeparator30.Size = New System.Drawing.Size(271, 6)
        '
        '床小屋裏床剛性入力時柱壁表示ToolStripMenuItem
        '
        Me.床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Checked = True
        Me.床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Name = "床小屋裏床剛性入力時柱壁表示ToolStripMenuItem"
        Me.床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Text = "床・小屋裏・床剛性入力時" & Global.Microsoft.VisualBasic.ChrW(12288) & "柱壁表示"
        '
        '床入力時塗床表示ToolStripMenuItem
        '
        Me.床入力時塗床表示ToolStripMenuItem.Checked = True
        Me.床入力時塗床表示ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.床入力時塗床表示ToolStripMenuItem.Name = "床入力時塗床表示ToolStripMenuItem"
        Me.床入力時塗床表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.床入力時塗床表示ToolStripMenuItem.Text = "床入力時" & Global.Microsoft.VisualBasic.ChrW(12288) & "塗床表示"
        '
        '床剛性範囲下地塗ToolStripMenuItem
        '
        Me.床剛性範囲下地塗ToolStripMenuItem.Name = "床剛性範囲下地塗ToolStripMenuItem"
        Me.床剛性範囲下地塗ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.床剛性範囲下地塗ToolStripMenuItem.Text = "床剛性範囲下地塗"
        '
        '床剛性一覧表ToolStripMenuItem
        '
        Me.床剛性一覧表ToolStripMenuItem.Name = "床剛性一覧表ToolStripMenuItem"
        Me.床剛性一覧表ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.床剛性一覧表ToolStripMenuItem.Text = "水平構面床倍率一覧表示"
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(271, 6)
        '
        '標準壁表示ToolStripMenuItem
        '
        Me.標準壁表示ToolStripMenuItem.Checked = True
        Me.標準壁表示ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.標準壁表示ToolStripMenuItem.Name = "標準壁表示ToolStripMenuItem"
        Me.標準壁表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.標準壁表示ToolStripMenuItem.Tag = "1"
        Me.標準壁表示ToolStripMenuItem.Text = "標準壁表示"
        '
        '改修壁表示ToolStripMenuItem
        '
        Me.改修壁表示ToolStripMenuItem.Name = "改修壁表示ToolStripMenuItem"
        Me.改修壁表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.改修壁表示ToolStripMenuItem.Text = "改修壁表示"
        '
        '接合部表示ToolStripMenuItem
        '
        Me.接合部表示ToolStripMenuItem.Name = "接合部表示ToolStripMenuItem"
        Me.接合部表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.接合部表示ToolStripMenuItem.Text = "接合部仕様別表示"
        '
        '基礎表示ToolStripMenuItem
        '
        Me.基礎表示ToolStripMenuItem.Name = "基礎表示ToolStripMenuItem"
        Me.基礎表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.基礎表示ToolStripMenuItem.Text = "基礎仕様別表示"
        '
        '劣化表示ToolStripMenuItem
        '
        Me.劣化表示ToolStripMenuItem.Name = "劣化表示ToolStripMenuItem"
        Me.劣化表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.劣化表示ToolStripMenuItem.Text = "劣化別表示"
        '
        '斜め壁表示ToolStripMenuItem
        '
        Me.斜め壁表示ToolStripMenuItem.Name = "斜め壁表示ToolStripMenuItem"
        Me.斜め壁表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.斜め壁表示ToolStripMenuItem.Tag = "2"
        Me.斜め壁表示ToolStripMenuItem.Text = "斜め壁表示"
        '
        '筋かい内法補正ToolStripMenuItem
        '
        Me.筋かい内法補正ToolStripMenuItem.Name = "筋かい内法補正ToolStripMenuItem"
        Me.筋かい内法補正ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.筋かい内法補正ToolStripMenuItem.Text = "筋かい内法高による補正表示"
        Me.筋かい内法補正ToolStripMenuItem.Visible = False
        '
        '面材高補正ToolStripMenuItem
        '
        Me.面材高補正ToolStripMenuItem.Name = "面材高補正ToolStripMenuItem"
        Me.面材高補正ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.面材高補正ToolStripMenuItem.Text = "外・内要素面材高補正表示"
        Me.面材高補正ToolStripMenuItem.Visible = False
        '
        '補正壁一覧ToolStripMenuItem
        '
        Me.補正壁一覧ToolStripMenuItem.Name = "補正壁一覧ToolStripMenuItem"
        Me.補正壁一覧ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.補正壁一覧ToolStripMenuItem.Text = "筋かい高・面材高補正壁一覧"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(271, 6)
        '
        '壁仕様接合ToolStripMenuItem
        '
        Me.壁仕様接合ToolStripMenuItem.Name = "壁仕様接合ToolStripMenuItem"
        Me.壁仕様接合ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.壁仕様接合ToolStripMenuItem.Tag = "1"
        Me.壁仕様接合ToolStripMenuItem.Text = "壁仕様表示（接合部等）"
        '
        '壁仕様精密窓掃出ToolStripMenuItem
        '
        Me.壁仕様精密窓掃出ToolStripMenuItem.Name = "壁仕様精密窓掃出ToolStripMenuItem"
        Me.壁仕様精密窓掃出ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.壁仕様精密窓掃出ToolStripMenuItem.Tag = "6"
        Me.壁仕様精密窓掃出ToolStripMenuItem.Text = "壁仕様表示（精密" & Global.Microsoft.VisualBasic.ChrW(12288) & "窓・掃出）"
        '
        '壁仕様ToolStripMenuItem
        '
        Me.壁仕様ToolStripMenuItem.Name = "壁仕様ToolStripMenuItem"
        Me.壁仕様ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.壁仕様ToolStripMenuItem.Tag = "2"
        Me.壁仕様ToolStripMenuItem.Text = "壁仕様のみ表示"
        '
        '壁基準ToolStripMenuItem
        '
        Me.壁基準ToolStripMenuItem.Name = "壁基準ToolStripMenuItem"
        Me.壁基準ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.壁基準ToolStripMenuItem.Tag = "3"
        Me.壁基準ToolStripMenuItem.Text = "壁基準耐力表示"
        '
        '壁算定ToolStripMenuItem
        '
        Me.壁算定ToolStripMenuItem.Name = "壁算定ToolStripMenuItem"
        Me.壁算定ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.壁算定ToolStripMenuItem.Tag = "4"
        Me.壁算定ToolStripMenuItem.Text = "壁算定耐力表示"
        '
        '壁倍率ToolStripMenuItem
        '
        Me.壁倍率ToolStripMenuItem.Name = "壁倍率ToolStripMenuItem"
        Me.壁倍率ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.壁倍率ToolStripMenuItem.Tag = "5"
        Me.壁倍率ToolStripMenuItem.Text = "壁倍率表示"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(271, 6)
        '
        '耐力壁配置確認ToolStripMenuItem
        '
        Me.耐力壁配置確認ToolStripMenuItem.ForeColor = System.Drawing.Color.Blue
        Me.耐力壁配置確認ToolStripMenuItem.Name = "耐力壁配置確認ToolStripMenuItem"
        Me.耐力壁配置確認ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.耐力壁配置確認ToolStripMenuItem.Text = "耐力壁配置確認（直下率）"
        '
        '直下壁柱ToolStripMenuItem
        '
        Me.直下壁柱ToolStripMenuItem.ForeColor = System.Drawing.Color.Blue
        Me.直下壁柱ToolStripMenuItem.Name = "直下壁柱ToolStripMenuItem"
        Me.直下壁柱ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.直下壁柱ToolStripMenuItem.Text = "直下耐力壁・柱" & Global.Microsoft.VisualBasic.ChrW(12288) & "有無表示"
        '
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        Me.ToolStripSeparator36.Size = New System.Drawing.Size(271, 6)
        '
        '筋かい方向表示ToolStripMenuItem
        '
        Me.筋かい方向表示ToolStripMenuItem.Checked = True
        Me.筋かい方向表示ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.筋かい方向表示ToolStripMenuItem.Name = "筋かい方向表示ToolStripMenuItem"
        Me.筋かい方向表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.筋かい方向表示ToolStripMenuItem.Text = "筋かい表示"
        '
        '制震金具箇所数ToolStripMenuItem
        '
        Me.制震金具箇所数ToolStripMenuItem.Name = "制震金具箇所数ToolStripMenuItem"
        Me.制震金具箇所数ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.制震金具箇所数ToolStripMenuItem.Text = "制震金具箇所数"
        '
        'サブパネルToolStripMenuItem
        '
        Me.サブパネルToolStripMenuItem.Checked = True
        Me.サブパネルToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.サブパネルToolStripMenuItem.Name = "サブパネルToolStripMenuItem"
        Me.サブパネルToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.サブパネルToolStripMenuItem.Text = "サブパネル表示"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        Me.ToolStripSeparator33.Size = New System.Drawing.Size(271, 6)
        '
        '許容偏心距離表示ToolStripMenuItem
        '
        Me.許容偏心距離表示ToolStripMenuItem.Name = "許容偏心距離表示ToolStripMenuItem"
        Me.許容偏心距離表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.許容偏心距離表示ToolStripMenuItem.Text = "許容偏心距離表示"
        '
        '重心剛心の基点距離ToolStripMenuItem
        '
        Me.重心剛心の基点距離ToolStripMenuItem.Name = "重心剛心の基点距離ToolStripMenuItem"
        Me.重心剛心の基点距離ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.重心剛心の基点距離ToolStripMenuItem.Text = "重心・剛心の基点距離"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        Me.ToolStripSeparator34.Size = New System.Drawing.Size(271, 6)
        '
        '表示座標範囲線表示ToolStripMenuItem
        '
        Me.表示座標範囲線表示ToolStripMenuItem.Name = "表示座標範囲線表示ToolStripMenuItem"
        Me.表示座標範囲線表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.表示座標範囲線表示ToolStripMenuItem.Text = "表示座標範囲線表示"
        '
        '建物外周３ｍ線表示ToolStripMenuItem
        '
        Me.建物外周３ｍ線表示ToolStripMenuItem.Name = "建物外周３ｍ線表示ToolStripMenuItem"
        Me.建物外周３ｍ線表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.建物外周３ｍ線表示ToolStripMenuItem.Text = "建物床外周線表示"
        '
        'ToolStripSeparator39
        '
        Me.ToolStripSeparator39.Name = "ToolStripSeparator39"
        Me.ToolStripSeparator39.Size = New System.Drawing.Size(271, 6)
        '
        '分割ライン表示ToolStripMenuItem
        '
        Me.分割ライン表示ToolStripMenuItem.Name = "分割ライン表示ToolStripMenuItem"
        Me.分割ライン表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.分割ライン表示ToolStripMenuItem.Text = "４分割ライン表示"
        '
        'ToolStripSeparator42
        '
        Me.ToolStripSeparator42.Name = "ToolStripSeparator42"
        Me.ToolStripSeparator42.Size = New System.Drawing.Size(271, 6)
        '
        '壁入替ToolStripMenuItem
        '
        Me.壁入替ToolStripMenuItem.Name = "壁入替ToolStripMenuItem"
        Me.壁入替ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.壁入替ToolStripMenuItem.Text = "耐力壁⑪-⑳に入替"
        '
        '表示２ToolStripMenuItem
        '
        Me.表示２ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.通芯表示ToolStripMenuItem, Me.ToolStripSeparator41, Me.金物平面表示ToolStripMenuItem, Me.金物Ｎ値平面表示ToolStripMenuItem, Me.金物い平面表示無ToolStripMenuItem, Me.金物数量一覧ToolStripMenuItem, Me.ToolStripSeparator32, Me.接合部仕様ToolStripMenuItem})
        Me.表示２ToolStripMenuItem.Name = "表示２ToolStripMenuItem"
        Me.表示２ToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.表示２ToolStripMenuItem.Text = "表示２"
        '
        '通芯表示ToolStripMenuItem
        '
        Me.通芯表示ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.環境設定内容ToolStripMenuItem, Me.任意軸名ToolStripMenuItem, Me.デフォルトToolStripMenuItem})
        Me.通芯表示ToolStripMenuItem.Name = "通芯表示ToolStripMenuItem"
        Me.通芯表示ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.通芯表示ToolStripMenuItem.Text = "通芯表示"
        '
        '環境設定内容ToolStripMenuItem
        '
        Me.環境設定内容ToolStripMenuItem.Name = "環境設定内容ToolStripMenuItem"
        Me.環境設定内容ToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.環境設定内容ToolStripMenuItem.Tag = "1"
        Me.環境設定内容ToolStripMenuItem.Text = "環境設定内容"
        '
        '任意軸名ToolStripMenuItem
        '
        Me.任意軸名ToolStripMenuItem.Name = "任意軸名ToolStripMenuItem"
        Me.任意軸名ToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.任意軸名ToolStripMenuItem.Tag = "2"
        Me.任意軸名ToolStripMenuItem.Text = "任意軸名"
        '
        'デフォルトToolStripMenuItem
        '
        Me.デフォルトToolStripMenuItem.Name = "デフォルトToolStripMenuItem"
        Me.デフォルトToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.デフォルトToolStripMenuItem.Tag = "3"
        Me.デフォルトToolStripMenuItem.Text = "デフォルト"
        '
        'ToolStripSeparator41
        '
        Me.ToolStripSeparator41.Name = "ToolStripSeparator41"
        Me.ToolStripSeparator41.Size = New System.Drawing.Size(199, 6)
        '
        '金物平面表示ToolStripMenuItem
        '
        Me.金物平面表示ToolStripMenuItem.Name = "金物平面表示ToolStripMenuItem"
        Me.金物平面表示ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.金物平面表示ToolStripMenuItem.Tag = "1"
        Me.金物平面表示ToolStripMenuItem.Text = "金物平面表示"
        '
        '金物Ｎ値平面表示ToolStripMenuItem
        '
        Me.金物Ｎ値平面表示ToolStripMenuItem.Name = "金物Ｎ値平面表示ToolStripMenuItem"
        Me.金物Ｎ値平面表示ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.金物Ｎ値平面表示ToolStripMenuItem.Tag = "2"
        Me.金物Ｎ値平面表示ToolStripMenuItem.Text = "金物Ｎ値平面表示"
        '
        '金物い平面表示無ToolStripMenuItem
        '
        Me.金物い平面表示無ToolStripMenuItem.Name = "金物い平面表示無ToolStripMenuItem"
        Me.金物い平面表示無ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.金物い平面表示無ToolStripMenuItem.Tag = "3"
        Me.金物い平面表示無ToolStripMenuItem.Text = "金物（い）平面表示" & Global.Microsoft.VisualBasic.ChrW(12288) & "無"
        '
        '金物数量一覧ToolStripMenuItem
        '
        Me.金物数量一覧ToolStripMenuItem.Name = "金物数量一覧ToolStripMenuItem"
        Me.金物数量一覧ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.金物数量一覧ToolStripMenuItem.Tag = "4"
        Me.金物数量一覧ToolStripMenuItem.Text = "金物数量一覧"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(199, 6)
        '
        '接合部仕様ToolStripMenuItem
        '
        Me.接合部仕様ToolStripMenuItem.Name = "接合部仕様ToolStripMenuItem"
        Me.接合部仕様ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.接合部仕様ToolStripMenuItem.Text = "接合部仕様で金物表示"
        '
        '印刷ToolStripMenuItem
        '
        Me.印刷ToolStripMenuItem.Name = "印刷ToolStripMenuItem"
        Me.印刷ToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.印刷ToolStripMenuItem.Text = "印" & Global.Microsoft.VisualBasic.ChrW(12288) & "刷"
        '
        '環境設定ToolStripMenuItem
        '
        Me.環境設定ToolStripMenuItem.Name = "環境設定ToolStripMenuItem"
        Me.環境設定ToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.環境設定ToolStripMenuItem.Text = "環境設定"
        '
        'ヘルプToolStripMenuItem
        '
        Me.ヘルプToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ヘルプToolStripMenuItem1, Me.ToolStripSeparator25, Me.小屋裏物置の関係法令ToolStripMenuItem, Me.柱金物補正１階ToolStripMenuItem, Me.軸組と一覧ToolStripMenuItem, Me.起動不具合ToolStripMenuItem, Me.赤枠異常ToolStripMenuItem, Me.ToolStripSeparator35, Me.免責ToolStripMenuItem, Me.ToolStripSeparator38, Me.バージョン情報ToolStripMenuItem})
        Me.ヘルプToolStripMenuItem.Name = "ヘルプToolStripMenuItem"
        Me.ヘルプToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.ヘルプToolStripMenuItem.Text = "ヘルプ"
        '
        'ヘルプToolStripMenuItem1
        '
        Me.ヘルプToolStripMenuItem1.Name = "ヘルプToolStripMenuItem1"
        Me.ヘルプToolStripMenuItem1.Size = New System.Drawing.Size(322, 22)
        Me.ヘルプToolStripMenuItem1.Text = "ヘルプ"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(319, 6)
        '
        '小屋裏物置の関係法令ToolStripMenuItem
        '
        Me.小屋裏物置の関係法令ToolStripMenuItem.Name = "小屋裏物置の関係法令ToolStripMenuItem"
        Me.小屋裏物置の関係法令ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.小屋裏物置の関係法令ToolStripMenuItem.Text = "・小屋裏物置の関係法令"
        '
        '柱金物補正１階ToolStripMenuItem
        '
        Me.柱金物補正１階ToolStripMenuItem.Name = "柱金物補正１階ToolStripMenuItem"
        Me.柱金物補正１階ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.柱金物補正１階ToolStripMenuItem.Text = "・１階より２階が不利な場合の１階金物補正"
        '
        '軸組と一覧ToolStripMenuItem
        '
        Me.軸組と一覧ToolStripMenuItem.Name = "軸組と一覧ToolStripMenuItem"
        Me.軸組と一覧ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.軸組と一覧ToolStripMenuItem.Text = "・軸組の金物と一覧表の内容が違う場合"
        '
        '起動不具合ToolStripMenuItem
        '
        Me.起動不具合ToolStripMenuItem.Name = "起動不具合ToolStripMenuItem"
        Me.起動不具合ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.起動不具合ToolStripMenuItem.Text = "・起動状態が、今までと違う場合"
        '
        '赤枠異常ToolStripMenuItem
        '
        Me.赤枠異常ToolStripMenuItem.Name = "赤枠異常ToolStripMenuItem"
        Me.赤枠異常ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.赤枠異常ToolStripMenuItem.Text = "・入力時、赤枠・赤線が予定と違う位置の場合"
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        Me.ToolStripSeparator35.Size = New System.Drawing.Size(319, 6)
        '
        '免責ToolStripMenuItem
        '
        Me.免責ToolStripMenuItem.Name = "免責ToolStripMenuItem"
        Me.免責ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.免責ToolStripMenuItem.Text = "プログラム使用上の免責"
        '
        'ToolStripSeparator38
        '
        Me.ToolStripSeparator38.Name = "ToolStripSeparator38"
        Me.ToolStripSeparator38.Size = New System.Drawing.Size(319, 6)
        '
        'バージョン情報ToolStripMenuItem
        '
        Me.バージョン情報ToolStripMenuItem.Name = "バージョン情報ToolStripMenuItem"
        Me.バージョン情報ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.バージョン情報ToolStripMenuItem.Text = "バージョン情報"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStrip新規作成, Me.ToolStrip開く, Me.ToolStrip保存, Me.ToolStripSeparator1, Me.ToolStrip印刷, Me.ToolStripSeparator2, Me.ToolStrip再表示, Me.ToolStrip戻る, Me.ToolStripSeparator3, Me.ToolStrip標準, Me.ToolStrip拡大１, Me.ToolStrip縮小, Me.ToolStrip拡大２, Me.ToolStrip上移動, Me.ToolStrip下移動, Me.ToolStrip左移動, Me.ToolStrip右移動, Me.ToolStripSeparator4, Me.ToolStrip概要, Me.ToolStrip１階, Me.ToolStrip２階, Me.ToolStrip３階, Me.ToolStrip計算結果, Me.ToolStripＸ方向軸組, Me.ToolStripＹ方向軸組, Me.ToolStrip斜め軸組, Me.ToolStripSeparator5, Me.ToolStripヘルプ, Me.ToolStripSeparator40})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(984, 25)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStrip新規作成
        '
        Me.ToolStrip新規作成.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip新規作成.Image = CType(resources.GetObject("ToolStrip新規作成.Image"), System.Drawing.Image)
        Me.ToolStrip新規作成.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip新規作成.Name = "ToolStrip新規作成"
        Me.ToolStrip新規作成.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip新規作成.Tag = "1"
        Me.ToolStrip新規作成.Text = "ToolStripButton1"
        Me.ToolStrip新規作成.ToolTipText = "新規作成"
        '
        'ToolStrip開く
        '
        Me.ToolStrip開く.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip開く.Image = CType(resources.GetObject("ToolStrip開く.Image"), System.Drawing.Image)
        Me.ToolStrip開く.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip開く.Name = "ToolStrip開く"
        Me.ToolStrip開く.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip開く.Tag = "2"
        Me.ToolStrip開く.Text = "ToolStripButton2"
        Me.ToolStrip開く.ToolTipText = "開く"
        '
        'ToolStrip保存
        '
        Me.ToolStrip保存.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip保存.Image = CType(resources.GetObject("ToolStrip保存.Image"), System.Drawing.Image)
        Me.ToolStrip保存.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip保存.Name = "ToolStrip保存"
        Me.ToolStrip保存.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip保存.Tag = "3"
        Me.ToolStrip保存.Text = "ToolStripButton3"
        Me.ToolStrip保存.ToolTipText = "保存"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStrip印刷
        '
        Me.ToolStrip印刷.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip印刷.Image = CType(resources.GetObject("ToolStrip印刷.Image"), System.Drawing.Image)
        Me.ToolStrip印刷.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip印刷.Name = "ToolStrip印刷"
        Me.ToolStrip印刷.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip印刷.Tag = "4"
        Me.ToolStrip印刷.Text = "ToolStripButton4"
        Me.ToolStrip印刷.ToolTipText = "印刷"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStrip再表示
        '
        Me.ToolStrip再表示.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip再表示.Image = CType(resources.GetObject("ToolStrip再表示.Image"), System.Drawing.Image)
        Me.ToolStrip再表示.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip再表示.Name = "ToolStrip再表示"
        Me.ToolStrip再表示.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip再表示.Tag = "5"
        Me.ToolStrip再表示.Text = "ToolStripButton5"
        Me.ToolStrip再表示.ToolTipText = "再表示"
        '
        'ToolStrip戻る
        '
        Me.ToolStrip戻る.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip戻る.Image = CType(resources.GetObject("ToolStrip戻る.Image"), System.Drawing.Image)
        Me.ToolStrip戻る.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip戻る.Name = "ToolStrip戻る"
        Me.ToolStrip戻る.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip戻る.Tag = "6"
        Me.ToolStrip戻る.Text = "ToolStripButton6"
        Me.ToolStrip戻る.ToolTipText = "戻る"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStrip標準
        '
        Me.ToolStrip標準.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip標準.Image = CType(resources.GetObject("ToolStrip標準.Image"), System.Drawing.Image)
        Me.ToolStrip標準.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip標準.Name = "ToolStrip標準"
        Me.ToolStrip標準.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip標準.Tag = "7"
        Me.ToolStrip標準.Text = "ToolStripButton7"
        Me.ToolStrip標準.ToolTipText = "標準"
        '
        'ToolStrip拡大１
        '
        Me.ToolStrip拡大１.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip拡大１.Image = CType(resources.GetObject("ToolStrip拡大１.Image"), System.Drawing.Image)
        Me.ToolStrip拡大１.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip拡大１.Name = "ToolStrip拡大１"
        Me.ToolStrip拡大１.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip拡大１.Tag = "8"
        Me.ToolStrip拡大１.Text = "ToolStripButton8"
        Me.ToolStrip拡大１.ToolTipText = "拡大１"
        '
        'ToolStrip縮小
        '
        Me.ToolStrip縮小.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip縮小.Image = CType(resources.GetObject("ToolStrip縮小.Image"), System.Drawing.Image)
        Me.ToolStrip縮小.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip縮小.Name = "ToolStrip縮小"
        Me.ToolStrip縮小.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip縮小.Tag = "9"
        Me.ToolStrip縮小.Text = "ToolStripButton9"
        Me.ToolStrip縮小.ToolTipText = "縮小"
        '
        'ToolStrip拡大２
        '
        Me.ToolStrip拡大２.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip拡大２.Image = CType(resources.GetObject("ToolStrip拡大２.Image"), System.Drawing.Image)
        Me.ToolStrip拡大２.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip拡大２.Name = "ToolStrip拡大２"
        Me.ToolStrip拡大２.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip拡大２.Tag = "10"
        Me.ToolStrip拡大２.Text = "ToolStripButton10"
        Me.ToolStrip拡大２.ToolTipText = "拡大２"
        '
        'ToolStrip上移動
        '
        Me.ToolStrip上移動.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip上移動.Image = CType(resources.GetObject("ToolStrip上移動.Image"), System.Drawing.Image)
        Me.ToolStrip上移動.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip上移動.Name = "ToolStrip上移動"
        Me.ToolStrip上移動.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip上移動.Tag = "11"
        Me.ToolStrip上移動.Text = "ToolStripButton11"
        Me.ToolStrip上移動.ToolTipText = "上下移動"
        '
        'ToolStrip下移動
        '
        Me.ToolStrip下移動.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip下移動.Image = CType(resources.GetObject("ToolStrip下移動.Image"), System.Drawing.Image)
        Me.ToolStrip下移動.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip下移動.Name = "ToolStrip下移動"
        Me.ToolStrip下移動.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip下移動.Tag = "12"
        Me.ToolStrip下移動.Text = "ToolStripButton12"
        Me.ToolStrip下移動.ToolTipText = "上下移動"
        '
        'ToolStrip左移動
        '
        Me.ToolStrip左移動.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip左移動.Image = CType(resources.GetObject("ToolStrip左移動.Image"), System.Drawing.Image)
        Me.ToolStrip左移動.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip左移動.Name = "ToolStrip左移動"
        Me.ToolStrip左移動.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip左移動.Tag = "13"
        Me.ToolStrip左移動.Text = "ToolStripButton13"
        Me.ToolStrip左移動.ToolTipText = "左右移動"
        '
        'ToolStrip右移動
        '
        Me.ToolStrip右移動.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip右移動.Image = CType(resources.GetObject("ToolStrip右移動.Image"), System.Drawing.Image)
        Me.ToolStrip右移動.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip右移動.Name = "ToolStrip右移動"
        Me.ToolStrip右移動.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip右移動.Tag = "14"
        Me.ToolStrip右移動.Text = "ToolStripButton14"
        Me.ToolStrip右移動.ToolTipText = "左右移動"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStrip概要
        '
        Me.ToolStrip概要.BackColor = System.Drawing.Color.Black
        Me.ToolStrip概要.CheckOnClick = True
        Me.ToolStrip概要.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip概要.Image = CType(resources.GetObject("ToolStrip概要.Image"), System.Drawing.Image)
        Me.ToolStrip概要.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip概要.Name = "ToolStrip概要"
        Me.ToolStrip概要.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip概要.Tag = "15"
        Me.ToolStrip概要.Text = "ToolStripButton15"
        Me.ToolStrip概要.ToolTipText = "概要"
        '
        'ToolStrip１階
        '
        Me.ToolStrip１階.BackColor = System.Drawing.Color.Black
        Me.ToolStrip１階.CheckOnClick = True
        Me.ToolStrip１階.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip１階.Image = CType(resources.GetObject("ToolStrip１階.Image"), System.Drawing.Image)
        Me.ToolStrip１階.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip１階.Name = "ToolStrip１階"
        Me.ToolStrip１階.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip１階.Tag = "16"
        Me.ToolStrip１階.Text = "ToolStripButton16"
        Me.ToolStrip１階.ToolTipText = "１階"
        '
        'ToolStrip２階
        '
        Me.ToolStrip２階.BackColor = System.Drawing.Color.Black
        Me.ToolStrip２階.CheckOnClick = True
        Me.ToolStrip２階.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip２階.Image = CType(resources.GetObject("ToolStrip２階.Image"), System.Drawing.Image)
        Me.ToolStrip２階.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip２階.Name = "ToolStrip２階"
        Me.ToolStrip２階.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip２階.Tag = "17"
        Me.ToolStrip２階.Text = "ToolStripButton17"
        Me.ToolStrip２階.ToolTipText = "２階"
        '
        'ToolStrip３階
        '
        Me.ToolStrip３階.BackColor = System.Drawing.Color.Black
        Me.ToolStrip３階.CheckOnClick = True
        Me.ToolStrip３階.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip３階.Image = CType(resources.GetObject("ToolStrip３階.Image"), System.Drawing.Image)
        Me.ToolStrip３階.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip３階.Name = "ToolStrip３階"
        Me.ToolStrip３階.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip３階.Tag = "18"
        Me.ToolStrip３階.Text = "ToolStripButton18"
        Me.ToolStrip３階.ToolTipText = "３階"
        '
        'ToolStrip計算結果
        '
        Me.ToolStrip計算結果.BackColor = System.Drawing.Color.Black
        Me.ToolStrip計算結果.CheckOnClick = True
        Me.ToolStrip計算結果.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip計算結果.Image = CType(resources.GetObject("ToolStrip計算結果.Image"), System.Drawing.Image)
        Me.ToolStrip計算結果.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip計算結果.Name = "ToolStrip計算結果"
        Me.ToolStrip計算結果.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip計算結果.Tag = "19"
        Me.ToolStrip計算結果.Text = "ToolStripButton19"
        Me.ToolStrip計算結果.ToolTipText = "計算結果"
        '
        'ToolStripＸ方向軸組
        '
        Me.ToolStripＸ方向軸組.BackColor = System.Drawing.Color.Black
        Me.ToolStripＸ方向軸組.CheckOnClick = True
        Me.ToolStripＸ方向軸組.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripＸ方向軸組.Image = CType(resources.GetObject("ToolStripＸ方向軸組.Image"), System.Drawing.Image)
        Me.ToolStripＸ方向軸組.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripＸ方向軸組.Name = "ToolStripＸ方向軸組"
        Me.ToolStripＸ方向軸組.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripＸ方向軸組.Tag = "20"
        Me.ToolStripＸ方向軸組.Text = "ToolStripButton20"
        Me.ToolStripＸ方向軸組.ToolTipText = "Ｘ方向軸組"
        '
        'ToolStripＹ方向軸組
        '
        Me.ToolStripＹ方向軸組.BackColor = System.Drawing.Color.Black
        Me.ToolStripＹ方向軸組.CheckOnClick = True
        Me.ToolStripＹ方向軸組.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripＹ方向軸組.Image = CType(resources.GetObject("ToolStripＹ方向軸組.Image"), System.Drawing.Image)
        Me.ToolStripＹ方向軸組.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripＹ方向軸組.Name = "ToolStripＹ方向軸組"
        Me.ToolStripＹ方向軸組.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripＹ方向軸組.Tag = "21"
        Me.ToolStripＹ方向軸組.Text = "ToolStripButton21"
        Me.ToolStripＹ方向軸組.ToolTipText = "Ｙ方向軸組"
        '
        'ToolStrip斜め軸組
        '
        Me.ToolStrip斜め軸組.BackColor = System.Drawing.Color.Black
        Me.ToolStrip斜め軸組.CheckOnClick = True
        Me.ToolStrip斜め軸組.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip斜め軸組.Image = CType(resources.GetObject("ToolStrip斜め軸組.Image"), System.Drawing.Image)
        Me.ToolStrip斜め軸組.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip斜め軸組.Name = "ToolStrip斜め軸組"
        Me.ToolStrip斜め軸組.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip斜め軸組.Tag = "22"
        Me.ToolStrip斜め軸組.Text = "ToolStripButton22"
        Me.ToolStrip斜め軸組.ToolTipText = "斜め軸組"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripヘルプ
        '
        Me.ToolStripヘルプ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripヘルプ.Image = CType(resources.GetObject("ToolStripヘルプ.Image"), System.Drawing.Image)
        Me.ToolStripヘルプ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripヘルプ.Name = "ToolStripヘルプ"
        Me.ToolStripヘルプ.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripヘルプ.Tag = "23"
        Me.ToolStripヘルプ.Text = "ToolStripButton23"
        Me.ToolStripヘルプ.ToolTipText = "Drag&Drop"
        '
        'ToolStripSeparator40
        '
        Me.ToolStripSeparator40.Name = "ToolStripSeparator40"
        Me.ToolStripSeparator40.Size = New System.Drawing.Size(6, 25)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton床剛性)
        Me.GroupBox1.Controls.Add(Me.RadioButtonバルコニー)
        Me.GroupBox1.Controls.Add(Me.RadioButton準耐力壁)
        Me.GroupBox1.Controls.Add(Me.RadioButton耐力壁線)
        Me.GroupBox1.Controls.Add(Me.RadioButton部屋線消去)
        Me.GroupBox1.Controls.Add(Me.RadioButton小屋裏物置)
        Me.GroupBox1.Controls.Add(Me.RadioButton床面積入力)
        Me.GroupBox1.Controls.Add(Me.RadioButton梁入力)
        Me.GroupBox1.Controls.Add(Me.RadioButton柱入力)
        Me.GroupBox1.Controls.Add(Me.RadioButton通り芯入力)
        Me.GroupBox1.Controls.Add(Me.RadioButton壁入力)
        Me.GroupBox1.Controls.Add(Me.RadioButton床入力)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 49)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(55, 153)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'RadioButton床剛性
        '
        Me.RadioButton床剛性.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton床剛性.BackColor = System.Drawing.Color.Lime
        Me.RadioButton床剛性.Image = CType(resources.GetObject("RadioButton床剛性.Image"), System.Drawing.Image)
        Me.RadioButton床剛性.Location = New System.Drawing.Point(27, 79)
        Me.RadioButton床剛性.Name = "RadioButton床剛性"
        Me.RadioButton床剛性.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton床剛性.TabIndex = 18
        Me.RadioButton床剛性.TabStop = True
        Me.RadioButton床剛性.Tag = "11"
        Me.ToolTip1.SetToolTip(Me.RadioButton床剛性, "床剛性")
        Me.RadioButton床剛性.UseVisualStyleBackColor = False
        '
        'RadioButtonバルコニー
        '
        Me.RadioButtonバルコニー.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonバルコニー.BackColor = System.Drawing.Color.Lime
        Me.RadioButtonバルコニー.Image = CType(resources.GetObject("RadioButtonバルコニー.Image"), System.Drawing.Image)
        Me.RadioButtonバルコニー.Location = New System.Drawing.Point(4, 102)
        Me.RadioButtonバルコニー.Name = "RadioButtonバルコニー"
        Me.RadioButtonバルコニー.Size = New System.Drawing.Size(24, 24)
        Me.RadioButtonバルコニー.TabIndex = 17
        Me.RadioButtonバルコニー.TabStop = True
        Me.RadioButtonバルコニー.Tag = "9"
        Me.ToolTip1.SetToolTip(Me.RadioButtonバルコニー, "バルコニー等")
        Me.RadioButtonバルコニー.UseVisualStyleBackColor = False
        Me.RadioButtonバルコニー.Visible = False
        '
        'RadioButton準耐力壁
        '
        Me.RadioButton準耐力壁.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton準耐力壁.BackColor = System.Drawing.Color.Lime
        Me.RadioButton準耐力壁.Image = CType(resources.GetObject("RadioButton準耐力壁.Image"), System.Drawing.Image)
        Me.RadioButton準耐力壁.Location = New System.Drawing.Point(27, 102)
        Me.RadioButton準耐力壁.Name = "RadioButton準耐力壁"
        Me.RadioButton準耐力壁.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton準耐力壁.TabIndex = 16
        Me.RadioButton準耐力壁.TabStop = True
        Me.RadioButton準耐力壁.Tag = "10"
        Me.ToolTip1.SetToolTip(Me.RadioButton準耐力壁, "準耐力壁等")
        Me.RadioButton準耐力壁.UseVisualStyleBackColor = False
        Me.RadioButton準耐力壁.Visible = False
        '
        'RadioButton耐力壁線
        '
        Me.RadioButton耐力壁線.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton耐力壁線.BackColor = System.Drawing.Color.Lime
        Me.RadioButton耐力壁線.Image = CType(resources.GetObject("RadioButton耐力壁線.Image"), System.Drawing.Image)
        Me.RadioButton耐力壁線.Location = New System.Drawing.Point(27, 125)
        Me.RadioButton耐力壁線.Name = "RadioButton耐力壁線"
        Me.RadioButton耐力壁線.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton耐力壁線.TabIndex = 15
        Me.RadioButton耐力壁線.TabStop = True
        Me.RadioButton耐力壁線.Tag = "12"
        Me.ToolTip1.SetToolTip(Me.RadioButton耐力壁線, "耐力壁線")
        Me.RadioButton耐力壁線.UseVisualStyleBackColor = False
        Me.RadioButton耐力壁線.Visible = False
        '
        'RadioButton部屋線消去
        '
        Me.RadioButton部屋線消去.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton部屋線消去.BackColor = System.Drawing.Color.Lime
        Me.RadioButton部屋線消去.Image = CType(resources.GetObject("RadioButton部屋線消去.Image"), System.Drawing.Image)
        Me.RadioButton部屋線消去.Location = New System.Drawing.Point(27, 56)
        Me.RadioButton部屋線消去.Name = "RadioButton部屋線消去"
        Me.RadioButton部屋線消去.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton部屋線消去.TabIndex = 14
        Me.RadioButton部屋線消去.TabStop = True
        Me.RadioButton部屋線消去.Tag = "6"
        Me.ToolTip1.SetToolTip(Me.RadioButton部屋線消去, "部屋線消去")
        Me.RadioButton部屋線消去.UseVisualStyleBackColor = False
        '
        'RadioButton小屋裏物置
        '
        Me.RadioButton小屋裏物置.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton小屋裏物置.BackColor = System.Drawing.Color.Lime
        Me.RadioButton小屋裏物置.Image = CType(resources.GetObject("RadioButton小屋裏物置.Image"), System.Drawing.Image)
        Me.RadioButton小屋裏物置.Location = New System.Drawing.Point(4, 56)
        Me.RadioButton小屋裏物置.Name = "RadioButton小屋裏物置"
        Me.RadioButton小屋裏物置.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton小屋裏物置.TabIndex = 13
        Me.RadioButton小屋裏物置.TabStop = True
        Me.RadioButton小屋裏物置.Tag = "5"
        Me.ToolTip1.SetToolTip(Me.RadioButton小屋裏物置, "小屋裏物置")
        Me.RadioButton小屋裏物置.UseVisualStyleBackColor = False
        '
        'RadioButton床面積入力
        '
        Me.RadioButton床面積入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton床面積入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton床面積入力.Image = CType(resources.GetObject("RadioButton床面積入力.Image"), System.Drawing.Image)
        Me.RadioButton床面積入力.Location = New System.Drawing.Point(4, 124)
        Me.RadioButton床面積入力.Name = "RadioButton床面積入力"
    End Sub
End Class
