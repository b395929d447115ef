Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.Button精密荷軽い = New System.Windows.Forms.Button()
        Me.Label精密設定荷 = New System.Windows.Forms.Label()
        Me.Label精密建物仕 = New System.Windows.Forms.Label()
        Me.Label324 = New System.Windows.Forms.Label()
        Me.Label323 = New System.Windows.Forms.Label()
        Me.GroupBox44 = New System.Windows.Forms.GroupBox()
        Me.Label336 = New System.Windows.Forms.Label()
        Me.Text精密荷せん断 = New System.Windows.Forms.TextBox()
        Me.GroupBox42 = New System.Windows.Forms.GroupBox()
        Me.Button床面積内訳転写 = New System.Windows.Forms.Button()
        Me.Label322 = New System.Windows.Forms.Label()
        Me.Check精層面直入 = New System.Windows.Forms.CheckBox()
        Me.Label精１階面直４ = New System.Windows.Forms.Label()
        Me.Label精１階面直３ = New System.Windows.Forms.Label()
        Me.Label精１階面直２ = New System.Windows.Forms.Label()
        Me.Label精１階面直１ = New System.Windows.Forms.Label()
        Me.Text精１階面直４ = New System.Windows.Forms.TextBox()
        Me.Text精１階面直３ = New System.Windows.Forms.TextBox()
        Me.Text精１階面直２ = New System.Windows.Forms.TextBox()
        Me.Text精１階面直１ = New System.Windows.Forms.TextBox()
        Me.Label332 = New System.Windows.Forms.Label()
        Me.Label精１層面直４ = New System.Windows.Forms.Label()
        Me.Label精２層面直４ = New System.Windows.Forms.Label()
        Me.Label精３層面直４ = New System.Windows.Forms.Label()
        Me.Label精１層面直３ = New System.Windows.Forms.Label()
        Me.Label精２層面直３ = New System.Windows.Forms.Label()
        Me.Label精３層面直３ = New System.Windows.Forms.Label()
        Me.Label精１層面直２ = New System.Windows.Forms.Label()
        Me.Label精２層面直２ = New System.Windows.Forms.Label()
        Me.Label精３層面直２ = New System.Windows.Forms.Label()
        Me.Label精１層面直１ = New System.Windows.Forms.Label()
        Me.Label精２層面直１ = New System.Windows.Forms.Label()
        Me.Label精３層面直１ = New System.Windows.Forms.Label()
        Me.Label318 = New System.Windows.Forms.Label()
        Me.Label319 = New System.Windows.Forms.Label()
        Me.Label320 = New System.Windows.Forms.Label()
        Me.Label321 = New System.Windows.Forms.Label()
        Me.Label325 = New System.Windows.Forms.Label()
        Me.Text精１層面直４ = New System.Windows.Forms.TextBox()
        Me.Text精２層面直４ = New System.Windows.Forms.TextBox()
        Me.Text精３層面直４ = New System.Windows.Forms.TextBox()
        Me.Label326 = New System.Windows.Forms.Label()
        Me.Text精１層面直３ = New System.Windows.Forms.TextBox()
        Me.Text精２層面直３ = New System.Windows.Forms.TextBox()
        Me.Text精３層面直３ = New System.Windows.Forms.TextBox()
        Me.Label327 = New System.Windows.Forms.Label()
        Me.Text精１層面直２ = New System.Windows.Forms.TextBox()
        Me.Text精２層面直２ = New System.Windows.Forms.TextBox()
        Me.Text精３層面直２ = New System.Windows.Forms.TextBox()
        Me.Label328 = New System.Windows.Forms.Label()
        Me.Text精１層面直１ = New System.Windows.Forms.TextBox()
        Me.Text精２層面直１ = New System.Windows.Forms.TextBox()
        Me.Label329 = New System.Windows.Forms.Label()
        Me.Label330 = New System.Windows.Forms.Label()
        Me.Label331 = New System.Windows.Forms.Label()
        Me.Text精３層面直１ = New System.Windows.Forms.TextBox()
        Me.GroupBox41 = New System.Windows.Forms.GroupBox()
        Me.Label精荷設１階５ = New System.Windows.Forms.Label()
        Me.Label精荷設２階５ = New System.Windows.Forms.Label()
        Me.Label精荷設３階５ = New System.Windows.Forms.Label()
        Me.Label精荷設１階４ = New System.Windows.Forms.Label()
        Me.Label精荷設２階４ = New System.Windows.Forms.Label()
        Me.Label精荷設３階４ = New System.Windows.Forms.Label()
        Me.Label精荷設１階３ = New System.Windows.Forms.Label()
        Me.Label精荷設２階３ = New System.Windows.Forms.Label()
        Me.Label精荷設３階３ = New System.Windows.Forms.Label()
        Me.Label精荷設１階２ = New System.Windows.Forms.Label()
        Me.Label精荷設２階２ = New System.Windows.Forms.Label()
        Me.Label精荷設３階２ = New System.Windows.Forms.Label()
        Me.Label精荷設１階１ = New System.Windows.Forms.Label()
        Me.Label精荷設２階１ = New System.Windows.Forms.Label()
        Me.Label精荷設３階１ = New System.Windows.Forms.Label()
        Me.Label282 = New System.Windows.Forms.Label()
        Me.Label283 = New System.Windows.Forms.Label()
        Me.Label284 = New System.Windows.Forms.Label()
        Me.Label285 = New System.Windows.Forms.Label()
        Me.Label286 = New System.Windows.Forms.Label()
        Me.Label281 = New System.Windows.Forms.Label()
        Me.Text精荷設１階７ = New System.Windows.Forms.TextBox()
        Me.Text精荷設２階７ = New System.Windows.Forms.TextBox()
        Me.Text精荷設３階７ = New System.Windows.Forms.TextBox()
        Me.Label280 = New System.Windows.Forms.Label()
        Me.Text精荷設１階６ = New System.Windows.Forms.TextBox()
        Me.Text精荷設２階６ = New System.Windows.Forms.TextBox()
        Me.Text精荷設３階６ = New System.Windows.Forms.TextBox()
        Me.Label279 = New System.Windows.Forms.Label()
        Me.Text精荷設１階５ = New System.Windows.Forms.TextBox()
        Me.Text精荷設２階５ = New System.Windows.Forms.TextBox()
        Me.Text精荷設３階５ = New System.Windows.Forms.TextBox()
        Me.Label278 = New System.Windows.Forms.Label()
        Me.Text精荷設１階４ = New System.Windows.Forms.TextBox()
        Me.Text精荷設２階４ = New System.Windows.Forms.TextBox()
        Me.Text精荷設３階４ = New System.Windows.Forms.TextBox()
        Me.Label277 = New System.Windows.Forms.Label()
        Me.Text精荷設１階３ = New System.Windows.Forms.TextBox()
        Me.Text精荷設２階３ = New System.Windows.Forms.TextBox()
        Me.Text精荷設３階３ = New System.Windows.Forms.TextBox()
        Me.Label276 = New System.Windows.Forms.Label()
        Me.Text精荷設１階２ = New System.Windows.Forms.TextBox()
        Me.Text精荷設２階２ = New System.Windows.Forms.TextBox()
        Me.Text精荷設３階２ = New System.Windows.Forms.TextBox()
        Me.Label275 = New System.Windows.Forms.Label()
        Me.Text精荷設１階１ = New System.Windows.Forms.TextBox()
        Me.Text精荷設２階１ = New System.Windows.Forms.TextBox()
        Me.Label272 = New System.Windows.Forms.Label()
        Me.Label273 = New System.Windows.Forms.Label()
        Me.Label274 = New System.Windows.Forms.Label()
        Me.Text精荷設３階１ = New System.Windows.Forms.TextBox()
        Me.Panel上部構造評点 = New System.Windows.Forms.Panel()
        Me.Button上部構造戻る = New System.Windows.Forms.Button()
        Me.GroupBox45 = New System.Windows.Forms.GroupBox()
        Me.Label343 = New System.Windows.Forms.Label()
        Me.Label342 = New System.Windows.Forms.Label()
        Me.Label341 = New System.Windows.Forms.Label()
        Me.Label340 = New System.Windows.Forms.Label()
        Me.Label339 = New System.Windows.Forms.Label()
        Me.Label338 = New System.Windows.Forms.Label()
        Me.Label337 = New System.Windows.Forms.Label()
        Me.Label335 = New System.Windows.Forms.Label()
        Me.ShapeContainer14 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape215 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape214 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape213 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape212 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape211 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape210 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape209 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape208 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.GroupBox46 = New System.Windows.Forms.GroupBox()
        Me.Group精密開口 = New System.Windows.Forms.GroupBox()
        Me.GroupBox48 = New System.Windows.Forms.GroupBox()
        Me.Group精密接合 = New System.Windows.Forms.GroupBox()
        Me.Group精密基礎 = New System.Windows.Forms.GroupBox()
        Me.Group精密劣化 = New System.Windows.Forms.GroupBox()
        Me.Group精密Box = New System.Windows.Forms.GroupBox()
        Me.Panel積雪割増 = New System.Windows.Forms.Panel()
        Me.Label300 = New System.Windows.Forms.Label()
        Me.Text積割増計5 = New System.Windows.Forms.TextBox()
        Me.Text積割増計4 = New System.Windows.Forms.TextBox()
        Me.Text積割増計3 = New System.Windows.Forms.TextBox()
        Me.Text積割増計2 = New System.Windows.Forms.TextBox()
        Me.Text積割増計1 = New System.Windows.Forms.TextBox()
        Me.Label299 = New System.Windows.Forms.Label()
        Me.Label298 = New System.Windows.Forms.Label()
        Me.Label297 = New System.Windows.Forms.Label()
        Me.Label296 = New System.Windows.Forms.Label()
        Me.Label295 = New System.Windows.Forms.Label()
        Me.Label294 = New System.Windows.Forms.Label()
        Me.Button積雪割増3 = New System.Windows.Forms.Button()
        Me.Button積雪割増2 = New System.Windows.Forms.Button()
        Me.ListBox6 = New System.Windows.Forms.ListBox()
        Me.ListBox5 = New System.Windows.Forms.ListBox()
        Me.Panel計測 = New System.Windows.Forms.Panel()
        Me.Label306 = New System.Windows.Forms.Label()
        Me.Label309 = New System.Windows.Forms.Label()
        Me.Label計測表示 = New System.Windows.Forms.Label()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ListBox7 = New System.Windows.Forms.ListBox()
        Me.ListBox8 = New System.Windows.Forms.ListBox()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel部屋名編集.SuspendLayout()
        Me.Panel座標面積.SuspendLayout()
        Me.Panelドラッグドロップ.SuspendLayout()
        Me.Panel筋かい表.SuspendLayout()
        Me.GroupBox54.SuspendLayout()
        Me.GroupBox43.SuspendLayout()
        Me.Panel入力状態.SuspendLayout()
        Me.ShigutiMainBord.SuspendLayout()
        CType(Me.ShigutiSubBord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panelグリッド分割.SuspendLayout()
        Me.Panel上下階枠.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel設計概要.SuspendLayout()
        Me.Group必要耐力精密.SuspendLayout()
        Me.GroupBox39.SuspendLayout()
        Me.Group上部構造評点精密.SuspendLayout()
        Me.Group上部構造評点一般.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Group必要耐力一般.SuspendLayout()
        Me.Group切り上げ.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.Group最深積雪量.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.Group床仕様.SuspendLayout()
        Me.Group接合部仕様.SuspendLayout()
        Me.Panel精密接合部仕様.SuspendLayout()
        Me.Panel接合３階.SuspendLayout()
        Me.Panel接合２階.SuspendLayout()
        Me.Panel接合１階.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Group制震金具.SuspendLayout()
        Me.GroupBox36.SuspendLayout()
        Me.GroupBox35.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel特殊壁.SuspendLayout()
        CType(Me.Picture特殊壁, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Group無開口壁率.SuspendLayout()
        Me.Group無開口壁率Y.SuspendLayout()
        Me.Group無開口壁率X.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.Group劣化低減係数.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox34.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.Panel床面積.SuspendLayout()
        Me.Group壁率比面積.SuspendLayout()
        Me.Group壁率比面積３階.SuspendLayout()
        CType(Me.Numeric３階壁率面積右, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric３階壁率面積左, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric３階壁率面積下, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric３階壁率面積上, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Group壁率比面積２階.SuspendLayout()
        CType(Me.Numeric２階壁率面積右, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric２階壁率面積左, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric２階壁率面積下, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric２階壁率面積上, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Group壁率比面積１階.SuspendLayout()
        CType(Me.Numeric１階壁率面積右, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric１階壁率面積左, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric１階壁率面積下, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric１階壁率面積上, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox49.SuspendLayout()
        Me.Group支持重量計算.SuspendLayout()
        CType(Me.Numeric３階考無床, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric３階吹抜, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric３階小屋裏, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric３階床面積, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric２階考無置換床, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric２階考無床, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric２階吹抜, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric２階ＯＨ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric２階ＢＡＬ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric２階小屋裏, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric２階床面積, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric１階考無置換床, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric１階ポーチ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric１階ＯＨ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric１階ＢＡＬ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric１階小屋裏, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric１階床面積, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.GroupBox51.SuspendLayout()
        Me.GroupBox50.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.Group特殊床倍率.SuspendLayout()
        Me.Panel壁仕様複写.SuspendLayout()
        Me.GroupBox38.SuspendLayout()
        Me.GroupBox52.SuspendLayout()
        Me.Group原点.SuspendLayout()
        Me.Panel属性移動.SuspendLayout()
        Me.Panel進捗.SuspendLayout()
        Me.Group特壁倍率.SuspendLayout()
        Me.Group特筋かい.SuspendLayout()
        CType(Me.main_bord, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sub_bord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel計算内容変更.SuspendLayout()
        Me.Panel形状割係.SuspendLayout()
        Me.Panel壁仕様設定新.SuspendLayout()
        Me.Group接合仕様低減.SuspendLayout()
        Me.Panel壁仕様変更表.SuspendLayout()
        Me.GroupBox37.SuspendLayout()
        Me.GroupBox40.SuspendLayout()
        Me.Panel耐震Converter.SuspendLayout()
        Me.Panel精密荷重設定.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox44.SuspendLayout()
        Me.GroupBox42.SuspendLayout()
        Me.GroupBox41.SuspendLayout()
        Me.Panel上部構造評点.SuspendLayout()
        Me.GroupBox45.SuspendLayout()
        Me.GroupBox46.SuspendLayout()
        Me.Group精密開口.SuspendLayout()
        Me.GroupBox48.SuspendLayout()
        Me.Group精密接合.SuspendLayout()
        Me.Group精密基礎.SuspendLayout()
        Me.Group精密劣化.SuspendLayout()
        Me.Group精密Box.SuspendLayout()
        Me.Panel積雪割増.SuspendLayout()
        Me.Panel計測.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 753)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(909, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        Me.StatusStrip1.Visible = False
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel1.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(624, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.AutoSize = False
        Me.ToolStripStatusLabel2.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel2.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(90, 17)
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.AutoSize = False
        Me.ToolStripStatusLabel3.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel3.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(90, 17)
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.AutoSize = False
        Me.ToolStripStatusLabel4.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel4.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(90, 17)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.White
        Me.MenuStrip1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem, Me.読込履歴ToolStripMenuItem, Me.編集ToolStripMenuItem, Me.表示ToolStripMenuItem, Me.表示２ToolStripMenuItem, Me.印刷ToolStripMenuItem, Me.環境設定ToolStripMenuItem, Me.ヘルプToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(984, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新規作成ToolStripMenuItem, Me.ToolStripSeparator7, Me.開くToolStripMenuItem, Me.AUTO開くToolStripMenuItem, Me.ToolStripSeparator43, Me.フォルダ変更ToolStripMenuItem, Me.フォルダクリップToolStripMenuItem, Me.ToolStripSeparator6, Me.上書き保存ToolStripMenuItem, Me.名前を付けて保存ToolStripMenuItem, Me.耐震Ⅲ保存ToolStripMenuItem, Me.ToolStripSeparator8, Me.バックＤＡＴＡ読込ToolStripMenuItem, Me.読込バックデータ保存ToolStripMenuItem, Me.読込バックデータ破棄ToolStripMenuItem, Me.ToolStripSeparator9, Me.環境設定削除ToolStripMenuItem, Me.回避措置ToolStripMenuItem, Me.ToolStripSeparator37, Me.テキスト全選択ToolStripMenuItem, Me.ToolStripSeparator24, Me.ＤＸＦ出力ToolStripMenuItem, Me.倒壊解析用ToolStripMenuItem, Me.ToolStripSeparator10, Me.壁重複整理ToolStripMenuItem, Me.部屋整理ToolStripMenuItem, Me.ToolStripSeparator23, Me.フォルダ確認ToolStripMenuItem, Me.ToolStripSeparator11, Me.終了ToolStripMenuItem})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.ファイルToolStripMenuItem.Text = "ファイル"
        '
        '新規作成ToolStripMenuItem
        '
        Me.新規作成ToolStripMenuItem.Name = "新規作成ToolStripMenuItem"
        Me.新規作成ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.新規作成ToolStripMenuItem.Text = "新規作成"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(331, 6)
        '
        '開くToolStripMenuItem
        '
        Me.開くToolStripMenuItem.Name = "開くToolStripMenuItem"
        Me.開くToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.開くToolStripMenuItem.Text = "開　く"
        '
        'AUTO開くToolStripMenuItem
        '
        Me.AUTO開くToolStripMenuItem.Name = "AUTO開くToolStripMenuItem"
        Me.AUTO開くToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.AUTO開くToolStripMenuItem.Text = "自動保存ＤＡＴＡ開く"
        Me.AUTO開くToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator43
        '
        Me.ToolStripSeparator43.Name = "ToolStripSeparator43"
        Me.ToolStripSeparator43.Size = New System.Drawing.Size(331, 6)
        '
        'フォルダ変更ToolStripMenuItem
        '
        Me.フォルダ変更ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.デフォルトフォルダToolStripMenuItem, Me.退避フォルダToolStripMenuItem})
        Me.フォルダ変更ToolStripMenuItem.Name = "フォルダ変更ToolStripMenuItem"
        Me.フォルダ変更ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.フォルダ変更ToolStripMenuItem.Text = "DATAフォルダから開く"
        '
        'デフォルトフォルダToolStripMenuItem
        '
        Me.デフォルトフォルダToolStripMenuItem.Name = "デフォルトフォルダToolStripMenuItem"
        Me.デフォルトフォルダToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.デフォルトフォルダToolStripMenuItem.Text = "デフォルトフォルダから開く"
        '
        '退避フォルダToolStripMenuItem
        '
        Me.退避フォルダToolStripMenuItem.Name = "退避フォルダToolStripMenuItem"
        Me.退避フォルダToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.退避フォルダToolStripMenuItem.Text = "退避フォルダから開く"
        '
        'フォルダクリップToolStripMenuItem
        '
        Me.フォルダクリップToolStripMenuItem.Name = "フォルダクリップToolStripMenuItem"
        Me.フォルダクリップToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.フォルダクリップToolStripMenuItem.Text = "DATAフォルダをクリップボードへ"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(331, 6)
        '
        '上書き保存ToolStripMenuItem
        '
        Me.上書き保存ToolStripMenuItem.Name = "上書き保存ToolStripMenuItem"
        Me.上書き保存ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.上書き保存ToolStripMenuItem.Text = "上書き保存"
        '
        '名前を付けて保存ToolStripMenuItem
        '
        Me.名前を付けて保存ToolStripMenuItem.Name = "名前を付けて保存ToolStripMenuItem"
        Me.名前を付けて保存ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.名前を付けて保存ToolStripMenuItem.Text = "名前を付けて保存"
        '
        '耐震Ⅲ保存ToolStripMenuItem
        '
        Me.耐震Ⅲ保存ToolStripMenuItem.Name = "耐震Ⅲ保存ToolStripMenuItem"
        Me.耐震Ⅲ保存ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.耐震Ⅲ保存ToolStripMenuItem.Text = "耐震Ⅲ用保存"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(331, 6)
        '
        'バックＤＡＴＡ読込ToolStripMenuItem
        '
        Me.バックＤＡＴＡ読込ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新規ＤＸＦ読込ToolStripMenuItem, Me.保存ＤＡＴＡ読込ToolStripMenuItem})
        Me.バックＤＡＴＡ読込ToolStripMenuItem.Name = "バックＤＡＴＡ読込ToolStripMenuItem"
        Me.バックＤＡＴＡ読込ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.バックＤＡＴＡ読込ToolStripMenuItem.Text = "バックデータ読込"
        '
        '新規ＤＸＦ読込ToolStripMenuItem
        '
        Me.新規ＤＸＦ読込ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.原点中央ToolStripMenuItem, Me.原点左上ToolStripMenuItem, Me.原点右上ToolStripMenuItem, Me.原点左下ToolStripMenuItem, Me.原点右下ToolStripMenuItem})
        Me.新規ＤＸＦ読込ToolStripMenuItem.Name = "新規ＤＸＦ読込ToolStripMenuItem"
        Me.新規ＤＸＦ読込ToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.新規ＤＸＦ読込ToolStripMenuItem.Text = "新規ＤＸＦ読込"
        '
        '原点中央ToolStripMenuItem
        '
        Me.原点中央ToolStripMenuItem.Name = "原点中央ToolStripMenuItem"
        Me.原点中央ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.原点中央ToolStripMenuItem.Tag = "4"
        Me.原点中央ToolStripMenuItem.Text = "原点中央"
        '
        '原点左上ToolStripMenuItem
        '
        Me.原点左上ToolStripMenuItem.Name = "原点左上ToolStripMenuItem"
        Me.原点左上ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.原点左上ToolStripMenuItem.Tag = "0"
        Me.原点左上ToolStripMenuItem.Text = "原点左上"
        '
        '原点右上ToolStripMenuItem
        '
        Me.原点右上ToolStripMenuItem.Name = "原点右上ToolStripMenuItem"
        Me.原点右上ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.原点右上ToolStripMenuItem.Tag = "1"
        Me.原点右上ToolStripMenuItem.Text = "原点右上"
        '
        '原点左下ToolStripMenuItem
        '
        Me.原点左下ToolStripMenuItem.Name = "原点左下ToolStripMenuItem"
        Me.原点左下ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.原点左下ToolStripMenuItem.Tag = "2"
        Me.原点左下ToolStripMenuItem.Text = "原点左下"
        '
        '原点右下ToolStripMenuItem
        '
        Me.原点右下ToolStripMenuItem.Name = "原点右下ToolStripMenuItem"
        Me.原点右下ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.原点右下ToolStripMenuItem.Tag = "3"
        Me.原点右下ToolStripMenuItem.Text = "原点右下"
        '
        '保存ＤＡＴＡ読込ToolStripMenuItem
        '
        Me.保存ＤＡＴＡ読込ToolStripMenuItem.Name = "保存ＤＡＴＡ読込ToolStripMenuItem"
        Me.保存ＤＡＴＡ読込ToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.保存ＤＡＴＡ読込ToolStripMenuItem.Text = "保存ＤＡＴＡ読込"
        '
        '読込バックデータ保存ToolStripMenuItem
        '
        Me.読込バックデータ保存ToolStripMenuItem.Name = "読込バックデータ保存ToolStripMenuItem"
        Me.読込バックデータ保存ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.読込バックデータ保存ToolStripMenuItem.Text = "読込バックデータ保存"
        '
        '読込バックデータ破棄ToolStripMenuItem
        '
        Me.読込バックデータ破棄ToolStripMenuItem.Name = "読込バックデータ破棄ToolStripMenuItem"
        Me.読込バックデータ破棄ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.読込バックデータ破棄ToolStripMenuItem.Text = "読込バックデータ破棄"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(331, 6)
        '
        '環境設定削除ToolStripMenuItem
        '
        Me.環境設定削除ToolStripMenuItem.Name = "環境設定削除ToolStripMenuItem"
        Me.環境設定削除ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.環境設定削除ToolStripMenuItem.Text = "環境設定削除"
        '
        '回避措置ToolStripMenuItem
        '
        Me.回避措置ToolStripMenuItem.Name = "回避措置ToolStripMenuItem"
        Me.回避措置ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.回避措置ToolStripMenuItem.Text = "異常終了後の回避措置"
        '
        'ToolStripSeparator37
        '
        Me.ToolStripSeparator37.Name = "ToolStripSeparator37"
        Me.ToolStripSeparator37.Size = New System.Drawing.Size(331, 6)
        '
        'テキスト全選択ToolStripMenuItem
        '
        Me.テキスト全選択ToolStripMenuItem.Name = "テキスト全選択ToolStripMenuItem"
        Me.テキスト全選択ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.テキスト全選択ToolStripMenuItem.Text = "入力枠の文字をマウスクリックで選択状態にする"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(331, 6)
        '
        'ＤＸＦ出力ToolStripMenuItem
        '
        Me.ＤＸＦ出力ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ＤＸＦ出力当階ToolStripMenuItem, Me.ＤＸＦ出力全階ToolStripMenuItem})
        Me.ＤＸＦ出力ToolStripMenuItem.Name = "ＤＸＦ出力ToolStripMenuItem"
        Me.ＤＸＦ出力ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.ＤＸＦ出力ToolStripMenuItem.Text = "平面図ＤＸＦ出力"
        '
        'ＤＸＦ出力当階ToolStripMenuItem
        '
        Me.ＤＸＦ出力当階ToolStripMenuItem.Name = "ＤＸＦ出力当階ToolStripMenuItem"
        Me.ＤＸＦ出力当階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.ＤＸＦ出力当階ToolStripMenuItem.Text = "表示階"
        '
        'ＤＸＦ出力全階ToolStripMenuItem
        '
        Me.ＤＸＦ出力全階ToolStripMenuItem.Name = "ＤＸＦ出力全階ToolStripMenuItem"
        Me.ＤＸＦ出力全階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.ＤＸＦ出力全階ToolStripMenuItem.Text = "全階"
        '
        '倒壊解析用ToolStripMenuItem
        '
        Me.倒壊解析用ToolStripMenuItem.Name = "倒壊解析用ToolStripMenuItem"
        Me.倒壊解析用ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.倒壊解析用ToolStripMenuItem.Text = "倒壊解析用データ出力"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(331, 6)
        '
        '壁重複整理ToolStripMenuItem
        '
        Me.壁重複整理ToolStripMenuItem.Name = "壁重複整理ToolStripMenuItem"
        Me.壁重複整理ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.壁重複整理ToolStripMenuItem.Text = "壁重複整理"
        '
        '部屋整理ToolStripMenuItem
        '
        Me.部屋整理ToolStripMenuItem.Name = "部屋整理ToolStripMenuItem"
        Me.部屋整理ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.部屋整理ToolStripMenuItem.Text = "四角床・三角床重複等整理"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(331, 6)
        '
        'フォルダ確認ToolStripMenuItem
        '
        Me.フォルダ確認ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.フォルダ確認１ToolStripMenuItem, Me.フォルダ確認２ToolStripMenuItem})
        Me.フォルダ確認ToolStripMenuItem.Name = "フォルダ確認ToolStripMenuItem"
        Me.フォルダ確認ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.フォルダ確認ToolStripMenuItem.Text = "耐震Check5フォルダ内確認"
        '
        'フォルダ確認１ToolStripMenuItem
        '
        Me.フォルダ確認１ToolStripMenuItem.Name = "フォルダ確認１ToolStripMenuItem"
        Me.フォルダ確認１ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.フォルダ確認１ToolStripMenuItem.Tag = "1"
        Me.フォルダ確認１ToolStripMenuItem.Text = "本体フォルダ"
        '
        'フォルダ確認２ToolStripMenuItem
        '
        Me.フォルダ確認２ToolStripMenuItem.Name = "フォルダ確認２ToolStripMenuItem"
        Me.フォルダ確認２ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.フォルダ確認２ToolStripMenuItem.Tag = "2"
        Me.フォルダ確認２ToolStripMenuItem.Text = "デフォルトDATAフォルダ"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(331, 6)
        '
        '終了ToolStripMenuItem
        '
        Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
        Me.終了ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.終了ToolStripMenuItem.Text = "終　了"
        '
        '読込履歴ToolStripMenuItem
        '
        Me.読込履歴ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.読込履歴01ToolStripMenuItem, Me.読込履歴02ToolStripMenuItem, Me.読込履歴03ToolStripMenuItem, Me.読込履歴04ToolStripMenuItem, Me.読込履歴05ToolStripMenuItem, Me.読込履歴06ToolStripMenuItem, Me.読込履歴07ToolStripMenuItem, Me.読込履歴08ToolStripMenuItem, Me.読込履歴09ToolStripMenuItem, Me.読込履歴10ToolStripMenuItem, Me.読込履歴11ToolStripMenuItem, Me.読込履歴12ToolStripMenuItem, Me.読込履歴13ToolStripMenuItem, Me.読込履歴14ToolStripMenuItem, Me.読込履歴15ToolStripMenuItem, Me.読込履歴16ToolStripMenuItem, Me.読込履歴17ToolStripMenuItem, Me.読込履歴18ToolStripMenuItem, Me.読込履歴19ToolStripMenuItem, Me.読込履歴20ToolStripMenuItem, Me.読込履歴クリアToolStripMenuItem})
        Me.読込履歴ToolStripMenuItem.Name = "読込履歴ToolStripMenuItem"
        Me.読込履歴ToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.読込履歴ToolStripMenuItem.Text = "読込履歴"
        '
        '読込履歴01ToolStripMenuItem
        '
        Me.読込履歴01ToolStripMenuItem.Name = "読込履歴01ToolStripMenuItem"
        Me.読込履歴01ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴01ToolStripMenuItem.Tag = "1"
        Me.読込履歴01ToolStripMenuItem.Text = "読込履歴01"
        Me.読込履歴01ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴01ToolStripMenuItem.Visible = False
        '
        '読込履歴02ToolStripMenuItem
        '
        Me.読込履歴02ToolStripMenuItem.Name = "読込履歴02ToolStripMenuItem"
        Me.読込履歴02ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴02ToolStripMenuItem.Tag = "2"
        Me.読込履歴02ToolStripMenuItem.Text = "読込履歴02"
        Me.読込履歴02ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴02ToolStripMenuItem.Visible = False
        '
        '読込履歴03ToolStripMenuItem
        '
        Me.読込履歴03ToolStripMenuItem.Name = "読込履歴03ToolStripMenuItem"
        Me.読込履歴03ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴03ToolStripMenuItem.Tag = "3"
        Me.読込履歴03ToolStripMenuItem.Text = "読込履歴03"
        Me.読込履歴03ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴03ToolStripMenuItem.Visible = False
        '
        '読込履歴04ToolStripMenuItem
        '
        Me.読込履歴04ToolStripMenuItem.Name = "読込履歴04ToolStripMenuItem"
        Me.読込履歴04ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴04ToolStripMenuItem.Tag = "4"
        Me.読込履歴04ToolStripMenuItem.Text = "読込履歴04"
        Me.読込履歴04ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴04ToolStripMenuItem.Visible = False
        '
        '読込履歴05ToolStripMenuItem
        '
        Me.読込履歴05ToolStripMenuItem.Name = "読込履歴05ToolStripMenuItem"
        Me.読込履歴05ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴05ToolStripMenuItem.Tag = "5"
        Me.読込履歴05ToolStripMenuItem.Text = "読込履歴05"
        Me.読込履歴05ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴05ToolStripMenuItem.Visible = False
        '
        '読込履歴06ToolStripMenuItem
        '
        Me.読込履歴06ToolStripMenuItem.Name = "読込履歴06ToolStripMenuItem"
        Me.読込履歴06ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴06ToolStripMenuItem.Tag = "6"
        Me.読込履歴06ToolStripMenuItem.Text = "読込履歴06"
        Me.読込履歴06ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴06ToolStripMenuItem.Visible = False
        '
        '読込履歴07ToolStripMenuItem
        '
        Me.読込履歴07ToolStripMenuItem.Name = "読込履歴07ToolStripMenuItem"
        Me.読込履歴07ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴07ToolStripMenuItem.Tag = "7"
        Me.読込履歴07ToolStripMenuItem.Text = "読込履歴07"
        Me.読込履歴07ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴07ToolStripMenuItem.Visible = False
        '
        '読込履歴08ToolStripMenuItem
        '
        Me.読込履歴08ToolStripMenuItem.Name = "読込履歴08ToolStripMenuItem"
        Me.読込履歴08ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴08ToolStripMenuItem.Tag = "8"
        Me.読込履歴08ToolStripMenuItem.Text = "読込履歴08"
        Me.読込履歴08ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴08ToolStripMenuItem.Visible = False
        '
        '読込履歴09ToolStripMenuItem
        '
        Me.読込履歴09ToolStripMenuItem.Name = "読込履歴09ToolStripMenuItem"
        Me.読込履歴09ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴09ToolStripMenuItem.Tag = "9"
        Me.読込履歴09ToolStripMenuItem.Text = "読込履歴09"
        Me.読込履歴09ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴09ToolStripMenuItem.Visible = False
        '
        '読込履歴10ToolStripMenuItem
        '
        Me.読込履歴10ToolStripMenuItem.Name = "読込履歴10ToolStripMenuItem"
        Me.読込履歴10ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴10ToolStripMenuItem.Tag = "10"
        Me.読込履歴10ToolStripMenuItem.Text = "読込履歴10"
        Me.読込履歴10ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴10ToolStripMenuItem.Visible = False
        '
        '読込履歴11ToolStripMenuItem
        '
        Me.読込履歴11ToolStripMenuItem.Name = "読込履歴11ToolStripMenuItem"
        Me.読込履歴11ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴11ToolStripMenuItem.Tag = "11"
        Me.読込履歴11ToolStripMenuItem.Text = "読込履歴11"
        Me.読込履歴11ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴11ToolStripMenuItem.Visible = False
        '
        '読込履歴12ToolStripMenuItem
        '
        Me.読込履歴12ToolStripMenuItem.Name = "読込履歴12ToolStripMenuItem"
        Me.読込履歴12ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴12ToolStripMenuItem.Tag = "12"
        Me.読込履歴12ToolStripMenuItem.Text = "読込履歴12"
        Me.読込履歴12ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴12ToolStripMenuItem.Visible = False
        '
        '読込履歴13ToolStripMenuItem
        '
        Me.読込履歴13ToolStripMenuItem.Name = "読込履歴13ToolStripMenuItem"
        Me.読込履歴13ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴13ToolStripMenuItem.Tag = "13"
        Me.読込履歴13ToolStripMenuItem.Text = "読込履歴13"
        Me.読込履歴13ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴13ToolStripMenuItem.Visible = False
        '
        '読込履歴14ToolStripMenuItem
        '
        Me.読込履歴14ToolStripMenuItem.Name = "読込履歴14ToolStripMenuItem"
        Me.読込履歴14ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴14ToolStripMenuItem.Tag = "14"
        Me.読込履歴14ToolStripMenuItem.Text = "読込履歴14"
        Me.読込履歴14ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴14ToolStripMenuItem.Visible = False
        '
        '読込履歴15ToolStripMenuItem
        '
        Me.読込履歴15ToolStripMenuItem.Name = "読込履歴15ToolStripMenuItem"
        Me.読込履歴15ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴15ToolStripMenuItem.Tag = "15"
        Me.読込履歴15ToolStripMenuItem.Text = "読込履歴15"
        Me.読込履歴15ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴15ToolStripMenuItem.Visible = False
        '
        '読込履歴16ToolStripMenuItem
        '
        Me.読込履歴16ToolStripMenuItem.Name = "読込履歴16ToolStripMenuItem"
        Me.読込履歴16ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴16ToolStripMenuItem.Tag = "16"
        Me.読込履歴16ToolStripMenuItem.Text = "読込履歴16"
        Me.読込履歴16ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴16ToolStripMenuItem.Visible = False
        '
        '読込履歴17ToolStripMenuItem
        '
        Me.読込履歴17ToolStripMenuItem.Name = "読込履歴17ToolStripMenuItem"
        Me.読込履歴17ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴17ToolStripMenuItem.Tag = "17"
        Me.読込履歴17ToolStripMenuItem.Text = "読込履歴17"
        Me.読込履歴17ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴17ToolStripMenuItem.Visible = False
        '
        '読込履歴18ToolStripMenuItem
        '
        Me.読込履歴18ToolStripMenuItem.Name = "読込履歴18ToolStripMenuItem"
        Me.読込履歴18ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴18ToolStripMenuItem.Tag = "18"
        Me.読込履歴18ToolStripMenuItem.Text = "読込履歴18"
        Me.読込履歴18ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴18ToolStripMenuItem.Visible = False
        '
        '読込履歴19ToolStripMenuItem
        '
        Me.読込履歴19ToolStripMenuItem.Name = "読込履歴19ToolStripMenuItem"
        Me.読込履歴19ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴19ToolStripMenuItem.Tag = "19"
        Me.読込履歴19ToolStripMenuItem.Text = "読込履歴19"
        Me.読込履歴19ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴19ToolStripMenuItem.Visible = False
        '
        '読込履歴20ToolStripMenuItem
        '
        Me.読込履歴20ToolStripMenuItem.Name = "読込履歴20ToolStripMenuItem"
        Me.読込履歴20ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴20ToolStripMenuItem.Tag = "20"
        Me.読込履歴20ToolStripMenuItem.Text = "読込履歴20"
        Me.読込履歴20ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴20ToolStripMenuItem.Visible = False
        '
        '読込履歴クリアToolStripMenuItem
        '
        Me.読込履歴クリアToolStripMenuItem.Name = "読込履歴クリアToolStripMenuItem"
        Me.読込履歴クリアToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴クリアToolStripMenuItem.Text = "全読込履歴削除"
        Me.読込履歴クリアToolStripMenuItem.Visible = False
        '
        '編集ToolStripMenuItem
        '
        Me.編集ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.戻るToolStripMenuItem, Me.選択解除ToolStripMenuItem, Me.属性編集ToolStripMenuItem, Me.ToolStripSeparator12, Me.原点移動ToolStripMenuItem, Me.データ２点移動ToolStripMenuItem, Me.原点自動移動ToolStripMenuItem, Me.ToolStripSeparator13, Me.補助線全削除ToolStripMenuItem, Me.補助線延長ToolStripMenuItem, Me.補助線連結ToolStripMenuItem, Me.ToolStripSeparator14, Me.四角床全削除ToolStripMenuItem, Me.三角床全削除ToolStripMenuItem, Me.小屋裏物置全削除ToolStripMenuItem, Me.部屋線消去全削除ToolStripMenuItem, Me.耐力壁全削除ToolStripMenuItem, Me.制震金全削除ToolStripMenuItem, Me.斜め壁削除ToolStripMenuItem, Me.単柱全削除ToolStripMenuItem, Me.通し柱全削除ToolStripMenuItem, Me.出隅柱全削除ToolStripMenuItem, Me.垂壁全削除ToolStripMenuItem, Me.梁全削除ToolStripMenuItem, Me.床剛性全削除ToolStripMenuItem, Me.火打全削除ToolStripMenuItem, Me.室名リストの修正ToolStripMenuItem, Me.Ｌ１１階中柱２階出隅柱ToolStripMenuItem, Me.通り芯一括作成ToolStripMenuItem, Me.通り芯全削除ToolStripMenuItem, Me.通芯任意一括ToolStripMenuItem, Me.通芯座標一括ToolStripMenuItem, Me.ToolStripSeparator20, Me.表示座標範囲外削除ToolStripMenuItem, Me.表示座標範囲線削除ToolStripMenuItem})
        Me.編集ToolStripMenuItem.Name = "編集ToolStripMenuItem"
        Me.編集ToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.編集ToolStripMenuItem.Text = "編　集"
        '
        '戻るToolStripMenuItem
        '
        Me.戻るToolStripMenuItem.Name = "戻るToolStripMenuItem"
        Me.戻るToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.戻るToolStripMenuItem.Text = "１つ戻る"
        '
        '選択解除ToolStripMenuItem
        '
        Me.選択解除ToolStripMenuItem.Name = "選択解除ToolStripMenuItem"
        Me.選択解除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.選択解除ToolStripMenuItem.Text = "選択解除"
        Me.選択解除ToolStripMenuItem.Visible = False
        '
        '属性編集ToolStripMenuItem
        '
        Me.属性編集ToolStripMenuItem.Name = "属性編集ToolStripMenuItem"
        Me.属性編集ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.属性編集ToolStripMenuItem.Text = "属性編集"
        Me.属性編集ToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(223, 6)
        '
        '原点移動ToolStripMenuItem
        '
        Me.原点移動ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.移動するToolStripMenuItem, Me.前に戻すToolStripMenuItem})
        Me.原点移動ToolStripMenuItem.Name = "原点移動ToolStripMenuItem"
        Me.原点移動ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.原点移動ToolStripMenuItem.Text = "原点移動"
        '
        '移動するToolStripMenuItem
        '
        Me.移動するToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.全ＤＡＴＡToolStripMenuItem, Me.表示階ToolStripMenuItem})
        Me.移動するToolStripMenuItem.Name = "移動するToolStripMenuItem"
        Me.移動するToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.移動するToolStripMenuItem.Text = "移動する"
        '
        '全ＤＡＴＡToolStripMenuItem
        '
        Me.全ＤＡＴＡToolStripMenuItem.Name = "全ＤＡＴＡToolStripMenuItem"
        Me.全ＤＡＴＡToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.全ＤＡＴＡToolStripMenuItem.Tag = "1"
        Me.全ＤＡＴＡToolStripMenuItem.Text = "全階"
        '
        '表示階ToolStripMenuItem
        '
        Me.表示階ToolStripMenuItem.Name = "表示階ToolStripMenuItem"
        Me.表示階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.表示階ToolStripMenuItem.Tag = "2"
        Me.表示階ToolStripMenuItem.Text = "表示階"
        '
        '前に戻すToolStripMenuItem
        '
        Me.前に戻すToolStripMenuItem.Name = "前に戻すToolStripMenuItem"
        Me.前に戻すToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.前に戻すToolStripMenuItem.Tag = "10"
        Me.前に戻すToolStripMenuItem.Text = "前に戻す"
        '
        'データ２点移動ToolStripMenuItem
        '
        Me.データ２点移動ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.移動する２ToolStripMenuItem, Me.前に戻す２ToolStripMenuItem})
        Me.データ２点移動ToolStripMenuItem.Name = "データ２点移動ToolStripMenuItem"
        Me.データ２点移動ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.データ２点移動ToolStripMenuItem.Text = "データ２点移動"
        '
        '移動する２ToolStripMenuItem
        '
        Me.移動する２ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.全ＤＡＴＡ２ToolStripMenuItem, Me.表示階２ToolStripMenuItem})
        Me.移動する２ToolStripMenuItem.Name = "移動する２ToolStripMenuItem"
        Me.移動する２ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.移動する２ToolStripMenuItem.Text = "移動する"
        '
        '全ＤＡＴＡ２ToolStripMenuItem
        '
        Me.全ＤＡＴＡ２ToolStripMenuItem.Name = "全ＤＡＴＡ２ToolStripMenuItem"
        Me.全ＤＡＴＡ２ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.全ＤＡＴＡ２ToolStripMenuItem.Tag = "1"
        Me.全ＤＡＴＡ２ToolStripMenuItem.Text = "全階"
        '
        '表示階２ToolStripMenuItem
        '
        Me.表示階２ToolStripMenuItem.Name = "表示階２ToolStripMenuItem"
        Me.表示階２ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.表示階２ToolStripMenuItem.Tag = "2"
        Me.表示階２ToolStripMenuItem.Text = "表示階"
        '
        '前に戻す２ToolStripMenuItem
        '
        Me.前に戻す２ToolStripMenuItem.Name = "前に戻す２ToolStripMenuItem"
        Me.前に戻す２ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.前に戻す２ToolStripMenuItem.Tag = "11"
        Me.前に戻す２ToolStripMenuItem.Text = "前に戻す"
        '
        '原点自動移動ToolStripMenuItem
        '
        Me.原点自動移動ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.原点自動移動するToolStripMenuItem, Me.前に戻す３ToolStripMenuItem})
        Me.原点自動移動ToolStripMenuItem.Name = "原点自動移動ToolStripMenuItem"
        Me.原点自動移動ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.原点自動移動ToolStripMenuItem.Text = "原点自動移動"
        '
        '原点自動移動するToolStripMenuItem
        '
        Me.原点自動移動するToolStripMenuItem.Name = "原点自動移動するToolStripMenuItem"
        Me.原点自動移動するToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.原点自動移動するToolStripMenuItem.Text = "移動する"
        Me.原点自動移動するToolStripMenuItem.ToolTipText = "１階の中心を原点付近に移動します"
        '
        '前に戻す３ToolStripMenuItem
        '
        Me.前に戻す３ToolStripMenuItem.Name = "前に戻す３ToolStripMenuItem"
        Me.前に戻す３ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.前に戻す３ToolStripMenuItem.Tag = "12"
        Me.前に戻す３ToolStripMenuItem.Text = "前に戻す"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(223, 6)
        '
        '補助線全削除ToolStripMenuItem
        '
        Me.補助線全削除ToolStripMenuItem.Name = "補助線全削除ToolStripMenuItem"
        Me.補助線全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.補助線全削除ToolStripMenuItem.Text = "補助線全削除"
        '
        '補助線延長ToolStripMenuItem
        '
        Me.補助線延長ToolStripMenuItem.Name = "補助線延長ToolStripMenuItem"
        Me.補助線延長ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.補助線延長ToolStripMenuItem.Text = "補助線延長・短縮"
        '
        '補助線連結ToolStripMenuItem
        '
        Me.補助線連結ToolStripMenuItem.Name = "補助線連結ToolStripMenuItem"
        Me.補助線連結ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.補助線連結ToolStripMenuItem.Text = "補助線コーナー連結"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(223, 6)
        '
        '四角床全削除ToolStripMenuItem
        '
        Me.四角床全削除ToolStripMenuItem.Name = "四角床全削除ToolStripMenuItem"
        Me.四角床全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.四角床全削除ToolStripMenuItem.Text = "四角床全削除"
        '
        '三角床全削除ToolStripMenuItem
        '
        Me.三角床全削除ToolStripMenuItem.Name = "三角床全削除ToolStripMenuItem"
        Me.三角床全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.三角床全削除ToolStripMenuItem.Text = "三角床全削除"
        '
        '小屋裏物置全削除ToolStripMenuItem
        '
        Me.小屋裏物置全削除ToolStripMenuItem.Name = "小屋裏物置全削除ToolStripMenuItem"
        Me.小屋裏物置全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.小屋裏物置全削除ToolStripMenuItem.Text = "小屋裏物置全削除"
        '
        '部屋線消去全削除ToolStripMenuItem
        '
        Me.部屋線消去全削除ToolStripMenuItem.Name = "部屋線消去全削除ToolStripMenuItem"
        Me.部屋線消去全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.部屋線消去全削除ToolStripMenuItem.Text = "部屋線消去全削除"
        '
        '耐力壁全削除ToolStripMenuItem
        '
        Me.耐力壁全削除ToolStripMenuItem.Name = "耐力壁全削除ToolStripMenuItem"
        Me.耐力壁全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.耐力壁全削除ToolStripMenuItem.Text = "耐力壁全削除"
        '
        '制震金全削除ToolStripMenuItem
        '
        Me.制震金全削除ToolStripMenuItem.Name = "制震金全削除ToolStripMenuItem"
        Me.制震金全削除ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.制震金全削除ToolStripMenuItem.Text = "制震金具全削除"
        '
    End Sub


End Class
