Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Button計算 = New System.Windows.Forms.Button()
        Me.Button設定 = New System.Windows.Forms.Button()
        Me.Button終了 = New System.Windows.Forms.Button()
        Me.Group筋かい方向 = New System.Windows.Forms.GroupBox()
        Me.Radio筋かい変更無 = New System.Windows.Forms.RadioButton()
        Me.Radio筋かい変更有 = New System.Windows.Forms.RadioButton()
        Me.ListBox7 = New System.Windows.Forms.ListBox()
        Me.Group基準点 = New System.Windows.Forms.GroupBox()
        Me.Radio基準ＬＵ = New System.Windows.Forms.RadioButton()
        Me.Radio基準ＣＵ = New System.Windows.Forms.RadioButton()
        Me.Radio基準ＲＵ = New System.Windows.Forms.RadioButton()
        Me.Radio基準ＬＭ = New System.Windows.Forms.RadioButton()
        Me.Radio基準ＣＭ = New System.Windows.Forms.RadioButton()
        Me.Radio基準ＲＭ = New System.Windows.Forms.RadioButton()
        Me.Radio基準ＬＤ = New System.Windows.Forms.RadioButton()
        Me.Radio基準ＣＤ = New System.Windows.Forms.RadioButton()
        Me.Radio基準ＲＤ = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RadioButtonＸ方向 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonＹ方向 = New System.Windows.Forms.RadioButton()
        Me.Group大きさ = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextＸ方向長 = New System.Windows.Forms.TextBox()
        Me.TextＸ方向増減 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextＹ方向長 = New System.Windows.Forms.TextBox()
        Me.TextＹ方向増減 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Text斜め軸長 = New System.Windows.Forms.TextBox()
        Me.Text斜め軸増減 = New System.Windows.Forms.TextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Group基準座標 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextＸ座標基準 = New System.Windows.Forms.TextBox()
        Me.TextＸ座標オフセット = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextＹ座標基準 = New System.Windows.Forms.TextBox()
        Me.TextＹ座標オフセット = New System.Windows.Forms.TextBox()
        Me.Group壁番号 = New System.Windows.Forms.GroupBox()
        Me.Check壁番号 = New System.Windows.Forms.CheckBox()
        Me.Radio壁複仕様01 = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様02 = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様03 = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様04 = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様05 = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様06 = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様07 = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様08 = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様09 = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様10 = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様11 = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様12 = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様13 = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様14 = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様15 = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様16 = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様17 = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様18 = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様19 = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様20 = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様A = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様B = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様C = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様D = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様E = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様F = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様G = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様H = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様I = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様J = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様K = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様L = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様M = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様N = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様O = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様P = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様Q = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様R = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様S = New System.Windows.Forms.RadioButton()
        Me.Radio壁複仕様T = New System.Windows.Forms.RadioButton()
        Me.Group接合部仕様 = New System.Windows.Forms.GroupBox()
        Me.Check接合部仕様 = New System.Windows.Forms.CheckBox()
        Me.Radio接仕変1 = New System.Windows.Forms.RadioButton()
        Me.Radio接仕変2 = New System.Windows.Forms.RadioButton()
        Me.Radio接仕変3 = New System.Windows.Forms.RadioButton()
        Me.Radio接仕変4 = New System.Windows.Forms.RadioButton()
        Me.Check接仕変改修 = New System.Windows.Forms.CheckBox()
        Me.Group基礎仕様 = New System.Windows.Forms.GroupBox()
        Me.Check基礎仕様 = New System.Windows.Forms.CheckBox()
        Me.Radio基仕変1 = New System.Windows.Forms.RadioButton()
        Me.Radio基仕変2 = New System.Windows.Forms.RadioButton()
        Me.Radio基仕変3 = New System.Windows.Forms.RadioButton()
        Me.Check基仕変改修 = New System.Windows.Forms.CheckBox()
        Me.Group劣化程度 = New System.Windows.Forms.GroupBox()
        Me.Check劣化程度 = New System.Windows.Forms.CheckBox()
        Me.Radio劣変1 = New System.Windows.Forms.RadioButton()
        Me.Radio劣変2 = New System.Windows.Forms.RadioButton()
        Me.Radio劣変3 = New System.Windows.Forms.RadioButton()
        Me.Check劣変改修 = New System.Windows.Forms.CheckBox()
        Me.Group開口低減 = New System.Windows.Forms.GroupBox()
        Me.Check開口低減の根拠 = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Radio開口幅1 = New System.Windows.Forms.RadioButton()
        Me.Radio開口幅2 = New System.Windows.Forms.RadioButton()
        Me.Radio開口幅3 = New System.Windows.Forms.RadioButton()
        Me.Radio開口幅4 = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Radio開口種1 = New System.Windows.Forms.RadioButton()
        Me.Radio開口種2 = New System.Windows.Forms.RadioButton()
        Me.Group制震金具 = New System.Windows.Forms.GroupBox()
        Me.Label制震金具 = New System.Windows.Forms.Label()
        Me.Text制震金具1 = New System.Windows.Forms.TextBox()
        Me.Button制震金具 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Text制震金具2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Text制震金具3 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Text制震金具4 = New System.Windows.Forms.TextBox()
        Me.Combo制震金具 = New System.Windows.Forms.ComboBox()
        Me.Group壁内法高 = New System.Windows.Forms.GroupBox()
        Me.Check壁内法高 = New System.Windows.Forms.CheckBox()
        Me.Text壁内法高 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Group外面材要素高 = New System.Windows.Forms.GroupBox()
        Me.Check外面材要素高 = New System.Windows.Forms.CheckBox()
        Me.Text外面材要素高 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Group内面材要素高 = New System.Windows.Forms.GroupBox()
        Me.Check内面材要素高 = New System.Windows.Forms.CheckBox()
        Me.Text内面材要素高 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Group回転 = New System.Windows.Forms.GroupBox()
        Me.Check回転 = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Text回転角度 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Group部屋名 = New System.Windows.Forms.GroupBox()
        Me.Combo部屋名 = New System.Windows.Forms.ComboBox()
        Me.Button部屋名追加 = New System.Windows.Forms.Button()
        Me.Button部屋名削除 = New System.Windows.Forms.Button()
        Me.ButtonRadio部屋名Bal = New System.Windows.Forms.Button()
        Me.Check部屋名非表示 = New System.Windows.Forms.CheckBox()
        Me.Group物置高 = New System.Windows.Forms.GroupBox()
        Me.Text物置高 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label物置最大高 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Group床属性 = New System.Windows.Forms.GroupBox()
        Me.Radio面積重心考慮有 = New System.Windows.Forms.RadioButton()
        Me.Radio面積考慮有重心考慮無 = New System.Windows.Forms.RadioButton()
        Me.Radio面積重心考慮無 = New System.Windows.Forms.RadioButton()
        Me.Group部屋種類 = New System.Windows.Forms.GroupBox()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.RadioButton11 = New System.Windows.Forms.RadioButton()
        Me.RadioButton12 = New System.Windows.Forms.RadioButton()
        Me.RadioButton13 = New System.Windows.Forms.RadioButton()
        Me.Group帖数 = New System.Windows.Forms.GroupBox()
        Me.Radio帖数直 = New System.Windows.Forms.RadioButton()
        Me.Radio帖数05 = New System.Windows.Forms.RadioButton()
        Me.Radio帖数1v = New System.Windows.Forms.RadioButton()
        Me.Radio帖数1h = New System.Windows.Forms.RadioButton()
        Me.Radio帖数2 = New System.Windows.Forms.RadioButton()
        Me.Radio帖数3v = New System.Windows.Forms.RadioButton()
        Me.Radio帖数3h = New System.Windows.Forms.RadioButton()
        Me.Radio帖数45 = New System.Windows.Forms.RadioButton()
        Me.Radio帖数6v = New System.Windows.Forms.RadioButton()
        Me.Radio帖数6h = New System.Windows.Forms.RadioButton()
        Me.Radio帖数8 = New System.Windows.Forms.RadioButton()
        Me.Radio帖数10v = New System.Windows.Forms.RadioButton()
        Me.Radio帖数10h = New System.Windows.Forms.RadioButton()
        Me.Radio帖数125 = New System.Windows.Forms.RadioButton()
        Me.Group通芯名 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label通り芯元 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Text任意軸名 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Group独立柱 = New System.Windows.Forms.GroupBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Radio柱小径1 = New System.Windows.Forms.RadioButton()
        Me.Radio柱小径2 = New System.Windows.Forms.RadioButton()
        Me.Radio柱小径3 = New System.Windows.Forms.RadioButton()
        Me.Radio柱小径4 = New System.Windows.Forms.RadioButton()
        Me.Radio柱小径5 = New System.Windows.Forms.RadioButton()
        Me.Radio柱小径6 = New System.Windows.Forms.RadioButton()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Radio柱材質1 = New System.Windows.Forms.RadioButton()
        Me.Radio柱材質2 = New System.Windows.Forms.RadioButton()
        Me.Radio柱材質3 = New System.Windows.Forms.RadioButton()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Group垂壁Ｘ = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Radio垂壁厚X1 = New System.Windows.Forms.RadioButton()
        Me.Radio垂壁厚X2 = New System.Windows.Forms.RadioButton()
        Me.Radio垂壁厚X3 = New System.Windows.Forms.RadioButton()
        Me.Radio垂壁厚X4 = New System.Windows.Forms.RadioButton()
        Me.Radio垂壁厚X5 = New System.Windows.Forms.RadioButton()
        Me.Radio垂壁厚X6 = New System.Windows.Forms.RadioButton()
        Me.Group垂壁ＸＬ = New System.Windows.Forms.GroupBox()
        Me.Radio垂壁LX1 = New System.Windows.Forms.RadioButton()
        Me.Radio垂壁LX2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Group垂壁Ｙ = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Radio垂壁厚Y1 = New System.Windows.Forms.RadioButton()
        Me.Radio垂壁厚Y2 = New System.Windows.Forms.RadioButton()
        Me.Radio垂壁厚Y3 = New System.Windows.Forms.RadioButton()
        Me.Radio垂壁厚Y4 = New System.Windows.Forms.RadioButton()
        Me.Radio垂壁厚Y5 = New System.Windows.Forms.RadioButton()
        Me.Radio垂壁厚Y6 = New System.Windows.Forms.RadioButton()
        Me.Group垂壁ＹＬ = New System.Windows.Forms.GroupBox()
        Me.Radio垂壁LY1 = New System.Windows.Forms.RadioButton()
        Me.Radio垂壁LY2 = New System.Windows.Forms.RadioButton()
        Me.Group垂腰壁 = New System.Windows.Forms.GroupBox()
        Me.Group垂腰壁X = New System.Windows.Forms.GroupBox()
        Me.Radio垂腰壁X1 = New System.Windows.Forms.RadioButton()
        Me.Radio垂腰壁X2 = New System.Windows.Forms.RadioButton()
        Me.Radio垂腰壁X3 = New System.Windows.Forms.RadioButton()
        Me.Group垂腰壁Y = New System.Windows.Forms.GroupBox()
        Me.Radio垂腰壁Y1 = New System.Windows.Forms.RadioButton()
        Me.Radio垂腰壁Y2 = New System.Windows.Forms.RadioButton()
        Me.Radio垂腰壁Y3 = New System.Windows.Forms.RadioButton()
        Me.Group水平構面 = New System.Windows.Forms.GroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Radio面材１ = New System.Windows.Forms.RadioButton()
        Me.Radio面材２ = New System.Windows.Forms.RadioButton()
        Me.Radio面材３ = New System.Windows.Forms.RadioButton()
        Me.Radio面材４ = New System.Windows.Forms.RadioButton()
        Me.Radio面材５ = New System.Windows.Forms.RadioButton()
        Me.Radio面材６ = New System.Windows.Forms.RadioButton()
        Me.Radio面材７ = New System.Windows.Forms.RadioButton()
        Me.Radio面材８ = New System.Windows.Forms.RadioButton()
        Me.Radio面材９ = New System.Windows.Forms.RadioButton()
        Me.Radio面材１０ = New System.Windows.Forms.RadioButton()
        Me.Radio面材１１ = New System.Windows.Forms.RadioButton()
        Me.Radio面材１２ = New System.Windows.Forms.RadioButton()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Radio面材１３ = New System.Windows.Forms.RadioButton()
        Me.Radio面材１４ = New System.Windows.Forms.RadioButton()
        Me.Radio面材１５ = New System.Windows.Forms.RadioButton()
        Me.Radio面材１６ = New System.Windows.Forms.RadioButton()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Radio面材１７ = New System.Windows.Forms.RadioButton()
        Me.Radio面材１８ = New System.Windows.Forms.RadioButton()
        Me.Radio面材１９ = New System.Windows.Forms.RadioButton()
        Me.Radio面材２０ = New System.Windows.Forms.RadioButton()
        Me.Radio面材２１ = New System.Windows.Forms.RadioButton()
        Me.Radio面材０ = New System.Windows.Forms.RadioButton()
        Me.Group火打梁 = New System.Windows.Forms.GroupBox()
        Me.Radio火打17 = New System.Windows.Forms.RadioButton()
        Me.Radio火打18 = New System.Windows.Forms.RadioButton()
        Me.Radio火打19 = New System.Windows.Forms.RadioButton()
        Me.Radio火打20 = New System.Windows.Forms.RadioButton()
        Me.Radio火打21 = New System.Windows.Forms.RadioButton()
        Me.Radio火打22 = New System.Windows.Forms.RadioButton()
        Me.Radio火打23 = New System.Windows.Forms.RadioButton()
        Me.Radio火打24 = New System.Windows.Forms.RadioButton()
        Me.Radio火打25 = New System.Windows.Forms.RadioButton()
        Me.Radio火打無 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label火打面積 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label火打面積1 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label火打面積2 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Group性能壁倍率 = New System.Windows.Forms.GroupBox()
        Me.Label性能壁倍率 = New System.Windows.Forms.Label()
        Me.Panel耐震Con = New System.Windows.Forms.Panel()
        Me.Label264 = New System.Windows.Forms.Label()
        Me.Combo耐震Ｃｏｎ１ = New System.Windows.Forms.ComboBox()
        Me.Label耐震Ｃｏｎ１ = New System.Windows.Forms.Label()
        Me.Label265 = New System.Windows.Forms.Label()
        Me.Combo耐震Ｃｏｎ２ = New System.Windows.Forms.ComboBox()
        Me.Label耐震Ｃｏｎ２ = New System.Windows.Forms.Label()
        Me.Label266 = New System.Windows.Forms.Label()
        Me.Combo耐震Ｃｏｎ３ = New System.Windows.Forms.ComboBox()
        Me.Label耐震Ｃｏｎ３ = New System.Windows.Forms.Label()
        Me.Label270 = New System.Windows.Forms.Label()
        Me.Label耐震Ｃｏｎ合計 = New System.Windows.Forms.Label()
        Me.Button耐震Ｃｏｎクリア = New System.Windows.Forms.Button()
        Me.Button耐震Ｃｏｎ不明 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Button計算
        '
        Me.Button計算.Location = New System.Drawing.Point(288, 127)
        Me.Button計算.Name = "Button計算"
        Me.Button計算.Size = New System.Drawing.Size(50, 23)
        Me.Button計算.Text = "計算"
        Me.Button計算.Visible = False
        '
        'Button設定
        '
        Me.Button設定.Location = New System.Drawing.Point(56, 379)
        Me.Button設定.Name = "Button設定"
        Me.Button設定.Size = New System.Drawing.Size(100, 22)
        Me.Button設定.Tag = "0"
        Me.Button設定.Text = "設定"
        '
        'Button終了
        '
        Me.Button終了.Location = New System.Drawing.Point(190, 379)
        Me.Button終了.Name = "Button終了"
        Me.Button終了.Size = New System.Drawing.Size(100, 22)
        Me.Button終了.Tag = "1"
        Me.Button終了.Text = "終了"
        '
        'Group筋かい方向
        '
        Me.Group筋かい方向.Controls.Add(Me.Radio筋かい変更無)
        Me.Group筋かい方向.Controls.Add(Me.Radio筋かい変更有)
        Me.Group筋かい方向.Location = New System.Drawing.Point(6, 700)
        Me.Group筋かい方向.Name = "Group筋かい方向"
        Me.Group筋かい方向.Size = New System.Drawing.Size(50, 42)
        Me.Group筋かい方向.Text = "筋かい方向"
        '
        'Radio筋かい変更無
        '
        Me.Radio筋かい変更無.Location = New System.Drawing.Point(4, 12)
        Me.Radio筋かい変更無.Name = "Radio筋かい変更無"
        Me.Radio筋かい変更無.Size = New System.Drawing.Size(42, 15)
        Me.Radio筋かい変更無.Tag = "0"
        Me.Radio筋かい変更無.Text = "無"
        '
        'Radio筋かい変更有
        '
        Me.Radio筋かい変更有.Location = New System.Drawing.Point(4, 27)
        Me.Radio筋かい変更有.Name = "Radio筋かい変更有"
        Me.Radio筋かい変更有.Size = New System.Drawing.Size(42, 15)
        Me.Radio筋かい変更有.Tag = "1"
        Me.Radio筋かい変更有.Text = "有"
        '
        'ListBox7
        '
        Me.ListBox7.FormattingEnabled = True
        Me.ListBox7.Location = New System.Drawing.Point(5, 408)
        Me.ListBox7.Name = "ListBox7"
        Me.ListBox7.Size = New System.Drawing.Size(334, 52)
        Me.ListBox7.Visible = False
        '
        'Group基準点
        '
        Me.Group基準点.Controls.Add(Me.Radio基準ＬＵ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＣＵ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＲＵ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＬＭ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＣＭ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＲＭ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＬＤ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＣＤ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＲＤ)
        Me.Group基準点.Controls.Add(Me.Panel1)
        Me.Group基準点.Location = New System.Drawing.Point(6, 6)
        Me.Group基準点.Name = "Group基準点"
        Me.Group基準点.Size = New System.Drawing.Size(124, 90)
        Me.Group基準点.Text = "基準点"
        Me.Group基準点.Visible = False
        '
        'Radio基準ＬＵ
        '
        Me.Radio基準ＬＵ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＬＵ.Location = New System.Drawing.Point(4, 16)
        Me.Radio基準ＬＵ.Name = "Radio基準ＬＵ"
        Me.Radio基準ＬＵ.Size = New System.Drawing.Size(38, 18)
        Me.Radio基準ＬＵ.Tag = "8"
        Me.Radio基準ＬＵ.Text = "ＬＵ"
        Me.Radio基準ＬＵ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio基準ＣＵ
        '
        Me.Radio基準ＣＵ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＣＵ.Location = New System.Drawing.Point(44, 16)
        Me.Radio基準ＣＵ.Name = "Radio基準ＣＵ"
        Me.Radio基準ＣＵ.Size = New System.Drawing.Size(38, 18)
        Me.Radio基準ＣＵ.Tag = "1"
        Me.Radio基準ＣＵ.Text = "ＣＵ"
        Me.Radio基準ＣＵ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio基準ＲＵ
        '
        Me.Radio基準ＲＵ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＲＵ.Location = New System.Drawing.Point(84, 16)
        Me.Radio基準ＲＵ.Name = "Radio基準ＲＵ"
        Me.Radio基準ＲＵ.Size = New System.Drawing.Size(38, 18)
        Me.Radio基準ＲＵ.Tag = "5"
        Me.Radio基準ＲＵ.Text = "ＲＵ"
        Me.Radio基準ＲＵ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio基準ＬＭ
        '
        Me.Radio基準ＬＭ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＬＭ.Location = New System.Drawing.Point(4, 34)
        Me.Radio基準ＬＭ.Name = "Radio基準ＬＭ"
        Me.Radio基準ＬＭ.Size = New System.Drawing.Size(38, 18)
        Me.Radio基準ＬＭ.Tag = "3"
        Me.Radio基準ＬＭ.Text = "ＬＭ"
        Me.Radio基準ＬＭ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio基準ＣＭ
        '
        Me.Radio基準ＣＭ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＣＭ.Location = New System.Drawing.Point(44, 34)
        Me.Radio基準ＣＭ.Name = "Radio基準ＣＭ"
        Me.Radio基準ＣＭ.Size = New System.Drawing.Size(38, 18)
        Me.Radio基準ＣＭ.Tag = "0"
        Me.Radio基準ＣＭ.Text = "ＣＭ"
        Me.Radio基準ＣＭ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio基準ＲＭ
        '
        Me.Radio基準ＲＭ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＲＭ.Location = New System.Drawing.Point(84, 34)
        Me.Radio基準ＲＭ.Name = "Radio基準ＲＭ"
        Me.Radio基準ＲＭ.Size = New System.Drawing.Size(38, 18)
        Me.Radio基準ＲＭ.Tag = "4"
        Me.Radio基準ＲＭ.Text = "ＲＭ"
        Me.Radio基準ＲＭ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio基準ＬＤ
        '
        Me.Radio基準ＬＤ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＬＤ.Location = New System.Drawing.Point(4, 52)
        Me.Radio基準ＬＤ.Name = "Radio基準ＬＤ"
        Me.Radio基準ＬＤ.Size = New System.Drawing.Size(38, 18)
        Me.Radio基準ＬＤ.Tag = "7"
        Me.Radio基準ＬＤ.Text = "ＬＤ"
        Me.Radio基準ＬＤ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio基準ＣＤ
        '
        Me.Radio基準ＣＤ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＣＤ.Location = New System.Drawing.Point(44, 52)
        Me.Radio基準ＣＤ.Name = "Radio基準ＣＤ"
        Me.Radio基準ＣＤ.Size = New System.Drawing.Size(38, 18)
        Me.Radio基準ＣＤ.Tag = "2"
        Me.Radio基準ＣＤ.Text = "ＣＤ"
        Me.Radio基準ＣＤ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio基準ＲＤ
        '
        Me.Radio基準ＲＤ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＲＤ.Location = New System.Drawing.Point(84, 52)
        Me.Radio基準ＲＤ.Name = "Radio基準ＲＤ"
        Me.Radio基準ＲＤ.Size = New System.Drawing.Size(38, 18)
        Me.Radio基準ＲＤ.Tag = "6"
        Me.Radio基準ＲＤ.Text = "ＲＤ"
        Me.Radio基準ＲＤ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RadioButtonＸ方向)
        Me.Panel1.Controls.Add(Me.RadioButtonＹ方向)
        Me.Panel1.Location = New System.Drawing.Point(4, 70)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(116, 18)
        Me.Panel1.Visible = False
        '
        'RadioButtonＸ方向
        '
        Me.RadioButtonＸ方向.Location = New System.Drawing.Point(0, 0)
        Me.RadioButtonＸ方向.Name = "RadioButtonＸ方向"
        Me.RadioButtonＸ方向.Size = New System.Drawing.Size(58, 18)
        Me.RadioButtonＸ方向.Tag = "0"
        Me.RadioButtonＸ方向.Text = "Ｘ方向"
        '
        'RadioButtonＹ方向
        '
        Me.RadioButtonＹ方向.Location = New System.Drawing.Point(58, 0)
        Me.RadioButtonＹ方向.Name = "RadioButtonＹ方向"
        Me.RadioButtonＹ方向.Size = New System.Drawing.Size(58, 18)
        Me.RadioButtonＹ方向.Tag = "1"
        Me.RadioButtonＹ方向.Text = "Ｙ方向"
        '
        'Group大きさ
        '
        Me.Group大きさ.Controls.Add(Me.Label2)
        Me.Group大きさ.Controls.Add(Me.TextＸ方向長)
        Me.Group大きさ.Controls.Add(Me.TextＸ方向増減)
        Me.Group大きさ.Controls.Add(Me.Button1)
        Me.Group大きさ.Controls.Add(Me.Button4)
        Me.Group大きさ.Controls.Add(Me.Label3)
        Me.Group大きさ.Controls.Add(Me.TextＹ方向長)
        Me.Group大きさ.Controls.Add(Me.TextＹ方向増減)
        Me.Group大きさ.Controls.Add(Me.Button2)
        Me.Group大きさ.Controls.Add(Me.Button5)
        Me.Group大きさ.Controls.Add(Me.Label4)
        Me.Group大きさ.Controls.Add(Me.Text斜め軸長)
        Me.Group大きさ.Controls.Add(Me.Text斜め軸増減)
        Me.Group大きさ.Controls.Add(Me.Button7)
        Me.Group大きさ.Controls.Add(Me.Button3)
        Me.Group大きさ.Controls.Add(Me.Button6)
        Me.Group大きさ.Location = New System.Drawing.Point(136, 6)
        Me.Group大きさ.Name = "Group大きさ"
        Me.Group大きさ.Size = New System.Drawing.Size(208, 90)
        Me.Group大きさ.Text = "大きさ"
        Me.Group大きさ.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(4, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(18, 14)
        Me.Label2.Text = "Ｘ"
        '
        'TextＸ方向長
        '
        Me.TextＸ方向長.Location = New System.Drawing.Point(24, 16)
        Me.TextＸ方向長.Name = "TextＸ方向長"
        Me.TextＸ方向長.Size = New System.Drawing.Size(60, 19)
        '
        'TextＸ方向増減
        '
        Me.TextＸ方向増減.Location = New System.Drawing.Point(88, 16)
        Me.TextＸ方向増減.Name = "TextＸ方向増減"
        Me.TextＸ方向増減.Size = New System.Drawing.Size(44, 19)
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(154, 14)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 22)
        Me.Button1.Tag = "1"
        Me.Button1.Text = "記"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(180, 14)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(24, 22)
        Me.Button4.Tag = "4"
        Me.Button4.Text = "戻"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(4, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 14)
        Me.Label3.Text = "Ｙ"
        '
        'TextＹ方向長
        '
        Me.TextＹ方向長.Location = New System.Drawing.Point(24, 38)
        Me.TextＹ方向長.Name = "TextＹ方向長"
        Me.TextＹ方向長.Size = New System.Drawing.Size(60, 19)
        '
        'TextＹ方向増減
        '
        Me.TextＹ方向増減.Location = New System.Drawing.Point(88, 38)
        Me.TextＹ方向増減.Name = "TextＹ方向増減"
        Me.TextＹ方向増減.Size = New System.Drawing.Size(44, 19)
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(154, 36)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(24, 22)
        Me.Button2.Tag = "2"
        Me.Button2.Text = "記"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(180, 36)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(24, 22)
        Me.Button5.Tag = "5"
        Me.Button5.Text = "戻"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(4, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 14)
        Me.Label4.Text = "斜"
        '
        'Text斜め軸長
        '
        Me.Text斜め軸長.Location = New System.Drawing.Point(24, 60)
        Me.Text斜め軸長.Name = "Text斜め軸長"
        Me.Text斜め軸長.Size = New System.Drawing.Size(60, 19)
        Me.Text斜め軸長.Visible = False
        '
        'Text斜め軸増減
        '
        Me.Text斜め軸増減.Location = New System.Drawing.Point(88, 60)
        Me.Text斜め軸増減.Name = "Text斜め軸増減"
        Me.Text斜め軸増減.Size = New System.Drawing.Size(44, 19)
        Me.Text斜め軸増減.Visible = False
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(134, 58)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(18, 22)
        Me.Button7.Tag = "7"
        Me.Button7.Text = "算"
        Me.Button7.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(154, 58)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(24, 22)
        Me.Button3.Tag = "3"
        Me.Button3.Text = "記"
        Me.Button3.Visible = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(180, 58)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(24, 22)
        Me.Button6.Tag = "6"
        Me.Button6.Text = "戻"
        Me.Button6.Visible = False
        '
        'Group基準座標
        '
        Me.Group基準座標.Controls.Add(Me.Label5)
        Me.Group基準座標.Controls.Add(Me.TextＸ座標基準)
        Me.Group基準座標.Controls.Add(Me.TextＸ座標オフセット)
        Me.Group基準座標.Controls.Add(Me.Label6)
        Me.Group基準座標.Controls.Add(Me.TextＹ座標基準)
        Me.Group基準座標.Controls.Add(Me.TextＹ座標オフセット)
        Me.Group基準座標.Location = New System.Drawing.Point(136, 97)
        Me.Group基準座標.Name = "Group基準座標"
        Me.Group基準座標.Size = New System.Drawing.Size(208, 86)
        Me.Group基準座標.Text = "基準座標"
        Me.Group基準座標.Visible = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(4, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 14)
        Me.Label5.Text = "Ｘ"
        '
        'TextＸ座標基準
        '
        Me.TextＸ座標基準.Location = New System.Drawing.Point(24, 18)
        Me.TextＸ座標基準.Name = "TextＸ座標基準"
        Me.TextＸ座標基準.Size = New System.Drawing.Size(64, 19)
        '
        'TextＸ座標オフセット
        '
        Me.TextＸ座標オフセット.Location = New System.Drawing.Point(92, 18)
        Me.TextＸ座標オフセット.Name = "TextＸ座標オフセット"
        Me.TextＸ座標オフセット.Size = New System.Drawing.Size(56, 19)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(4, 47)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(18, 14)
        Me.Label6.Text = "Ｙ"
        '
        'TextＹ座標基準
        '
        Me.TextＹ座標基準.Location = New System.Drawing.Point(24, 44)
        Me.TextＹ座標基準.Name = "TextＹ座標基準"
        Me.TextＹ座標基準.Size = New System.Drawing.Size(64, 19)
        '
        'TextＹ座標オフセット
        '
        Me.TextＹ座標オフセット.Location = New System.Drawing.Point(92, 44)
        Me.TextＹ座標オフセット.Name = "TextＹ座標オフセット"
        Me.TextＹ座標オフセット.Size = New System.Drawing.Size(56, 19)
        '
        'Group壁番号
        '
        Me.Group壁番号.Controls.Add(Me.Check壁番号)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様01)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様02)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様03)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様04)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様05)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様06)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様07)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様08)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様09)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様10)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様11)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様12)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様13)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様14)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様15)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様16)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様17)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様18)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様19)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様20)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様A)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様B)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様C)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様D)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様E)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様F)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様G)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様H)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様I)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様J)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様K)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様L)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様M)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様N)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様O)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様P)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様Q)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様R)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様S)
        Me.Group壁番号.Controls.Add(Me.Radio壁複仕様T)
        Me.Group壁番号.Location = New System.Drawing.Point(6, 97)
        Me.Group壁番号.Name = "Group壁番号"
        Me.Group壁番号.Size = New System.Drawing.Size(124, 200)
        Me.Group壁番号.Text = "壁番号"
        Me.Group壁番号.Visible = False
        '
        'Check壁番号
        '
        Me.Check壁番号.Location = New System.Drawing.Point(6, 0)
        Me.Check壁番号.Name = "Check壁番号"
        Me.Check壁番号.Size = New System.Drawing.Size(64, 16)
        Me.Check壁番号.Text = "壁番号"
        Me.Check壁番号.Visible = False
        '
        'Radio壁複仕様01
        '
        Me.Radio壁複仕様01.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様01.Location = New System.Drawing.Point(4, 16)
        Me.Radio壁複仕様01.Name = "Radio壁複仕様01"
        Me.Radio壁複仕様01.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様01.Tag = "0"
        Me.Radio壁複仕様01.Text = "01"
        Me.Radio壁複仕様01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様02
        '
        Me.Radio壁複仕様02.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様02.Location = New System.Drawing.Point(4, 34)
        Me.Radio壁複仕様02.Name = "Radio壁複仕様02"
        Me.Radio壁複仕様02.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様02.Tag = "1"
        Me.Radio壁複仕様02.Text = "02"
        Me.Radio壁複仕様02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様03
        '
        Me.Radio壁複仕様03.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様03.Location = New System.Drawing.Point(4, 52)
        Me.Radio壁複仕様03.Name = "Radio壁複仕様03"
        Me.Radio壁複仕様03.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様03.Tag = "2"
        Me.Radio壁複仕様03.Text = "03"
        Me.Radio壁複仕様03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様04
        '
        Me.Radio壁複仕様04.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様04.Location = New System.Drawing.Point(4, 70)
        Me.Radio壁複仕様04.Name = "Radio壁複仕様04"
        Me.Radio壁複仕様04.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様04.Tag = "3"
        Me.Radio壁複仕様04.Text = "04"
        Me.Radio壁複仕様04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様05
        '
        Me.Radio壁複仕様05.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様05.Location = New System.Drawing.Point(4, 88)
        Me.Radio壁複仕様05.Name = "Radio壁複仕様05"
        Me.Radio壁複仕様05.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様05.Tag = "4"
        Me.Radio壁複仕様05.Text = "05"
        Me.Radio壁複仕様05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様06
        '
        Me.Radio壁複仕様06.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様06.Location = New System.Drawing.Point(4, 106)
        Me.Radio壁複仕様06.Name = "Radio壁複仕様06"
        Me.Radio壁複仕様06.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様06.Tag = "5"
        Me.Radio壁複仕様06.Text = "06"
        Me.Radio壁複仕様06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様07
        '
        Me.Radio壁複仕様07.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様07.Location = New System.Drawing.Point(4, 124)
        Me.Radio壁複仕様07.Name = "Radio壁複仕様07"
        Me.Radio壁複仕様07.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様07.Tag = "6"
        Me.Radio壁複仕様07.Text = "07"
        Me.Radio壁複仕様07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様08
        '
        Me.Radio壁複仕様08.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様08.Location = New System.Drawing.Point(4, 142)
        Me.Radio壁複仕様08.Name = "Radio壁複仕様08"
        Me.Radio壁複仕様08.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様08.Tag = "7"
        Me.Radio壁複仕様08.Text = "08"
        Me.Radio壁複仕様08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様09
        '
        Me.Radio壁複仕様09.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様09.Location = New System.Drawing.Point(4, 160)
        Me.Radio壁複仕様09.Name = "Radio壁複仕様09"
        Me.Radio壁複仕様09.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様09.Tag = "8"
        Me.Radio壁複仕様09.Text = "09"
        Me.Radio壁複仕様09.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様10
        '
        Me.Radio壁複仕様10.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様10.Location = New System.Drawing.Point(4, 178)
        Me.Radio壁複仕様10.Name = "Radio壁複仕様10"
        Me.Radio壁複仕様10.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様10.Tag = "9"
        Me.Radio壁複仕様10.Text = "10"
        Me.Radio壁複仕様10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様11
        '
        Me.Radio壁複仕様11.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様11.Location = New System.Drawing.Point(33, 16)
        Me.Radio壁複仕様11.Name = "Radio壁複仕様11"
        Me.Radio壁複仕様11.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様11.Tag = "10"
        Me.Radio壁複仕様11.Text = "11"
        Me.Radio壁複仕様11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様12
        '
        Me.Radio壁複仕様12.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様12.Location = New System.Drawing.Point(33, 34)
        Me.Radio壁複仕様12.Name = "Radio壁複仕様12"
        Me.Radio壁複仕様12.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様12.Tag = "11"
        Me.Radio壁複仕様12.Text = "12"
        Me.Radio壁複仕様12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様13
        '
        Me.Radio壁複仕様13.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様13.Location = New System.Drawing.Point(33, 52)
        Me.Radio壁複仕様13.Name = "Radio壁複仕様13"
        Me.Radio壁複仕様13.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様13.Tag = "12"
        Me.Radio壁複仕様13.Text = "13"
        Me.Radio壁複仕様13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様14
        '
        Me.Radio壁複仕様14.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様14.Location = New System.Drawing.Point(33, 70)
        Me.Radio壁複仕様14.Name = "Radio壁複仕様14"
        Me.Radio壁複仕様14.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様14.Tag = "13"
        Me.Radio壁複仕様14.Text = "14"
        Me.Radio壁複仕様14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様15
        '
        Me.Radio壁複仕様15.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様15.Location = New System.Drawing.Point(33, 88)
        Me.Radio壁複仕様15.Name = "Radio壁複仕様15"
        Me.Radio壁複仕様15.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様15.Tag = "14"
        Me.Radio壁複仕様15.Text = "15"
        Me.Radio壁複仕様15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様16
        '
        Me.Radio壁複仕様16.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様16.Location = New System.Drawing.Point(33, 106)
        Me.Radio壁複仕様16.Name = "Radio壁複仕様16"
        Me.Radio壁複仕様16.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様16.Tag = "15"
        Me.Radio壁複仕様16.Text = "16"
        Me.Radio壁複仕様16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様17
        '
        Me.Radio壁複仕様17.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様17.Location = New System.Drawing.Point(33, 124)
        Me.Radio壁複仕様17.Name = "Radio壁複仕様17"
        Me.Radio壁複仕様17.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様17.Tag = "16"
        Me.Radio壁複仕様17.Text = "17"
        Me.Radio壁複仕様17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様18
        '
        Me.Radio壁複仕様18.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様18.Location = New System.Drawing.Point(33, 142)
        Me.Radio壁複仕様18.Name = "Radio壁複仕様18"
        Me.Radio壁複仕様18.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様18.Tag = "17"
        Me.Radio壁複仕様18.Text = "18"
        Me.Radio壁複仕様18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様19
        '
        Me.Radio壁複仕様19.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様19.Location = New System.Drawing.Point(33, 160)
        Me.Radio壁複仕様19.Name = "Radio壁複仕様19"
        Me.Radio壁複仕様19.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様19.Tag = "18"
        Me.Radio壁複仕様19.Text = "19"
        Me.Radio壁複仕様19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様20
        '
        Me.Radio壁複仕様20.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様20.Location = New System.Drawing.Point(33, 178)
        Me.Radio壁複仕様20.Name = "Radio壁複仕様20"
        Me.Radio壁複仕様20.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様20.Tag = "19"
        Me.Radio壁複仕様20.Text = "20"
        Me.Radio壁複仕様20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様A
        '
        Me.Radio壁複仕様A.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様A.Location = New System.Drawing.Point(62, 16)
        Me.Radio壁複仕様A.Name = "Radio壁複仕様A"
        Me.Radio壁複仕様A.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様A.Tag = "20"
        Me.Radio壁複仕様A.Text = "A"
        Me.Radio壁複仕様A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様B
        '
        Me.Radio壁複仕様B.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様B.Location = New System.Drawing.Point(62, 34)
        Me.Radio壁複仕様B.Name = "Radio壁複仕様B"
        Me.Radio壁複仕様B.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様B.Tag = "21"
        Me.Radio壁複仕様B.Text = "B"
        Me.Radio壁複仕様B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様C
        '
        Me.Radio壁複仕様C.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様C.Location = New System.Drawing.Point(62, 52)
        Me.Radio壁複仕様C.Name = "Radio壁複仕様C"
        Me.Radio壁複仕様C.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様C.Tag = "22"
        Me.Radio壁複仕様C.Text = "C"
        Me.Radio壁複仕様C.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様D
        '
        Me.Radio壁複仕様D.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様D.Location = New System.Drawing.Point(62, 70)
        Me.Radio壁複仕様D.Name = "Radio壁複仕様D"
        Me.Radio壁複仕様D.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様D.Tag = "23"
        Me.Radio壁複仕様D.Text = "D"
        Me.Radio壁複仕様D.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様E
        '
        Me.Radio壁複仕様E.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様E.Location = New System.Drawing.Point(62, 88)
        Me.Radio壁複仕様E.Name = "Radio壁複仕様E"
        Me.Radio壁複仕様E.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様E.Tag = "24"
        Me.Radio壁複仕様E.Text = "E"
        Me.Radio壁複仕様E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様F
        '
        Me.Radio壁複仕様F.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様F.Location = New System.Drawing.Point(62, 106)
        Me.Radio壁複仕様F.Name = "Radio壁複仕様F"
        Me.Radio壁複仕様F.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様F.Tag = "25"
        Me.Radio壁複仕様F.Text = "F"
        Me.Radio壁複仕様F.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様G
        '
        Me.Radio壁複仕様G.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様G.Location = New System.Drawing.Point(62, 124)
        Me.Radio壁複仕様G.Name = "Radio壁複仕様G"
        Me.Radio壁複仕様G.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様G.Tag = "26"
        Me.Radio壁複仕様G.Text = "G"
        Me.Radio壁複仕様G.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様H
        '
        Me.Radio壁複仕様H.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様H.Location = New System.Drawing.Point(62, 142)
        Me.Radio壁複仕様H.Name = "Radio壁複仕様H"
        Me.Radio壁複仕様H.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様H.Tag = "27"
        Me.Radio壁複仕様H.Text = "H"
        Me.Radio壁複仕様H.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様I
        '
        Me.Radio壁複仕様I.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様I.Location = New System.Drawing.Point(62, 160)
        Me.Radio壁複仕様I.Name = "Radio壁複仕様I"
        Me.Radio壁複仕様I.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様I.Tag = "28"
        Me.Radio壁複仕様I.Text = "I"
        Me.Radio壁複仕様I.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様J
        '
        Me.Radio壁複仕様J.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様J.Location = New System.Drawing.Point(62, 178)
        Me.Radio壁複仕様J.Name = "Radio壁複仕様J"
        Me.Radio壁複仕様J.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様J.Tag = "29"
        Me.Radio壁複仕様J.Text = "J"
        Me.Radio壁複仕様J.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様K
        '
        Me.Radio壁複仕様K.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様K.Location = New System.Drawing.Point(91, 16)
        Me.Radio壁複仕様K.Name = "Radio壁複仕様K"
        Me.Radio壁複仕様K.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様K.Tag = "30"
        Me.Radio壁複仕様K.Text = "K"
        Me.Radio壁複仕様K.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様L
        '
        Me.Radio壁複仕様L.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様L.Location = New System.Drawing.Point(91, 34)
        Me.Radio壁複仕様L.Name = "Radio壁複仕様L"
        Me.Radio壁複仕様L.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様L.Tag = "31"
        Me.Radio壁複仕様L.Text = "L"
        Me.Radio壁複仕様L.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様M
        '
        Me.Radio壁複仕様M.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様M.Location = New System.Drawing.Point(91, 52)
        Me.Radio壁複仕様M.Name = "Radio壁複仕様M"
        Me.Radio壁複仕様M.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様M.Tag = "32"
        Me.Radio壁複仕様M.Text = "M"
        Me.Radio壁複仕様M.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様N
        '
        Me.Radio壁複仕様N.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様N.Location = New System.Drawing.Point(91, 70)
        Me.Radio壁複仕様N.Name = "Radio壁複仕様N"
        Me.Radio壁複仕様N.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様N.Tag = "33"
        Me.Radio壁複仕様N.Text = "N"
        Me.Radio壁複仕様N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様O
        '
        Me.Radio壁複仕様O.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様O.Location = New System.Drawing.Point(91, 88)
        Me.Radio壁複仕様O.Name = "Radio壁複仕様O"
        Me.Radio壁複仕様O.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様O.Tag = "34"
        Me.Radio壁複仕様O.Text = "O"
        Me.Radio壁複仕様O.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様P
        '
        Me.Radio壁複仕様P.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様P.Location = New System.Drawing.Point(91, 106)
        Me.Radio壁複仕様P.Name = "Radio壁複仕様P"
        Me.Radio壁複仕様P.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様P.Tag = "35"
        Me.Radio壁複仕様P.Text = "P"
        Me.Radio壁複仕様P.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様Q
        '
        Me.Radio壁複仕様Q.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様Q.Location = New System.Drawing.Point(91, 124)
        Me.Radio壁複仕様Q.Name = "Radio壁複仕様Q"
        Me.Radio壁複仕様Q.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様Q.Tag = "36"
        Me.Radio壁複仕様Q.Text = "Q"
        Me.Radio壁複仕様Q.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様R
        '
        Me.Radio壁複仕様R.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様R.Location = New System.Drawing.Point(91, 142)
        Me.Radio壁複仕様R.Name = "Radio壁複仕様R"
        Me.Radio壁複仕様R.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様R.Tag = "37"
        Me.Radio壁複仕様R.Text = "R"
        Me.Radio壁複仕様R.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様S
        '
        Me.Radio壁複仕様S.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様S.Location = New System.Drawing.Point(91, 160)
        Me.Radio壁複仕様S.Name = "Radio壁複仕様S"
        Me.Radio壁複仕様S.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様S.Tag = "38"
        Me.Radio壁複仕様S.Text = "S"
        Me.Radio壁複仕様S.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複仕様T
        '
        Me.Radio壁複仕様T.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様T.Location = New System.Drawing.Point(91, 178)
        Me.Radio壁複仕様T.Name = "Radio壁複仕様T"
        Me.Radio壁複仕様T.Size = New System.Drawing.Size(29, 18)
        Me.Radio壁複仕様T.Tag = "39"
        Me.Radio壁複仕様T.Text = "T"
        Me.Radio壁複仕様T.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Group接合部仕様
        '
        Me.Group接合部仕様.Controls.Add(Me.Check接合部仕様)
        Me.Group接合部仕様.Controls.Add(Me.Radio接仕変1)
        Me.Group接合部仕様.Controls.Add(Me.Radio接仕変2)
        Me.Group接合部仕様.Controls.Add(Me.Radio接仕変3)
        Me.Group接合部仕様.Controls.Add(Me.Radio接仕変4)
        Me.Group接合部仕様.Controls.Add(Me.Check接仕変改修)
        Me.Group接合部仕様.Location = New System.Drawing.Point(136, 184)
        Me.Group接合部仕様.Name = "Group接合部仕様"
        Me.Group接合部仕様.Size = New System.Drawing.Size(105, 76)
        Me.Group接合部仕様.Text = "接合部仕様"
        Me.Group接合部仕様.Visible = False
        '
        'Check接合部仕様
        '
        Me.Check接合部仕様.Location = New System.Drawing.Point(6, 0)
        Me.Check接合部仕様.Name = "Check接合部仕様"
        Me.Check接合部仕様.Size = New System.Drawing.Size(84, 16)
        Me.Check接合部仕様.Text = "接合部仕様"
        Me.Check接合部仕様.Visible = False
        '
        'Radio接仕変1
        '
        Me.Radio接仕変1.Location = New System.Drawing.Point(6, 18)
        Me.Radio接仕変1.Name = "Radio接仕変1"
        Me.Radio接仕変1.Size = New System.Drawing.Size(46, 18)
        Me.Radio接仕変1.Tag = "1"
        Me.Radio接仕変1.Text = "1"
        '
        'Radio接仕変2
        '
        Me.Radio接仕変2.Location = New System.Drawing.Point(54, 18)
        Me.Radio接仕変2.Name = "Radio接仕変2"
        Me.Radio接仕変2.Size = New System.Drawing.Size(46, 18)
        Me.Radio接仕変2.Tag = "2"
        Me.Radio接仕変2.Text = "2"
        '
        'Radio接仕変3
        '
        Me.Radio接仕変3.Location = New System.Drawing.Point(6, 36)
        Me.Radio接仕変3.Name = "Radio接仕変3"
        Me.Radio接仕変3.Size = New System.Drawing.Size(46, 18)
        Me.Radio接仕変3.Tag = "3"
        Me.Radio接仕変3.Text = "3"
        '
        'Radio接仕変4
        '
        Me.Radio接仕変4.Location = New System.Drawing.Point(54, 36)
        Me.Radio接仕変4.Name = "Radio接仕変4"
        Me.Radio接仕変4.Size = New System.Drawing.Size(46, 18)
        Me.Radio接仕変4.Tag = "4"
        Me.Radio接仕変4.Text = "4"
        '
        'Check接仕変改修
        '
        Me.Check接仕変改修.Location = New System.Drawing.Point(6, 54)
        Me.Check接仕変改修.Name = "Check接仕変改修"
        Me.Check接仕変改修.Size = New System.Drawing.Size(90, 18)
        Me.Check接仕変改修.Text = "改修"
        '
        'Group基礎仕様
        '
        Me.Group基礎仕様.Controls.Add(Me.Check基礎仕様)
        Me.Group基礎仕様.Controls.Add(Me.Radio基仕変1)
        Me.Group基礎仕様.Controls.Add(Me.Radio基仕変2)
        Me.Group基礎仕様.Controls.Add(Me.Radio基仕変3)
        Me.Group基礎仕様.Controls.Add(Me.Check基仕変改修)
        Me.Group基礎仕様.Location = New System.Drawing.Point(245, 184)
        Me.Group基礎仕様.Name = "Group基礎仕様"
        Me.Group基礎仕様.Size = New System.Drawing.Size(98, 76)
        Me.Group基礎仕様.Text = "基礎仕様"
        Me.Group基礎仕様.Visible = False
        '
        'Check基礎仕様
        '
        Me.Check基礎仕様.Location = New System.Drawing.Point(6, 0)
        Me.Check基礎仕様.Name = "Check基礎仕様"
        Me.Check基礎仕様.Size = New System.Drawing.Size(72, 16)
        Me.Check基礎仕様.Text = "基礎仕様"
        Me.Check基礎仕様.Visible = False
        '
        'Radio基仕変1
        '
        Me.Radio基仕変1.Location = New System.Drawing.Point(6, 18)
        Me.Radio基仕変1.Name = "Radio基仕変1"
        Me.Radio基仕変1.Size = New System.Drawing.Size(44, 18)
        Me.Radio基仕変1.Tag = "1"
        Me.Radio基仕変1.Text = "1"
        '
        'Radio基仕変2
        '
        Me.Radio基仕変2.Location = New System.Drawing.Point(52, 18)
        Me.Radio基仕変2.Name = "Radio基仕変2"
        Me.Radio基仕変2.Size = New System.Drawing.Size(44, 18)
        Me.Radio基仕変2.Tag = "2"
        Me.Radio基仕変2.Text = "2"
        '
        'Radio基仕変3
        '
        Me.Radio基仕変3.Location = New System.Drawing.Point(6, 36)
        Me.Radio基仕変3.Name = "Radio基仕変3"
        Me.Radio基仕変3.Size = New System.Drawing.Size(44, 18)
        Me.Radio基仕変3.Tag = "3"
        Me.Radio基仕変3.Text = "3"
        '
        'Check基仕変改修
        '
        Me.Check基仕変改修.Location = New System.Drawing.Point(6, 54)
        Me.Check基仕変改修.Name = "Check基仕変改修"
        Me.Check基仕変改修.Size = New System.Drawing.Size(86, 18)
        Me.Check基仕変改修.Text = "改修"
        '
        'Group劣化程度
        '
        Me.Group劣化程度.Controls.Add(Me.Check劣化程度)
        Me.Group劣化程度.Controls.Add(Me.Radio劣変1)
        Me.Group劣化程度.Controls.Add(Me.Radio劣変2)
        Me.Group劣化程度.Controls.Add(Me.Radio劣変3)
        Me.Group劣化程度.Controls.Add(Me.Check劣変改修)
        Me.Group劣化程度.Location = New System.Drawing.Point(136, 287)
        Me.Group劣化程度.Name = "Group劣化程度"
        Me.Group劣化程度.Size = New System.Drawing.Size(208, 64)
        Me.Group劣化程度.Text = "劣化程度"
        Me.Group劣化程度.Visible = False
        '
        'Check劣化程度
        '
        Me.Check劣化程度.Location = New System.Drawing.Point(6, 0)
        Me.Check劣化程度.Name = "Check劣化程度"
        Me.Check劣化程度.Size = New System.Drawing.Size(72, 16)
        Me.Check劣化程度.Text = "劣化程度"
        Me.Check劣化程度.Visible = False
        '
        'Radio劣変1
        '
        Me.Radio劣変1.Location = New System.Drawing.Point(6, 18)
        Me.Radio劣変1.Name = "Radio劣変1"
        Me.Radio劣変1.Size = New System.Drawing.Size(60, 18)
        Me.Radio劣変1.Tag = "1"
        Me.Radio劣変1.Text = "1"
        '
        'Radio劣変2
        '
        Me.Radio劣変2.Location = New System.Drawing.Point(70, 18)
        Me.Radio劣変2.Name = "Radio劣変2"
        Me.Radio劣変2.Size = New System.Drawing.Size(60, 18)
        Me.Radio劣変2.Tag = "2"
        Me.Radio劣変2.Text = "2"
        '
        'Radio劣変3
        '
        Me.Radio劣変3.Location = New System.Drawing.Point(134, 18)
        Me.Radio劣変3.Name = "Radio劣変3"
        Me.Radio劣変3.Size = New System.Drawing.Size(60, 18)
        Me.Radio劣変3.Tag = "3"
        Me.Radio劣変3.Text = "3"
        '
        'Check劣変改修
        '
        Me.Check劣変改修.Location = New System.Drawing.Point(6, 40)
        Me.Check劣変改修.Name = "Check劣変改修"
        Me.Check劣変改修.Size = New System.Drawing.Size(90, 18)
        Me.Check劣変改修.Text = "改修"
        '
        'Group開口低減
        '
        Me.Group開口低減.Controls.Add(Me.Check開口低減の根拠)
        Me.Group開口低減.Controls.Add(Me.GroupBox3)
        Me.Group開口低減.Controls.Add(Me.GroupBox4)
        Me.Group開口低減.Location = New System.Drawing.Point(6, 303)
        Me.Group開口低減.Name = "Group開口低減"
        Me.Group開口低減.Size = New System.Drawing.Size(334, 60)
        Me.Group開口低減.Text = "開口低減"
        Me.Group開口低減.Visible = False
        '
        'Check開口低減の根拠
        '
        Me.Check開口低減の根拠.Location = New System.Drawing.Point(6, 0)
        Me.Check開口低減の根拠.Name = "Check開口低減の根拠"
        Me.Check開口低減の根拠.Size = New System.Drawing.Size(110, 16)
        Me.Check開口低減の根拠.Text = "開口低減の根拠"
        Me.Check開口低減の根拠.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Radio開口幅1)
        Me.GroupBox3.Controls.Add(Me.Radio開口幅2)
        Me.GroupBox3.Controls.Add(Me.Radio開口幅3)
        Me.GroupBox3.Controls.Add(Me.Radio開口幅4)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 16)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(196, 38)
        Me.GroupBox3.Text = "開口幅"
        '
        'Radio開口幅1
        '
        Me.Radio開口幅1.Location = New System.Drawing.Point(6, 14)
        Me.Radio開口幅1.Name = "Radio開口幅1"
        Me.Radio開口幅1.Size = New System.Drawing.Size(44, 18)
        Me.Radio開口幅1.Text = "1"
        '
        'Radio開口幅2
        '
        Me.Radio開口幅2.Location = New System.Drawing.Point(52, 14)
        Me.Radio開口幅2.Name = "Radio開口幅2"
        Me.Radio開口幅2.Size = New System.Drawing.Size(44, 18)
        Me.Radio開口幅2.Text = "2"
        '
        'Radio開口幅3
        '
        Me.Radio開口幅3.Location = New System.Drawing.Point(98, 14)
        Me.Radio開口幅3.Name = "Radio開口幅3"
        Me.Radio開口幅3.Size = New System.Drawing.Size(44, 18)
        Me.Radio開口幅3.Text = "3"
        '
        'Radio開口幅4
        '
        Me.Radio開口幅4.Location = New System.Drawing.Point(144, 14)
        Me.Radio開口幅4.Name = "Radio開口幅4"
        Me.Radio開口幅4.Size = New System.Drawing.Size(44, 18)
        Me.Radio開口幅4.Text = "4"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Radio開口種1)
        Me.GroupBox4.Controls.Add(Me.Radio開口種2)
        Me.GroupBox4.Location = New System.Drawing.Point(208, 16)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(120, 38)
        Me.GroupBox4.Text = "開口種"
        '
        'Radio開口種1
        '
        Me.Radio開口種1.Location = New System.Drawing.Point(6, 14)
        Me.Radio開口種1.Name = "Radio開口種1"
        Me.Radio開口種1.Size = New System.Drawing.Size(52, 18)
        Me.Radio開口種1.Tag = "0"
        Me.Radio開口種1.Text = "1"
        '
        'Radio開口種2
        '
        Me.Radio開口種2.Location = New System.Drawing.Point(62, 14)
        Me.Radio開口種2.Name = "Radio開口種2"
        Me.Radio開口種2.Size = New System.Drawing.Size(52, 18)
        Me.Radio開口種2.Tag = "1"
        Me.Radio開口種2.Text = "2"
        '
        'Group制震金具
        '
        Me.Group制震金具.Controls.Add(Me.Label制震金具)
        Me.Group制震金具.Controls.Add(Me.Text制震金具1)
        Me.Group制震金具.Controls.Add(Me.Button制震金具)
        Me.Group制震金具.Controls.Add(Me.Label7)
        Me.Group制震金具.Controls.Add(Me.Text制震金具2)
        Me.Group制震金具.Controls.Add(Me.Label10)
        Me.Group制震金具.Controls.Add(Me.Text制震金具3)
        Me.Group制震金具.Controls.Add(Me.Label17)
        Me.Group制震金具.Controls.Add(Me.Text制震金具4)
        Me.Group制震金具.Controls.Add(Me.Combo制震金具)
        Me.Group制震金具.Location = New System.Drawing.Point(6, 413)
        Me.Group制震金具.Name = "Group制震金具"
        Me.Group制震金具.Size = New System.Drawing.Size(334, 100)
        Me.Group制震金具.Text = "制震金具"
        Me.Group制震金具.Visible = False
        '
        'Label制震金具
        '
        Me.Label制震金具.Location = New System.Drawing.Point(6, 21)
        Me.Label制震金具.Name = "Label制震金具"
        Me.Label制震金具.Size = New System.Drawing.Size(60, 14)
        Me.Label制震金具.Text = "制震金具"
        '
        'Text制震金具1
        '
        Me.Text制震金具1.Location = New System.Drawing.Point(70, 18)
        Me.Text制震金具1.Name = "Text制震金具1"
        Me.Text制震金具1.Size = New System.Drawing.Size(200, 19)
        '
        'Button制震金具
        '
        Me.Button制震金具.Location = New System.Drawing.Point(276, 16)
        Me.Button制震金具.Name = "Button制震金具"
        Me.Button制震金具.Size = New System.Drawing.Size(52, 23)
        Me.Button制震金具.Text = "制震金具"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 47)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 14)
        Me.Label7.Text = "耐力"
        '
        'Text制震金具2
        '
        Me.Text制震金具2.Location = New System.Drawing.Point(70, 44)
        Me.Text制震金具2.Name = "Text制震金具2"
        Me.Text制震金具2.Size = New System.Drawing.Size(70, 19)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(150, 47)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 14)
        Me.Label10.Text = "剛性"
        '
        'Text制震金具3
        '
        Me.Text制震金具3.Location = New System.Drawing.Point(200, 44)
        Me.Text制震金具3.Name = "Text制震金具3"
        Me.Text制震金具3.Size = New System.Drawing.Size(70, 19)
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(6, 73)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(60, 14)
        Me.Label17.Text = "制震金具4"
        '
        'Text制震金具4
        '
        Me.Text制震金具4.Location = New System.Drawing.Point(70, 70)
        Me.Text制震金具4.Name = "Text制震金具4"
        Me.Text制震金具4.Size = New System.Drawing.Size(70, 19)
        '
        'Combo制震金具
        '
        Me.Combo制震金具.FormattingEnabled = True
        Me.Combo制震金具.Location = New System.Drawing.Point(150, 70)
        Me.Combo制震金具.Name = "Combo制震金具"
        Me.Combo制震金具.Size = New System.Drawing.Size(120, 20)
        '
        'Group壁内法高
        '
        Me.Group壁内法高.Controls.Add(Me.Check壁内法高)
        Me.Group壁内法高.Controls.Add(Me.Text壁内法高)
        Me.Group壁内法高.Controls.Add(Me.Label22)
        Me.Group壁内法高.Location = New System.Drawing.Point(3, 427)
        Me.Group壁内法高.Name = "Group壁内法高"
        Me.Group壁内法高.Size = New System.Drawing.Size(112, 44)
        Me.Group壁内法高.Text = "壁内法高"
        Me.Group壁内法高.Visible = False
        '
        'Check壁内法高
        '
        Me.Check壁内法高.Location = New System.Drawing.Point(6, 0)
        Me.Check壁内法高.Name = "Check壁内法高"
        Me.Check壁内法高.Size = New System.Drawing.Size(68, 16)
        Me.Check壁内法高.Text = "壁内法高"
        Me.Check壁内法高.Visible = False
        '
        'Text壁内法高
        '
        Me.Text壁内法高.Location = New System.Drawing.Point(6, 18)
        Me.Text壁内法高.Name = "Text壁内法高"
        Me.Text壁内法高.Size = New System.Drawing.Size(70, 19)
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(80, 21)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(20, 14)
        Me.Label22.Text = "m"
        '
        'Group外面材要素高
        '
        Me.Group外面材要素高.Controls.Add(Me.Check外面材要素高)
        Me.Group外面材要素高.Controls.Add(Me.Text外面材要素高)
        Me.Group外面材要素高.Controls.Add(Me.Label25)
        Me.Group外面材要素高.Location = New System.Drawing.Point(119, 427)
        Me.Group外面材要素高.Name = "Group外面材要素高"
        Me.Group外面材要素高.Size = New System.Drawing.Size(112, 44)
        Me.Group外面材要素高.Text = "外面材要素高"
        Me.Group外面材要素高.Visible = False
        '
        'Check外面材要素高
        '
        Me.Check外面材要素高.Location = New System.Drawing.Point(6, 0)
        Me.Check外面材要素高.Name = "Check外面材要素高"
        Me.Check外面材要素高.Size = New System.Drawing.Size(92, 16)
        Me.Check外面材要素高.Text = "外面材要素高"
        Me.Check外面材要素高.Visible = False
        '
        'Text外面材要素高
        '
        Me.Text外面材要素高.Location = New System.Drawing.Point(6, 18)
        Me.Text外面材要素高.Name = "Text外面材要素高"
        Me.Text外面材要素高.Size = New System.Drawing.Size(70, 19)
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(80, 21)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(20, 14)
        Me.Label25.Text = "m"
        '
        'Group内面材要素高
        '
        Me.Group内面材要素高.Controls.Add(Me.Check内面材要素高)
        Me.Group内面材要素高.Controls.Add(Me.Text内面材要素高)
        Me.Group内面材要素高.Controls.Add(Me.Label26)
        Me.Group内面材要素高.Location = New System.Drawing.Point(235, 427)
        Me.Group内面材要素高.Name = "Group内面材要素高"
        Me.Group内面材要素高.Size = New System.Drawing.Size(108, 44)
        Me.Group内面材要素高.Text = "内面材要素高"
        Me.Group内面材要素高.Visible = False
        '
        'Check内面材要素高
        '
        Me.Check内面材要素高.Location = New System.Drawing.Point(6, 0)
        Me.Check内面材要素高.Name = "Check内面材要素高"
        Me.Check内面材要素高.Size = New System.Drawing.Size(92, 16)
        Me.Check内面材要素高.Text = "内面材要素高"
        Me.Check内面材要素高.Visible = False
        '
        'Text内面材要素高
        '
        Me.Text内面材要素高.Location = New System.Drawing.Point(6, 18)
        Me.Text内面材要素高.Name = "Text内面材要素高"
        Me.Text内面材要素高.Size = New System.Drawing.Size(70, 19)
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(80, 21)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(20, 14)
        Me.Label26.Text = "m"
        '
        'Group回転
        '
        Me.Group回転.Controls.Add(Me.Check回転)
        Me.Group回転.Controls.Add(Me.Label12)
        Me.Group回転.Controls.Add(Me.Text回転角度)
        Me.Group回転.Controls.Add(Me.Label13)
        Me.Group回転.Location = New System.Drawing.Point(6, 366)
        Me.Group回転.Name = "Group回転"
        Me.Group回転.Size = New System.Drawing.Size(160, 44)
        Me.Group回転.Text = "回転"
        Me.Group回転.Visible = False
        '
        'Check回転
        '
        Me.Check回転.Location = New System.Drawing.Point(6, 0)
        Me.Check回転.Name = "Check回転"
        Me.Check回転.Size = New System.Drawing.Size(52, 16)
        Me.Check回転.Text = "回転"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(6, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(36, 14)
        Me.Label12.Text = "角度"
        '
        'Text回転角度
        '
        Me.Text回転角度.Location = New System.Drawing.Point(44, 18)
        Me.Text回転角度.Name = "Text回転角度"
        Me.Text回転角度.Size = New System.Drawing.Size(60, 19)
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(108, 21)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(20, 14)
        Me.Label13.Text = "度"
        '
        'Group部屋名
        '
        Me.Group部屋名.Controls.Add(Me.Combo部屋名)
        Me.Group部屋名.Controls.Add(Me.Button部屋名追加)
        Me.Group部屋名.Controls.Add(Me.Button部屋名削除)
        Me.Group部屋名.Controls.Add(Me.ButtonRadio部屋名Bal)
        Me.Group部屋名.Controls.Add(Me.Check部屋名非表示)
        Me.Group部屋名.Location = New System.Drawing.Point(6, 97)
        Me.Group部屋名.Name = "Group部屋名"
        Me.Group部屋名.Size = New System.Drawing.Size(124, 86)
        Me.Group部屋名.Text = "部屋名"
        Me.Group部屋名.Visible = False
        '
        'Combo部屋名
        '
        Me.Combo部屋名.FormattingEnabled = True
        Me.Combo部屋名.Location = New System.Drawing.Point(6, 16)
        Me.Combo部屋名.Name = "Combo部屋名"
        Me.Combo部屋名.Size = New System.Drawing.Size(112, 20)
        '
        'Button部屋名追加
        '
        Me.Button部屋名追加.Location = New System.Drawing.Point(6, 40)
        Me.Button部屋名追加.Name = "Button部屋名追加"
        Me.Button部屋名追加.Size = New System.Drawing.Size(36, 22)
        Me.Button部屋名追加.Tag = "0"
        Me.Button部屋名追加.Text = "追加"
        '
        'Button部屋名削除
        '
        Me.Button部屋名削除.Location = New System.Drawing.Point(44, 40)
        Me.Button部屋名削除.Name = "Button部屋名削除"
        Me.Button部屋名削除.Size = New System.Drawing.Size(36, 22)
        Me.Button部屋名削除.Tag = "1"
        Me.Button部屋名削除.Text = "削除"
        '
        'ButtonRadio部屋名Bal
        '
        Me.ButtonRadio部屋名Bal.Location = New System.Drawing.Point(82, 40)
        Me.ButtonRadio部屋名Bal.Name = "ButtonRadio部屋名Bal"
        Me.ButtonRadio部屋名Bal.Size = New System.Drawing.Size(36, 22)
        Me.ButtonRadio部屋名Bal.Tag = "2"
        Me.ButtonRadio部屋名Bal.Text = "Bal"
        '
        'Check部屋名非表示
        '
        Me.Check部屋名非表示.Location = New System.Drawing.Point(6, 64)
        Me.Check部屋名非表示.Name = "Check部屋名非表示"
        Me.Check部屋名非表示.Size = New System.Drawing.Size(112, 18)
        Me.Check部屋名非表示.Text = "部屋名非表示"
        '
        'Group物置高
        '
        Me.Group物置高.Controls.Add(Me.Text物置高)
        Me.Group物置高.Controls.Add(Me.Label8)
        Me.Group物置高.Controls.Add(Me.Label11)
        Me.Group物置高.Controls.Add(Me.Label物置最大高)
        Me.Group物置高.Controls.Add(Me.Label9)
        Me.Group物置高.Location = New System.Drawing.Point(6, 97)
        Me.Group物置高.Name = "Group物置高"
        Me.Group物置高.Size = New System.Drawing.Size(124, 86)
        Me.Group物置高.Text = "物置高"
        Me.Group物置高.Visible = False
        '
        'Text物置高
        '
        Me.Text物置高.Location = New System.Drawing.Point(6, 18)
        Me.Text物置高.Name = "Text物置高"
        Me.Text物置高.Size = New System.Drawing.Size(70, 19)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(80, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 14)
        Me.Label8.Text = "mm"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(6, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 14)
        Me.Label11.Text = "最大高"
        '
        'Label物置最大高
        '
        Me.Label物置最大高.Location = New System.Drawing.Point(46, 48)
        Me.Label物置最大高.Name = "Label物置最大高"
        Me.Label物置最大高.Size = New System.Drawing.Size(50, 14)
        Me.Label物置最大高.Text = ""
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(98, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 14)
        Me.Label9.Text = "mm"
        '
        'Group床属性
        '
        Me.Group床属性.Controls.Add(Me.Radio面積重心考慮有)
        Me.Group床属性.Controls.Add(Me.Radio面積考慮有重心考慮無)
        Me.Group床属性.Controls.Add(Me.Radio面積重心考慮無)
        Me.Group床属性.Location = New System.Drawing.Point(6, 184)
        Me.Group床属性.Name = "Group床属性"
        Me.Group床属性.Size = New System.Drawing.Size(240, 74)
        Me.Group床属性.Text = "床属性"
        Me.Group床属性.Visible = False
        '
        'Radio面積重心考慮有
        '
        Me.Radio面積重心考慮有.Location = New System.Drawing.Point(6, 16)
        Me.Radio面積重心考慮有.Name = "Radio面積重心考慮有"
        Me.Radio面積重心考慮有.Size = New System.Drawing.Size(228, 18)
        Me.Radio面積重心考慮有.Tag = "0"
        Me.Radio面積重心考慮有.Text = "面積重心考慮有"
        '
        'Radio面積考慮有重心考慮無
        '
        Me.Radio面積考慮有重心考慮無.Location = New System.Drawing.Point(6, 34)
        Me.Radio面積考慮有重心考慮無.Name = "Radio面積考慮有重心考慮無"
        Me.Radio面積考慮有重心考慮無.Size = New System.Drawing.Size(228, 18)
        Me.Radio面積考慮有重心考慮無.Tag = "1"
        Me.Radio面積考慮有重心考慮無.Text = "面積考慮有重心考慮無"
        '
        'Radio面積重心考慮無
        '
        Me.Radio面積重心考慮無.Location = New System.Drawing.Point(6, 52)
        Me.Radio面積重心考慮無.Name = "Radio面積重心考慮無"
        Me.Radio面積重心考慮無.Size = New System.Drawing.Size(228, 18)
        Me.Radio面積重心考慮無.Tag = "2"
        Me.Radio面積重心考慮無.Text = "面積重心考慮無"
        '
        'Group部屋種類
        '
        Me.Group部屋種類.Controls.Add(Me.RadioButton9)
        Me.Group部屋種類.Controls.Add(Me.RadioButton10)
        Me.Group部屋種類.Controls.Add(Me.RadioButton11)
        Me.Group部屋種類.Controls.Add(Me.RadioButton12)
        Me.Group部屋種類.Controls.Add(Me.RadioButton13)
        Me.Group部屋種類.Location = New System.Drawing.Point(255, 184)
        Me.Group部屋種類.Name = "Group部屋種類"
        Me.Group部屋種類.Size = New System.Drawing.Size(94, 110)
        Me.Group部屋種類.Text = "部屋種類"
        Me.Group部屋種類.Visible = False
        '
        'RadioButton9
        '
        Me.RadioButton9.Location = New System.Drawing.Point(6, 16)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(82, 18)
        Me.RadioButton9.Tag = "3"
        Me.RadioButton9.Text = "矩形"
        '
        'RadioButton10
        '
        Me.RadioButton10.Location = New System.Drawing.Point(6, 34)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(82, 18)
        Me.RadioButton10.Tag = "4"
        Me.RadioButton10.Text = "三角1"
        '
        'RadioButton11
        '
        Me.RadioButton11.Location = New System.Drawing.Point(6, 52)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(82, 18)
        Me.RadioButton11.Tag = "5"
        Me.RadioButton11.Text = "三角2"
        '
        'RadioButton12
        '
        Me.RadioButton12.Location = New System.Drawing.Point(6, 70)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(82, 18)
        Me.RadioButton12.Tag = "6"
        Me.RadioButton12.Text = "三角3"
        '
        'RadioButton13
        '
        Me.RadioButton13.Location = New System.Drawing.Point(6, 88)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(82, 18)
        Me.RadioButton13.Tag = "7"
        Me.RadioButton13.Text = "三角4"
        '
        'Group帖数
        '
        Me.Group帖数.Controls.Add(Me.Radio帖数直)
        Me.Group帖数.Controls.Add(Me.Radio帖数05)
        Me.Group帖数.Controls.Add(Me.Radio帖数1v)
        Me.Group帖数.Controls.Add(Me.Radio帖数1h)
        Me.Group帖数.Controls.Add(Me.Radio帖数2)
        Me.Group帖数.Controls.Add(Me.Radio帖数3v)
        Me.Group帖数.Controls.Add(Me.Radio帖数3h)
        Me.Group帖数.Controls.Add(Me.Radio帖数45)
        Me.Group帖数.Controls.Add(Me.Radio帖数6v)
        Me.Group帖数.Controls.Add(Me.Radio帖数6h)
        Me.Group帖数.Controls.Add(Me.Radio帖数8)
        Me.Group帖数.Controls.Add(Me.Radio帖数10v)
        Me.Group帖数.Controls.Add(Me.Radio帖数10h)
        Me.Group帖数.Controls.Add(Me.Radio帖数125)
        Me.Group帖数.Location = New System.Drawing.Point(354, 6)
        Me.Group帖数.Name = "Group帖数"
        Me.Group帖数.Size = New System.Drawing.Size(46, 258)
        Me.Group帖数.Text = "帖数"
        Me.Group帖数.Visible = False
        '
        'Radio帖数直
        '
        Me.Radio帖数直.Location = New System.Drawing.Point(4, 14)
        Me.Radio帖数直.Name = "Radio帖数直"
        Me.Radio帖数直.Size = New System.Drawing.Size(40, 17)
        Me.Radio帖数直.Tag = "0"
        Me.Radio帖数直.Text = "直"
        '
        'Radio帖数05
        '
        Me.Radio帖数05.Location = New System.Drawing.Point(4, 31)
        Me.Radio帖数05.Name = "Radio帖数05"
        Me.Radio帖数05.Size = New System.Drawing.Size(40, 17)
        Me.Radio帖数05.Tag = "1"
        Me.Radio帖数05.Text = "05"
        '
        'Radio帖数1v
        '
        Me.Radio帖数1v.Location = New System.Drawing.Point(4, 48)
        Me.Radio帖数1v.Name = "Radio帖数1v"
        Me.Radio帖数1v.Size = New System.Drawing.Size(40, 17)
        Me.Radio帖数1v.Tag = "2"
        Me.Radio帖数1v.Text = "1v"
        '
        'Radio帖数1h
        '
        Me.Radio帖数1h.Location = New System.Drawing.Point(4, 65)
        Me.Radio帖数1h.Name = "Radio帖数1h"
        Me.Radio帖数1h.Size = New System.Drawing.Size(40, 17)
        Me.Radio帖数1h.Tag = "3"
        Me.Radio帖数1h.Text = "1h"
        '
        'Radio帖数2
        '
        Me.Radio帖数2.Location = New System.Drawing.Point(4, 82)
        Me.Radio帖数2.Name = "Radio帖数2"
        Me.Radio帖数2.Size = New System.Drawing.Size(40, 17)
        Me.Radio帖数2.Tag = "4"
        Me.Radio帖数2.Text = "2"
        '
        'Radio帖数3v
        '
        Me.Radio帖数3v.Location = New System.Drawing.Point(4, 99)
        Me.Radio帖数3v.Name = "Radio帖数3v"
        Me.Radio帖数3v.Size = New System.Drawing.Size(40, 17)
        Me.Radio帖数3v.Tag = "5"
        Me.Radio帖数3v.Text = "3v"
        '
        'Radio帖数3h
        '
        Me.Radio帖数3h.Location = New System.Drawing.Point(4, 116)
        Me.Radio帖数3h.Name = "Radio帖数3h"
        Me.Radio帖数3h.Size = New System.Drawing.Size(40, 17)
        Me.Radio帖数3h.Tag = "6"
        Me.Radio帖数3h.Text = "3h"
        '
        'Radio帖数45
        '
        Me.Radio帖数45.Location = New System.Drawing.Point(4, 133)
        Me.Radio帖数45.Name = "Radio帖数45"
        Me.Radio帖数45.Size = New System.Drawing.Size(40, 17)
        Me.Radio帖数45.Tag = "7"
        Me.Radio帖数45.Text = "45"
        '
        'Radio帖数6v
        '
        Me.Radio帖数6v.Location = New System.Drawing.Point(4, 150)
        Me.Radio帖数6v.Name = "Radio帖数6v"
        Me.Radio帖数6v.Size = New System.Drawing.Size(40, 17)
        Me.Radio帖数6v.Tag = "8"
        Me.Radio帖数6v.Text = "6v"
        '
        'Radio帖数6h
        '
        Me.Radio帖数6h.Location = New System.Drawing.Point(4, 167)
        Me.Radio帖数6h.Name = "Radio帖数6h"
        Me.Radio帖数6h.Size = New System.Drawing.Size(40, 17)
        Me.Radio帖数6h.Tag = "9"
        Me.Radio帖数6h.Text = "6h"
        '
        'Radio帖数8
        '
        Me.Radio帖数8.Location = New System.Drawing.Point(4, 184)
        Me.Radio帖数8.Name = "Radio帖数8"
        Me.Radio帖数8.Size = New System.Drawing.Size(40, 17)
        Me.Radio帖数8.Tag = "10"
        Me.Radio帖数8.Text = "8"
        '
        'Radio帖数10v
        '
        Me.Radio帖数10v.Location = New System.Drawing.Point(4, 201)
        Me.Radio帖数10v.Name = "Radio帖数10v"
        Me.Radio帖数10v.Size = New System.Drawing.Size(40, 17)
        Me.Radio帖数10v.Tag = "11"
        Me.Radio帖数10v.Text = "10v"
        '
        'Radio帖数10h
        '
        Me.Radio帖数10h.Location = New System.Drawing.Point(4, 218)
        Me.Radio帖数10h.Name = "Radio帖数10h"
        Me.Radio帖数10h.Size = New System.Drawing.Size(40, 17)
        Me.Radio帖数10h.Tag = "12"
        Me.Radio帖数10h.Text = "10h"
        '
        'Radio帖数125
        '
        Me.Radio帖数125.Location = New System.Drawing.Point(4, 235)
        Me.Radio帖数125.Name = "Radio帖数125"
        Me.Radio帖数125.Size = New System.Drawing.Size(40, 17)
        Me.Radio帖数125.Tag = "13"
        Me.Radio帖数125.Text = "125"
        '
        'Group通芯名
        '
        Me.Group通芯名.Controls.Add(Me.Label14)
        Me.Group通芯名.Controls.Add(Me.Label通り芯元)
        Me.Group通芯名.Controls.Add(Me.Label15)
        Me.Group通芯名.Controls.Add(Me.Text任意軸名)
        Me.Group通芯名.Controls.Add(Me.Label16)
        Me.Group通芯名.Location = New System.Drawing.Point(6, 6)
        Me.Group通芯名.Name = "Group通芯名"
        Me.Group通芯名.Size = New System.Drawing.Size(265, 85)
        Me.Group通芯名.Text = "通芯名"
        Me.Group通芯名.Visible = False
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(6, 21)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 14)
        Me.Label14.Text = "通り芯"
        '
        'Label通り芯元
        '
        Me.Label通り芯元.Location = New System.Drawing.Point(80, 21)
        Me.Label通り芯元.Name = "Label通り芯元"
        Me.Label通り芯元.Size = New System.Drawing.Size(170, 14)
        Me.Label通り芯元.Text = ""
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(6, 47)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 14)
        Me.Label15.Text = "任意軸名"
        '
        'Text任意軸名
        '
        Me.Text任意軸名.Location = New System.Drawing.Point(80, 44)
        Me.Text任意軸名.Name = "Text任意軸名"
        Me.Text任意軸名.Size = New System.Drawing.Size(170, 19)
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(80, 66)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(170, 14)
        Me.Label16.Text = "空白で元の軸名"
        '
        'Group独立柱
        '
        Me.Group独立柱.Controls.Add(Me.GroupBox8)
        Me.Group独立柱.Controls.Add(Me.GroupBox9)
        Me.Group独立柱.Controls.Add(Me.GroupBox10)
        Me.Group独立柱.Controls.Add(Me.GroupBox13)
        Me.Group独立柱.Location = New System.Drawing.Point(244, 6)
        Me.Group独立柱.Name = "Group独立柱"
        Me.Group独立柱.Size = New System.Drawing.Size(250, 276)
        Me.Group独立柱.Text = "独立柱"
        Me.Group独立柱.Visible = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Radio柱小径1)
        Me.GroupBox8.Controls.Add(Me.Radio柱小径2)
        Me.GroupBox8.Controls.Add(Me.Radio柱小径3)
        Me.GroupBox8.Controls.Add(Me.Radio柱小径4)
        Me.GroupBox8.Controls.Add(Me.Radio柱小径5)
        Me.GroupBox8.Controls.Add(Me.Radio柱小径6)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 16)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(118, 80)
        Me.GroupBox8.Text = "柱小径"
        '
        'Radio柱小径1
        '
        Me.Radio柱小径1.Location = New System.Drawing.Point(6, 16)
        Me.Radio柱小径1.Name = "Radio柱小径1"
        Me.Radio柱小径1.Size = New System.Drawing.Size(52, 18)
        Me.Radio柱小径1.Tag = "0"
        Me.Radio柱小径1.Text = "1"
        '
        'Radio柱小径2
        '
        Me.Radio柱小径2.Location = New System.Drawing.Point(60, 16)
        Me.Radio柱小径2.Name = "Radio柱小径2"
        Me.Radio柱小径2.Size = New System.Drawing.Size(52, 18)
        Me.Radio柱小径2.Tag = "1"
        Me.Radio柱小径2.Text = "2"
        '
        'Radio柱小径3
        '
        Me.Radio柱小径3.Location = New System.Drawing.Point(6, 36)
        Me.Radio柱小径3.Name = "Radio柱小径3"
        Me.Radio柱小径3.Size = New System.Drawing.Size(52, 18)
        Me.Radio柱小径3.Tag = "2"
        Me.Radio柱小径3.Text = "3"
        '
        'Radio柱小径4
        '
        Me.Radio柱小径4.Location = New System.Drawing.Point(60, 36)
        Me.Radio柱小径4.Name = "Radio柱小径4"
        Me.Radio柱小径4.Size = New System.Drawing.Size(52, 18)
        Me.Radio柱小径4.Tag = "3"
        Me.Radio柱小径4.Text = "4"
        '
        'Radio柱小径5
        '
        Me.Radio柱小径5.Location = New System.Drawing.Point(6, 56)
        Me.Radio柱小径5.Name = "Radio柱小径5"
        Me.Radio柱小径5.Size = New System.Drawing.Size(52, 18)
        Me.Radio柱小径5.Tag = "4"
        Me.Radio柱小径5.Text = "5"
        '
        'Radio柱小径6
        '
        Me.Radio柱小径6.Location = New System.Drawing.Point(60, 56)
        Me.Radio柱小径6.Name = "Radio柱小径6"
        Me.Radio柱小径6.Size = New System.Drawing.Size(52, 18)
        Me.Radio柱小径6.Tag = "5"
        Me.Radio柱小径6.Text = "6"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Radio柱材質1)
        Me.GroupBox9.Controls.Add(Me.Radio柱材質2)
        Me.GroupBox9.Controls.Add(Me.Radio柱材質3)
        Me.GroupBox9.Location = New System.Drawing.Point(128, 16)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(116, 80)
        Me.GroupBox9.Text = "柱材質"
        '
        'Radio柱材質1
        '
        Me.Radio柱材質1.Location = New System.Drawing.Point(6, 16)
        Me.Radio柱材質1.Name = "Radio柱材質1"
        Me.Radio柱材質1.Size = New System.Drawing.Size(100, 18)
        Me.Radio柱材質1.Tag = "0"
        Me.Radio柱材質1.Text = "1"
        '
        'Radio柱材質2
        '
        Me.Radio柱材質2.Location = New System.Drawing.Point(6, 36)
        Me.Radio柱材質2.Name = "Radio柱材質2"
        Me.Radio柱材質2.Size = New System.Drawing.Size(100, 18)
        Me.Radio柱材質2.Tag = "1"
        Me.Radio柱材質2.Text = "2"
        '
        'Radio柱材質3
        '
        Me.Radio柱材質3.Location = New System.Drawing.Point(6, 56)
        Me.Radio柱材質3.Name = "Radio柱材質3"
        Me.Radio柱材質3.Size = New System.Drawing.Size(100, 18)
        Me.Radio柱材質3.Tag = "2"
        Me.Radio柱材質3.Text = "3"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Group垂壁Ｘ)
        Me.GroupBox10.Controls.Add(Me.Group垂壁ＸＬ)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 100)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(116, 170)
        Me.GroupBox10.Text = "Ｘ方向"
        '
        'Group垂壁Ｘ
        '
        Me.Group垂壁Ｘ.Controls.Add(Me.Label19)
        Me.Group垂壁Ｘ.Controls.Add(Me.Radio垂壁厚X1)
        Me.Group垂壁Ｘ.Controls.Add(Me.Radio垂壁厚X2)
        Me.Group垂壁Ｘ.Controls.Add(Me.Radio垂壁厚X3)
        Me.Group垂壁Ｘ.Controls.Add(Me.Radio垂壁厚X4)
        Me.Group垂壁Ｘ.Controls.Add(Me.Radio垂壁厚X5)
        Me.Group垂壁Ｘ.Controls.Add(Me.Radio垂壁厚X6)
        Me.Group垂壁Ｘ.Location = New System.Drawing.Point(6, 16)
        Me.Group垂壁Ｘ.Name = "Group垂壁Ｘ"
        Me.Group垂壁Ｘ.Size = New System.Drawing.Size(104, 92)
        Me.Group垂壁Ｘ.Text = "垂壁Ｘ"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(6, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(92, 14)
        Me.Label19.Text = "垂壁厚"
        '
        'Radio垂壁厚X1
        '
        Me.Radio垂壁厚X1.Location = New System.Drawing.Point(6, 32)
        Me.Radio垂壁厚X1.Name = "Radio垂壁厚X1"
        Me.Radio垂壁厚X1.Size = New System.Drawing.Size(46, 18)
        Me.Radio垂壁厚X1.Tag = "0"
        Me.Radio垂壁厚X1.Text = "1"
        '
        'Radio垂壁厚X2
        '
        Me.Radio垂壁厚X2.Location = New System.Drawing.Point(54, 32)
        Me.Radio垂壁厚X2.Name = "Radio垂壁厚X2"
        Me.Radio垂壁厚X2.Size = New System.Drawing.Size(46, 18)
        Me.Radio垂壁厚X2.Tag = "1"
        Me.Radio垂壁厚X2.Text = "2"
        '
        'Radio垂壁厚X3
        '
        Me.Radio垂壁厚X3.Location = New System.Drawing.Point(6, 50)
        Me.Radio垂壁厚X3.Name = "Radio垂壁厚X3"
        Me.Radio垂壁厚X3.Size = New System.Drawing.Size(46, 18)
        Me.Radio垂壁厚X3.Tag = "2"
        Me.Radio垂壁厚X3.Text = "3"
        '
        'Radio垂壁厚X4
        '
        Me.Radio垂壁厚X4.Location = New System.Drawing.Point(54, 50)
        Me.Radio垂壁厚X4.Name = "Radio垂壁厚X4"
        Me.Radio垂壁厚X4.Size = New System.Drawing.Size(46, 18)
        Me.Radio垂壁厚X4.Tag = "3"
        Me.Radio垂壁厚X4.Text = "4"
        '
        'Radio垂壁厚X5
        '
        Me.Radio垂壁厚X5.Location = New System.Drawing.Point(6, 68)
        Me.Radio垂壁厚X5.Name = "Radio垂壁厚X5"
        Me.Radio垂壁厚X5.Size = New System.Drawing.Size(46, 18)
        Me.Radio垂壁厚X5.Tag = "4"
        Me.Radio垂壁厚X5.Text = "5"
        '
        'Radio垂壁厚X6
        '
        Me.Radio垂壁厚X6.Location = New System.Drawing.Point(54, 68)
        Me.Radio垂壁厚X6.Name = "Radio垂壁厚X6"
        Me.Radio垂壁厚X6.Size = New System.Drawing.Size(46, 18)
        Me.Radio垂壁厚X6.Tag = "5"
        Me.Radio垂壁厚X6.Text = "6"
        '
        'Group垂壁ＸＬ
        '
        Me.Group垂壁ＸＬ.Controls.Add(Me.Radio垂壁LX1)
        Me.Group垂壁ＸＬ.Controls.Add(Me.Radio垂壁LX2)
        Me.Group垂壁ＸＬ.Location = New System.Drawing.Point(6, 112)
        Me.Group垂壁ＸＬ.Name = "Group垂壁ＸＬ"
        Me.Group垂壁ＸＬ.Size = New System.Drawing.Size(104, 50)
        Me.Group垂壁ＸＬ.Text = "垂壁ＸＬ"
        '
        'Radio垂壁LX1
        '
        Me.Radio垂壁LX1.Location = New System.Drawing.Point(6, 18)
        Me.Radio垂壁LX1.Name = "Radio垂壁LX1"
        Me.Radio垂壁LX1.Size = New System.Drawing.Size(46, 18)
        Me.Radio垂壁LX1.Tag = "0"
        Me.Radio垂壁LX1.Text = "1"
        '
        'Radio垂壁LX2
        '
        Me.Radio垂壁LX2.Location = New System.Drawing.Point(54, 18)
        Me.Radio垂壁LX2.Name = "Radio垂壁LX2"
        Me.Radio垂壁LX2.Size = New System.Drawing.Size(46, 18)
        Me.Radio垂壁LX2.Tag = "1"
        Me.Radio垂壁LX2.Text = "2"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Group垂壁Ｙ)
        Me.GroupBox13.Controls.Add(Me.Group垂壁ＹＬ)
        Me.GroupBox13.Location = New System.Drawing.Point(128, 100)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(116, 170)
        Me.GroupBox13.Text = "Ｙ方向"
        '
        'Group垂壁Ｙ
        '
        Me.Group垂壁Ｙ.Controls.Add(Me.Label18)
        Me.Group垂壁Ｙ.Controls.Add(Me.Radio垂壁厚Y1)
        Me.Group垂壁Ｙ.Controls.Add(Me.Radio垂壁厚Y2)
        Me.Group垂壁Ｙ.Controls.Add(Me.Radio垂壁厚Y3)
        Me.Group垂壁Ｙ.Controls.Add(Me.Radio垂壁厚Y4)
        Me.Group垂壁Ｙ.Controls.Add(Me.Radio垂壁厚Y5)
        Me.Group垂壁Ｙ.Controls.Add(Me.Radio垂壁厚Y6)
        Me.Group垂壁Ｙ.Location = New System.Drawing.Point(6, 16)
        Me.Group垂壁Ｙ.Name = "Group垂壁Ｙ"
        Me.Group垂壁Ｙ.Size = New System.Drawing.Size(104, 92)
        Me.Group垂壁Ｙ.Text = "垂壁Ｙ"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(6, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(92, 14)
        Me.Label18.Text = "垂壁厚"
        '
        'Radio垂壁厚Y1
        '
        Me.Radio垂壁厚Y1.Location = New System.Drawing.Point(6, 32)
        Me.Radio垂壁厚Y1.Name = "Radio垂壁厚Y1"
        Me.Radio垂壁厚Y1.Size = New System.Drawing.Size(46, 18)
        Me.Radio垂壁厚Y1.Tag = "0"
        Me.Radio垂壁厚Y1.Text = "1"
        '
        'Radio垂壁厚Y2
        '
        Me.Radio垂壁厚Y2.Location = New System.Drawing.Point(54, 32)
        Me.Radio垂壁厚Y2.Name = "Radio垂壁厚Y2"
        Me.Radio垂壁厚Y2.Size = New System.Drawing.Size(46, 18)
        Me.Radio垂壁厚Y2.Tag = "1"
        Me.Radio垂壁厚Y2.Text = "2"
        '
        'Radio垂壁厚Y3
        '
        Me.Radio垂壁厚Y3.Location = New System.Drawing.Point(6, 50)
        Me.Radio垂壁厚Y3.Name = "Radio垂壁厚Y3"
        Me.Radio垂壁厚Y3.Size = New System.Drawing.Size(46, 18)
        Me.Radio垂壁厚Y3.Tag = "2"
        Me.Radio垂壁厚Y3.Text = "3"
        '
        'Radio垂壁厚Y4
        '
        Me.Radio垂壁厚Y4.Location = New System.Drawing.Point(54, 50)
        Me.Radio垂壁厚Y4.Name = "Radio垂壁厚Y4"
        Me.Radio垂壁厚Y4.Size = New System.Drawing.Size(46, 18)
        Me.Radio垂壁厚Y4.Tag = "3"
        Me.Radio垂壁厚Y4.Text = "4"
        '
        'Radio垂壁厚Y5
        '
        Me.Radio垂壁厚Y5.Location = New System.Drawing.Point(6, 68)
        Me.Radio垂壁厚Y5.Name = "Radio垂壁厚Y5"
        Me.Radio垂壁厚Y5.Size = New System.Drawing.Size(46, 18)
        Me.Radio垂壁厚Y5.Tag = "4"
        Me.Radio垂壁厚Y5.Text = "5"
        '
        'Radio垂壁厚Y6
        '
        Me.Radio垂壁厚Y6.Location = New System.Drawing.Point(54, 68)
        Me.Radio垂壁厚Y6.Name = "Radio垂壁厚Y6"
        Me.Radio垂壁厚Y6.Size = New System.Drawing.Size(46, 18)
        Me.Radio垂壁厚Y6.Tag = "5"
        Me.Radio垂壁厚Y6.Text = "6"
        '
        'Group垂壁ＹＬ
        '
        Me.Group垂壁ＹＬ.Controls.Add(Me.Radio垂壁LY1)
        Me.Group垂壁ＹＬ.Controls.Add(Me.Radio垂壁LY2)
        Me.Group垂壁ＹＬ.Location = New System.Drawing.Point(6, 112)
        Me.Group垂壁ＹＬ.Name = "Group垂壁ＹＬ"
        Me.Group垂壁ＹＬ.Size = New System.Drawing.Size(104, 50)
        Me.Group垂壁ＹＬ.Text = "垂壁ＹＬ"
        '
        'Radio垂壁LY1
        '
        Me.Radio垂壁LY1.Location = New System.Drawing.Point(6, 18)
        Me.Radio垂壁LY1.Name = "Radio垂壁LY1"
        Me.Radio垂壁LY1.Size = New System.Drawing.Size(46, 18)
        Me.Radio垂壁LY1.Tag = "0"
        Me.Radio垂壁LY1.Text = "1"
        '
        'Radio垂壁LY2
        '
        Me.Radio垂壁LY2.Location = New System.Drawing.Point(54, 18)
        Me.Radio垂壁LY2.Name = "Radio垂壁LY2"
        Me.Radio垂壁LY2.Size = New System.Drawing.Size(46, 18)
        Me.Radio垂壁LY2.Tag = "1"
        Me.Radio垂壁LY2.Text = "2"
        '
        'Group垂腰壁
        '
        Me.Group垂腰壁.Controls.Add(Me.Group垂腰壁X)
        Me.Group垂腰壁.Controls.Add(Me.Group垂腰壁Y)
        Me.Group垂腰壁.Location = New System.Drawing.Point(6, 101)
        Me.Group垂腰壁.Name = "Group垂腰壁"
        Me.Group垂腰壁.Size = New System.Drawing.Size(174, 110)
        Me.Group垂腰壁.Text = "垂腰壁"
        Me.Group垂腰壁.Visible = False
        '
        'Group垂腰壁X
        '
        Me.Group垂腰壁X.Controls.Add(Me.Radio垂腰壁X1)
        Me.Group垂腰壁X.Controls.Add(Me.Radio垂腰壁X2)
        Me.Group垂腰壁X.Controls.Add(Me.Radio垂腰壁X3)
        Me.Group垂腰壁X.Location = New System.Drawing.Point(6, 16)
        Me.Group垂腰壁X.Name = "Group垂腰壁X"
        Me.Group垂腰壁X.Size = New System.Drawing.Size(78, 86)
        Me.Group垂腰壁X.Text = "垂腰壁X"
        '
        'Radio垂腰壁X1
        '
        Me.Radio垂腰壁X1.Location = New System.Drawing.Point(6, 16)
        Me.Radio垂腰壁X1.Name = "Radio垂腰壁X1"
        Me.Radio垂腰壁X1.Size = New System.Drawing.Size(66, 18)
        Me.Radio垂腰壁X1.Tag = "0"
        Me.Radio垂腰壁X1.Text = "1"
        '
        'Radio垂腰壁X2
        '
        Me.Radio垂腰壁X2.Location = New System.Drawing.Point(6, 38)
        Me.Radio垂腰壁X2.Name = "Radio垂腰壁X2"
        Me.Radio垂腰壁X2.Size = New System.Drawing.Size(66, 18)
        Me.Radio垂腰壁X2.Tag = "1"
        Me.Radio垂腰壁X2.Text = "2"
        '
        'Radio垂腰壁X3
        '
        Me.Radio垂腰壁X3.Location = New System.Drawing.Point(6, 60)
        Me.Radio垂腰壁X3.Name = "Radio垂腰壁X3"
        Me.Radio垂腰壁X3.Size = New System.Drawing.Size(66, 18)
        Me.Radio垂腰壁X3.Tag = "2"
        Me.Radio垂腰壁X3.Text = "3"
        '
        'Group垂腰壁Y
        '
        Me.Group垂腰壁Y.Controls.Add(Me.Radio垂腰壁Y1)
        Me.Group垂腰壁Y.Controls.Add(Me.Radio垂腰壁Y2)
        Me.Group垂腰壁Y.Controls.Add(Me.Radio垂腰壁Y3)
        Me.Group垂腰壁Y.Location = New System.Drawing.Point(90, 16)
        Me.Group垂腰壁Y.Name = "Group垂腰壁Y"
        Me.Group垂腰壁Y.Size = New System.Drawing.Size(78, 86)
        Me.Group垂腰壁Y.Text = "垂腰壁Y"
        '
        'Radio垂腰壁Y1
        '
        Me.Radio垂腰壁Y1.Location = New System.Drawing.Point(6, 16)
        Me.Radio垂腰壁Y1.Name = "Radio垂腰壁Y1"
        Me.Radio垂腰壁Y1.Size = New System.Drawing.Size(66, 18)
        Me.Radio垂腰壁Y1.Tag = "0"
        Me.Radio垂腰壁Y1.Text = "1"
        '
        'Radio垂腰壁Y2
        '
        Me.Radio垂腰壁Y2.Location = New System.Drawing.Point(6, 38)
        Me.Radio垂腰壁Y2.Name = "Radio垂腰壁Y2"
        Me.Radio垂腰壁Y2.Size = New System.Drawing.Size(66, 18)
        Me.Radio垂腰壁Y2.Tag = "1"
        Me.Radio垂腰壁Y2.Text = "2"
        '
        'Radio垂腰壁Y3
        '
        Me.Radio垂腰壁Y3.Location = New System.Drawing.Point(6, 60)
        Me.Radio垂腰壁Y3.Name = "Radio垂腰壁Y3"
        Me.Radio垂腰壁Y3.Size = New System.Drawing.Size(66, 18)
        Me.Radio垂腰壁Y3.Tag = "2"
        Me.Radio垂腰壁Y3.Text = "3"
        '
        'Group水平構面
        '
        Me.Group水平構面.Controls.Add(Me.Label30)
        Me.Group水平構面.Controls.Add(Me.Radio面材１)
        Me.Group水平構面.Controls.Add(Me.Radio面材２)
        Me.Group水平構面.Controls.Add(Me.Radio面材３)
        Me.Group水平構面.Controls.Add(Me.Radio面材４)
        Me.Group水平構面.Controls.Add(Me.Radio面材５)
        Me.Group水平構面.Controls.Add(Me.Radio面材６)
        Me.Group水平構面.Controls.Add(Me.Radio面材７)
        Me.Group水平構面.Controls.Add(Me.Radio面材８)
        Me.Group水平構面.Controls.Add(Me.Radio面材９)
        Me.Group水平構面.Controls.Add(Me.Radio面材１０)
        Me.Group水平構面.Controls.Add(Me.Radio面材１１)
        Me.Group水平構面.Controls.Add(Me.Radio面材１２)
        Me.Group水平構面.Controls.Add(Me.Label31)
        Me.Group水平構面.Controls.Add(Me.Radio面材１３)
        Me.Group水平構面.Controls.Add(Me.Radio面材１４)
        Me.Group水平構面.Controls.Add(Me.Radio面材１５)
        Me.Group水平構面.Controls.Add(Me.Radio面材１６)
        Me.Group水平構面.Controls.Add(Me.Label21)
        Me.Group水平構面.Controls.Add(Me.Radio面材１７)
        Me.Group水平構面.Controls.Add(Me.Radio面材１８)
        Me.Group水平構面.Controls.Add(Me.Radio面材１９)
        Me.Group水平構面.Controls.Add(Me.Radio面材２０)
        Me.Group水平構面.Controls.Add(Me.Radio面材２１)
        Me.Group水平構面.Controls.Add(Me.Radio面材０)
        Me.Group水平構面.Location = New System.Drawing.Point(6, 6)
        Me.Group水平構面.Name = "Group水平構面"
        Me.Group水平構面.Size = New System.Drawing.Size(155, 165)
        Me.Group水平構面.Text = "水平構面"
        Me.Group水平構面.Visible = False
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(6, 14)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(140, 14)
        Me.Label30.Text = "床"
        '
        'Radio面材１
        '
        Me.Radio面材１.Location = New System.Drawing.Point(4, 28)
        Me.Radio面材１.Name = "Radio面材１"
        Me.Radio面材１.Size = New System.Drawing.Size(36, 16)
        Me.Radio面材１.Tag = "0"
        Me.Radio面材１.Text = "1"
        '
        'Radio面材２
        '
        Me.Radio面材２.Location = New System.Drawing.Point(40, 28)
        Me.Radio面材２.Name = "Radio面材２"
        Me.Radio面材２.Size = New System.Drawing.Size(36, 16)
        Me.Radio面材２.Tag = "1"
        Me.Radio面材２.Text = "2"
        '
        'Radio面材３
        '
        Me.Radio面材３.Location = New System.Drawing.Point(76, 28)
        Me.Radio面材３.Name = "Radio面材３"
        Me.Radio面材３.Size = New System.Drawing.Size(36, 16)
        Me.Radio面材３.Tag = "2"
        Me.Radio面材３.Text = "3"
        '
        'Radio面材４
        '
        Me.Radio面材４.Location = New System.Drawing.Point(112, 28)
        Me.Radio面材４.Name = "Radio面材４"
        Me.Radio面材４.Size = New System.Drawing.Size(36, 16)
        Me.Radio面材４.Tag = "3"
        Me.Radio面材４.Text = "4"
        '
        'Radio面材５
        '
        Me.Radio面材５.Location = New System.Drawing.Point(4, 44)
        Me.Radio面材５.Name = "Radio面材５"
        Me.Radio面材５.Size = New System.Drawing.Size(36, 16)
        Me.Radio面材５.Tag = "4"
        Me.Radio面材５.Text = "5"
        '
        'Radio面材６
        '
        Me.Radio面材６.Location = New System.Drawing.Point(40, 44)
        Me.Radio面材６.Name = "Radio面材６"
        Me.Radio面材６.Size = New System.Drawing.Size(36, 16)
        Me.Radio面材６.Tag = "5"
        Me.Radio面材６.Text = "6"
        '
        'Radio面材７
        '
        Me.Radio面材７.Location = New System.Drawing.Point(76, 44)
        Me.Radio面材７.Name = "Radio面材７"
        Me.Radio面材７.Size = New System.Drawing.Size(36, 16)
        Me.Radio面材７.Tag = "6"
        Me.Radio面材７.Text = "7"
        '
        'Radio面材８
        '
        Me.Radio面材８.Location = New System.Drawing.Point(112, 44)
        Me.Radio面材８.Name = "Radio面材８"
        Me.Radio面材８.Size = New System.Drawing.Size(36, 16)
        Me.Radio面材８.Tag = "7"
        Me.Radio面材８.Text = "8"
        '
        'Radio面材９
        '
        Me.Radio面材９.Location = New System.Drawing.Point(4, 60)
        Me.Radio面材９.Name = "Radio面材９"
        Me.Radio面材９.Size = New System.Drawing.Size(36, 16)
        Me.Radio面材９.Tag = "8"
        Me.Radio面材９.Text = "9"
        '
        'Radio面材１０
        '
        Me.Radio面材１０.Location = New System.Drawing.Point(40, 60)
        Me.Radio面材１０.Name = "Radio面材１０"
        Me.Radio面材１０.Size = New System.Drawing.Size(36, 16)
        Me.Radio面材１０.Tag = "9"
        Me.Radio面材１０.Text = "10"
        '
        'Radio面材１１
        '
        Me.Radio面材１１.Location = New System.Drawing.Point(76, 60)
        Me.Radio面材１１.Name = "Radio面材１１"
        Me.Radio面材１１.Size = New System.Drawing.Size(36, 16)
        Me.Radio面材１１.Tag = "10"
        Me.Radio面材１１.Text = "11"
        '
        'Radio面材１２
        '
        Me.Radio面材１２.Location = New System.Drawing.Point(112, 60)
        Me.Radio面材１２.Name = "Radio面材１２"
        Me.Radio面材１２.Size = New System.Drawing.Size(36, 16)
        Me.Radio面材１２.Tag = "11"
        Me.Radio面材１２.Text = "12"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(6, 78)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(140, 14)
        Me.Label31.Text = "屋根"
        '
        'Radio面材１３
        '
        Me.Radio面材１３.Location = New System.Drawing.Point(4, 92)
        Me.Radio面材１３.Name = "Radio面材１３"
        Me.Radio面材１３.Size = New System.Drawing.Size(36, 16)
        Me.Radio面材１３.Tag = "12"
        Me.Radio面材１３.Text = "13"
        '
        'Radio面材１４
        '
        Me.Radio面材１４.Location = New System.Drawing.Point(40, 92)
        Me.Radio面材１４.Name = "Radio面材１４"
        Me.Radio面材１４.Size = New System.Drawing.Size(36, 16)
        Me.Radio面材１４.Tag = "13"
        Me.Radio面材１４.Text = "14"
        '
        'Radio面材１５
        '
        Me.Radio面材１５.Location = New System.Drawing.Point(76, 92)
        Me.Radio面材１５.Name = "Radio面材１５"
        Me.Radio面材１５.Size = New System.Drawing.Size(36, 16)
        Me.Radio面材１５.Tag = "14"
        Me.Radio面材１５.Text = "15"
        '
        'Radio面材１６
        '
        Me.Radio面材１６.Location = New System.Drawing.Point(112, 92)
        Me.Radio面材１６.Name = "Radio面材１６"
        Me.Radio面材１６.Size = New System.Drawing.Size(36, 16)
        Me.Radio面材１６.Tag = "15"
        Me.Radio面材１６.Text = "16"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(6, 110)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(140, 14)
        Me.Label21.Text = "特殊"
        '
        'Radio面材１７
        '
        Me.Radio面材１７.Location = New System.Drawing.Point(4, 124)
        Me.Radio面材１７.Name = "Radio面材１７"
        Me.Radio面材１７.Size = New System.Drawing.Size(36, 16)
        Me.Radio面材１７.Tag = "17"
        Me.Radio面材１７.Text = "17"
        '
        'Radio面材１８
        '
        Me.Radio面材１８.Location = New System.Drawing.Point(40, 124)
        Me.Radio面材１８.Name = "Radio面材１８"
        Me.Radio面材１８.Size = New System.Drawing.Size(36, 16)
        Me.Radio面材１８.Tag = "18"
        Me.Radio面材１８.Text = "18"
        '
        'Radio面材１９
        '
        Me.Radio面材１９.Location = New System.Drawing.Point(76, 124)
        Me.Radio面材１９.Name = "Radio面材１９"
        Me.Radio面材１９.Size = New System.Drawing.Size(36, 16)
        Me.Radio面材１９.Tag = "19"
        Me.Radio面材１９.Text = "19"
        '
        'Radio面材２０
        '
        Me.Radio面材２０.Location = New System.Drawing.Point(112, 124)
        Me.Radio面材２０.Name = "Radio面材２０"
        Me.Radio面材２０.Size = New System.Drawing.Size(36, 16)
        Me.Radio面材２０.Tag = "20"
        Me.Radio面材２０.Text = "20"
        '
        'Radio面材２１
        '
        Me.Radio面材２１.Location = New System.Drawing.Point(4, 140)
        Me.Radio面材２１.Name = "Radio面材２１"
        Me.Radio面材２１.Size = New System.Drawing.Size(36, 16)
        Me.Radio面材２１.Tag = "21"
        Me.Radio面材２１.Text = "21"
        '
        'Radio面材０
        '
        Me.Radio面材０.Location = New System.Drawing.Point(40, 140)
        Me.Radio面材０.Name = "Radio面材０"
        Me.Radio面材０.Size = New System.Drawing.Size(36, 16)
        Me.Radio面材０.Tag = "16"
        Me.Radio面材０.Text = "0"
        '
        'Group火打梁
        '
        Me.Group火打梁.Controls.Add(Me.Radio火打17)
        Me.Group火打梁.Controls.Add(Me.Radio火打18)
        Me.Group火打梁.Controls.Add(Me.Radio火打19)
        Me.Group火打梁.Controls.Add(Me.Radio火打20)
        Me.Group火打梁.Controls.Add(Me.Radio火打21)
        Me.Group火打梁.Controls.Add(Me.Radio火打22)
        Me.Group火打梁.Controls.Add(Me.Radio火打23)
        Me.Group火打梁.Controls.Add(Me.Radio火打24)
        Me.Group火打梁.Controls.Add(Me.Radio火打25)
        Me.Group火打梁.Controls.Add(Me.Radio火打無)
        Me.Group火打梁.Controls.Add(Me.Label1)
        Me.Group火打梁.Controls.Add(Me.Label火打面積)
        Me.Group火打梁.Controls.Add(Me.Label20)
        Me.Group火打梁.Controls.Add(Me.Label火打面積1)
        Me.Group火打梁.Controls.Add(Me.Label23)
        Me.Group火打梁.Controls.Add(Me.Label火打面積2)
        Me.Group火打梁.Controls.Add(Me.Label24)
        Me.Group火打梁.Location = New System.Drawing.Point(167, 6)
        Me.Group火打梁.Name = "Group火打梁"
        Me.Group火打梁.Size = New System.Drawing.Size(86, 165)
        Me.Group火打梁.Text = "火打梁"
        Me.Group火打梁.Visible = False
        '
        'Radio火打17
        '
        Me.Radio火打17.Location = New System.Drawing.Point(4, 14)
        Me.Radio火打17.Name = "Radio火打17"
        Me.Radio火打17.Size = New System.Drawing.Size(40, 16)
        Me.Radio火打17.Tag = "0"
        Me.Radio火打17.Text = "17"
        '
        'Radio火打18
        '
        Me.Radio火打18.Location = New System.Drawing.Point(44, 14)
        Me.Radio火打18.Name = "Radio火打18"
        Me.Radio火打18.Size = New System.Drawing.Size(40, 16)
        Me.Radio火打18.Tag = "1"
        Me.Radio火打18.Text = "18"
        '
        'Radio火打19
        '
        Me.Radio火打19.Location = New System.Drawing.Point(4, 30)
        Me.Radio火打19.Name = "Radio火打19"
        Me.Radio火打19.Size = New System.Drawing.Size(40, 16)
        Me.Radio火打19.Tag = "2"
        Me.Radio火打19.Text = "19"
        '
        'Radio火打20
        '
        Me.Radio火打20.Location = New System.Drawing.Point(44, 30)
        Me.Radio火打20.Name = "Radio火打20"
        Me.Radio火打20.Size = New System.Drawing.Size(40, 16)
        Me.Radio火打20.Tag = "3"
        Me.Radio火打20.Text = "20"
        '
        'Radio火打21
        '
        Me.Radio火打21.Location = New System.Drawing.Point(4, 46)
        Me.Radio火打21.Name = "Radio火打21"
        Me.Radio火打21.Size = New System.Drawing.Size(40, 16)
        Me.Radio火打21.Tag = "4"
        Me.Radio火打21.Text = "21"
        '
        'Radio火打22
        '
        Me.Radio火打22.Location = New System.Drawing.Point(44, 46)
        Me.Radio火打22.Name = "Radio火打22"
        Me.Radio火打22.Size = New System.Drawing.Size(40, 16)
        Me.Radio火打22.Tag = "5"
        Me.Radio火打22.Text = "22"
        '
        'Radio火打23
        '
        Me.Radio火打23.Location = New System.Drawing.Point(4, 62)
        Me.Radio火打23.Name = "Radio火打23"
        Me.Radio火打23.Size = New System.Drawing.Size(40, 16)
        Me.Radio火打23.Tag = "6"
        Me.Radio火打23.Text = "23"
        '
        'Radio火打24
        '
        Me.Radio火打24.Location = New System.Drawing.Point(44, 62)
        Me.Radio火打24.Name = "Radio火打24"
        Me.Radio火打24.Size = New System.Drawing.Size(40, 16)
        Me.Radio火打24.Tag = "7"
        Me.Radio火打24.Text = "24"
        '
        'Radio火打25
        '
        Me.Radio火打25.Location = New System.Drawing.Point(4, 78)
        Me.Radio火打25.Name = "Radio火打25"
        Me.Radio火打25.Size = New System.Drawing.Size(40, 16)
        Me.Radio火打25.Tag = "8"
        Me.Radio火打25.Text = "25"
        '
        'Radio火打無
        '
        Me.Radio火打無.Location = New System.Drawing.Point(44, 78)
        Me.Radio火打無.Name = "Radio火打無"
        Me.Radio火打無.Size = New System.Drawing.Size(40, 16)
        Me.Radio火打無.Tag = "9"
        Me.Radio火打無.Text = "無"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 14)
        Me.Label1.Text = "面積"
        '
        'Label火打面積
        '
        Me.Label火打面積.Location = New System.Drawing.Point(40, 98)
        Me.Label火打面積.Name = "Label火打面積"
        Me.Label火打面積.Size = New System.Drawing.Size(42, 14)
        Me.Label火打面積.Text = ""
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(4, 114)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(34, 14)
        Me.Label20.Text = "本数"
        '
        'Label火打面積1
        '
        Me.Label火打面積1.Location = New System.Drawing.Point(40, 114)
        Me.Label火打面積1.Name = "Label火打面積1"
        Me.Label火打面積1.Size = New System.Drawing.Size(42, 14)
        Me.Label火打面積1.Text = ""
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(4, 130)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(34, 14)
        Me.Label23.Text = "1本"
        '
        'Label火打面積2
        '
        Me.Label火打面積2.Location = New System.Drawing.Point(40, 130)
        Me.Label火打面積2.Name = "Label火打面積2"
        Me.Label火打面積2.Size = New System.Drawing.Size(42, 14)
        Me.Label火打面積2.Text = ""
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(4, 146)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(78, 14)
        Me.Label24.Text = "(m2)"
        '
        'Group性能壁倍率
        '
        Me.Group性能壁倍率.Controls.Add(Me.Label性能壁倍率)
        Me.Group性能壁倍率.Location = New System.Drawing.Point(6, 600)
        Me.Group性能壁倍率.Name = "Group性能壁倍率"
        Me.Group性能壁倍率.Size = New System.Drawing.Size(124, 40)
        Me.Group性能壁倍率.Text = "性能壁倍率"
        Me.Group性能壁倍率.Visible = False
        '
        'Label性能壁倍率
        '
        Me.Label性能壁倍率.Location = New System.Drawing.Point(6, 18)
        Me.Label性能壁倍率.Name = "Label性能壁倍率"
        Me.Label性能壁倍率.Size = New System.Drawing.Size(110, 14)
        Me.Label性能壁倍率.Text = "性能壁倍率"
        '
        'Panel耐震Con
        '
        Me.Panel耐震Con.Controls.Add(Me.Label264)
        Me.Panel耐震Con.Controls.Add(Me.Combo耐震Ｃｏｎ１)
        Me.Panel耐震Con.Controls.Add(Me.Label耐震Ｃｏｎ１)
        Me.Panel耐震Con.Controls.Add(Me.Label265)
        Me.Panel耐震Con.Controls.Add(Me.Combo耐震Ｃｏｎ２)
        Me.Panel耐震Con.Controls.Add(Me.Label耐震Ｃｏｎ２)
        Me.Panel耐震Con.Controls.Add(Me.Label266)
        Me.Panel耐震Con.Controls.Add(Me.Combo耐震Ｃｏｎ３)
        Me.Panel耐震Con.Controls.Add(Me.Label耐震Ｃｏｎ３)
        Me.Panel耐震Con.Controls.Add(Me.Label270)
        Me.Panel耐震Con.Controls.Add(Me.Label耐震Ｃｏｎ合計)
        Me.Panel耐震Con.Controls.Add(Me.Button耐震Ｃｏｎクリア)
        Me.Panel耐震Con.Controls.Add(Me.Button耐震Ｃｏｎ不明)
        Me.Panel耐震Con.Location = New System.Drawing.Point(6, 600)
        Me.Panel耐震Con.Name = "Panel耐震Con"
        Me.Panel耐震Con.Size = New System.Drawing.Size(334, 100)
        Me.Panel耐震Con.Visible = False
        '
        'Label264
        '
        Me.Label264.Location = New System.Drawing.Point(6, 8)
        Me.Label264.Name = "Label264"
        Me.Label264.Size = New System.Drawing.Size(40, 14)
        Me.Label264.Text = "耐震Ｃｏｎ１"
        '
        'Combo耐震Ｃｏｎ１
        '
        Me.Combo耐震Ｃｏｎ１.FormattingEnabled = True
        Me.Combo耐震Ｃｏｎ１.Location = New System.Drawing.Point(80, 5)
        Me.Combo耐震Ｃｏｎ１.Name = "Combo耐震Ｃｏｎ１"
        Me.Combo耐震Ｃｏｎ１.Size = New System.Drawing.Size(150, 20)
        '
        'Label耐震Ｃｏｎ１
        '
        Me.Label耐震Ｃｏｎ１.Location = New System.Drawing.Point(236, 8)
        Me.Label耐震Ｃｏｎ１.Name = "Label耐震Ｃｏｎ１"
        Me.Label耐震Ｃｏｎ１.Size = New System.Drawing.Size(90, 14)
        Me.Label耐震Ｃｏｎ１.Text = ""
        '
        'Label265
        '
        Me.Label265.Location = New System.Drawing.Point(6, 32)
        Me.Label265.Name = "Label265"
        Me.Label265.Size = New System.Drawing.Size(40, 14)
        Me.Label265.Text = "耐震Ｃｏｎ２"
        '
        'Combo耐震Ｃｏｎ２
        '
        Me.Combo耐震Ｃｏｎ２.FormattingEnabled = True
        Me.Combo耐震Ｃｏｎ２.Location = New System.Drawing.Point(80, 29)
        Me.Combo耐震Ｃｏｎ２.Name = "Combo耐震Ｃｏｎ２"
        Me.Combo耐震Ｃｏｎ２.Size = New System.Drawing.Size(150, 20)
        '
        'Label耐震Ｃｏｎ２
        '
        Me.Label耐震Ｃｏｎ２.Location = New System.Drawing.Point(236, 32)
        Me.Label耐震Ｃｏｎ２.Name = "Label耐震Ｃｏｎ２"
        Me.Label耐震Ｃｏｎ２.Size = New System.Drawing.Size(90, 14)
        Me.Label耐震Ｃｏｎ２.Text = ""
        '
        'Label266
        '
        Me.Label266.Location = New System.Drawing.Point(6, 56)
        Me.Label266.Name = "Label266"
        Me.Label266.Size = New System.Drawing.Size(40, 14)
        Me.Label266.Text = "耐震Ｃｏｎ３"
        '
        'Combo耐震Ｃｏｎ３
        '
        Me.Combo耐震Ｃｏｎ３.FormattingEnabled = True
        Me.Combo耐震Ｃｏｎ３.Location = New System.Drawing.Point(80, 53)
        Me.Combo耐震Ｃｏｎ３.Name = "Combo耐震Ｃｏｎ３"
        Me.Combo耐震Ｃｏｎ３.Size = New System.Drawing.Size(150, 20)
        '
        'Label耐震Ｃｏｎ３
        '
        Me.Label耐震Ｃｏｎ３.Location = New System.Drawing.Point(236, 56)
        Me.Label耐震Ｃｏｎ３.Name = "Label耐震Ｃｏｎ３"
        Me.Label耐震Ｃｏｎ３.Size = New System.Drawing.Size(90, 14)
        Me.Label耐震Ｃｏｎ３.Text = ""
        '
        'Label270
        '
        Me.Label270.Location = New System.Drawing.Point(6, 80)
        Me.Label270.Name = "Label270"
        Me.Label270.Size = New System.Drawing.Size(40, 14)
        Me.Label270.Text = "合計"
        '
        'Label耐震Ｃｏｎ合計
        '
        Me.Label耐震Ｃｏｎ合計.Location = New System.Drawing.Point(80, 80)
        Me.Label耐震Ｃｏｎ合計.Name = "Label耐震Ｃｏｎ合計"
        Me.Label耐震Ｃｏｎ合計.Size = New System.Drawing.Size(60, 14)
        Me.Label耐震Ｃｏｎ合計.Text = ""
        '
        'Button耐震Ｃｏｎクリア
        '
        Me.Button耐震Ｃｏｎクリア.Location = New System.Drawing.Point(236, 76)
        Me.Button耐震Ｃｏｎクリア.Name = "Button耐震Ｃｏｎクリア"
        Me.Button耐震Ｃｏｎクリア.Size = New System.Drawing.Size(44, 22)
        Me.Button耐震Ｃｏｎクリア.Text = "クリア"
        '
        'Button耐震Ｃｏｎ不明
        '
        Me.Button耐震Ｃｏｎ不明.Location = New System.Drawing.Point(284, 76)
        Me.Button耐震Ｃｏｎ不明.Name = "Button耐震Ｃｏｎ不明"
        Me.Button耐震Ｃｏｎ不明.Size = New System.Drawing.Size(44, 22)
        Me.Button耐震Ｃｏｎ不明.Text = "不明"
        '
        'zokuseihensyu
        '
        Me.ClientSize = New System.Drawing.Size(344, 466)
        Me.Controls.Add(Me.Button計算)
        Me.Controls.Add(Me.Button設定)
        Me.Controls.Add(Me.Button終了)
        Me.Controls.Add(Me.Group筋かい方向)
        Me.Controls.Add(Me.ListBox7)
        Me.Controls.Add(Me.Group基準点)
        Me.Controls.Add(Me.Group大きさ)
        Me.Controls.Add(Me.Group基準座標)
        Me.Controls.Add(Me.Group壁番号)
        Me.Controls.Add(Me.Group接合部仕様)
        Me.Controls.Add(Me.Group基礎仕様)
        Me.Controls.Add(Me.Group劣化程度)
        Me.Controls.Add(Me.Group開口低減)
        Me.Controls.Add(Me.Group制震金具)
        Me.Controls.Add(Me.Group壁内法高)
        Me.Controls.Add(Me.Group外面材要素高)
        Me.Controls.Add(Me.Group内面材要素高)
        Me.Controls.Add(Me.Group回転)
        Me.Controls.Add(Me.Group部屋名)
        Me.Controls.Add(Me.Group物置高)
        Me.Controls.Add(Me.Group床属性)
        Me.Controls.Add(Me.Group部屋種類)
        Me.Controls.Add(Me.Group帖数)
        Me.Controls.Add(Me.Group通芯名)
        Me.Controls.Add(Me.Group独立柱)
        Me.Controls.Add(Me.Group垂腰壁)
        Me.Controls.Add(Me.Group水平構面)
        Me.Controls.Add(Me.Group火打梁)
        Me.Controls.Add(Me.Group性能壁倍率)
        Me.Controls.Add(Me.Panel耐震Con)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "zokuseihensyu"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "属性編集"
        Me.ResumeLayout(False)

    End Sub

End Class
