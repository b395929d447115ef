Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.Check劣化１０未満２ = New System.Windows.Forms.CheckBox
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Radio３種地盤 = New System.Windows.Forms.RadioButton
        Me.Radio２種地盤 = New System.Windows.Forms.RadioButton
        Me.Radio１種地盤 = New System.Windows.Forms.RadioButton
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Radio非常に重い建物 = New System.Windows.Forms.RadioButton
        Me.Radio重い建物 = New System.Windows.Forms.RadioButton
        Me.Radio軽い建物 = New System.Windows.Forms.RadioButton
        Me.Check９００未満算定 = New System.Windows.Forms.CheckBox
        Me.Check非木造割増 = New System.Windows.Forms.CheckBox
        Me.Radio３階建 = New System.Windows.Forms.RadioButton
        Me.Radio２階建 = New System.Windows.Forms.RadioButton
        Me.Radio平家建 = New System.Windows.Forms.RadioButton
        Me.Text１間寸法 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Radio偏心１５ = New System.Windows.Forms.RadioButton
        Me.Radio偏心３０ = New System.Windows.Forms.RadioButton
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Panel壁仕様複写 = New System.Windows.Forms.Panel
        Me.GroupBox52 = New System.Windows.Forms.GroupBox
        Me.Group原点 = New System.Windows.Forms.GroupBox
        Me.Button壁番号複写 = New System.Windows.Forms.Button
        Me.Button壁番号戻る = New System.Windows.Forms.Button
        Me.Panel属性移動 = New System.Windows.Forms.Panel
        Me.Button属性移動設定 = New System.Windows.Forms.Button
        Me.Label98 = New System.Windows.Forms.Label
        Me.Label97 = New System.Windows.Forms.Label
        Me.Text属性移動Ｙ = New System.Windows.Forms.TextBox
        Me.Text属性移動Ｘ = New System.Windows.Forms.TextBox
        Me.Panel進捗 = New System.Windows.Forms.Panel
        Me.ProgressBar進捗 = New System.Windows.Forms.ProgressBar
        Me.Label進捗 = New System.Windows.Forms.Label
        Me.Group特壁倍率 = New System.Windows.Forms.GroupBox
        Me.Text特壁倍率 = New System.Windows.Forms.TextBox
        Me.Group特筋かい = New System.Windows.Forms.GroupBox
        Me.Radio特壁筋902 = New System.Windows.Forms.RadioButton
        Me.Radio特壁筋452 = New System.Windows.Forms.RadioButton
        Me.Radio特壁筋302 = New System.Windows.Forms.RadioButton
        Me.Radio特壁筋90 = New System.Windows.Forms.RadioButton
        Me.Radio特壁筋45 = New System.Windows.Forms.RadioButton
        Me.Radio特壁筋30 = New System.Windows.Forms.RadioButton
        Me.Radio特壁筋なし = New System.Windows.Forms.RadioButton
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ListBox3 = New System.Windows.Forms.ListBox
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.ListBox4 = New System.Windows.Forms.ListBox
        Me.main_bord = New System.Windows.Forms.PictureBox
        Me.sub_bord = New System.Windows.Forms.PictureBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.Panel特殊壁 = New System.Windows.Forms.Panel
        Me.Button壁複写Ｔ = New System.Windows.Forms.Button
        Me.Button壁複写Ｓ = New System.Windows.Forms.Button
        Me.Button壁複写Ｒ = New System.Windows.Forms.Button
        Me.Button壁複写Ｑ = New System.Windows.Forms.Button
        Me.Button壁複写Ｐ = New System.Windows.Forms.Button
        Me.Button壁複写Ｏ = New System.Windows.Forms.Button
        Me.Button壁複写Ｎ = New System.Windows.Forms.Button
        Me.Button壁複写Ｍ = New System.Windows.Forms.Button
        Me.Button壁複写Ｌ = New System.Windows.Forms.Button
        Me.Button壁複写Ｋ = New System.Windows.Forms.Button
        Me.Button壁複写Ｊ = New System.Windows.Forms.Button
        Me.Button壁複写Ｉ = New System.Windows.Forms.Button
        Me.Button壁複写Ｈ = New System.Windows.Forms.Button
        Me.Button壁複写Ｇ = New System.Windows.Forms.Button
        Me.Button壁複写Ｆ = New System.Windows.Forms.Button
        Me.Button壁複写Ｅ = New System.Windows.Forms.Button
        Me.Button壁複写Ｄ = New System.Windows.Forms.Button
        Me.Button壁複写Ｃ = New System.Windows.Forms.Button
        Me.Button壁複写Ｂ = New System.Windows.Forms.Button
        Me.Button壁仕様Ｔ = New System.Windows.Forms.Button
        Me.Button壁仕様Ｓ = New System.Windows.Forms.Button
        Me.Button壁仕様Ｒ = New System.Windows.Forms.Button
        Me.Button壁仕様Ｑ = New System.Windows.Forms.Button
        Me.Button壁仕様Ｐ = New System.Windows.Forms.Button
        Me.Button壁仕様Ｏ = New System.Windows.Forms.Button
        Me.Button壁仕様Ｎ = New System.Windows.Forms.Button
        Me.Button壁仕様Ｍ = New System.Windows.Forms.Button
        Me.Button壁仕様Ｌ = New System.Windows.Forms.Button
        Me.Button壁仕様Ｋ = New System.Windows.Forms.Button
        Me.Button壁仕様Ｊ = New System.Windows.Forms.Button
        Me.Button壁仕様Ｉ = New System.Windows.Forms.Button
        Me.Button壁仕様Ｈ = New System.Windows.Forms.Button
        Me.Button壁仕様Ｇ = New System.Windows.Forms.Button
        Me.Button壁仕様Ｆ = New System.Windows.Forms.Button
        Me.Button壁仕様Ｅ = New System.Windows.Forms.Button
        Me.Button壁仕様Ｄ = New System.Windows.Forms.Button
        Me.Button壁仕様Ｃ = New System.Windows.Forms.Button
        Me.Button壁仕様Ｂ = New System.Windows.Forms.Button
        Me.Button壁複写Ａ = New System.Windows.Forms.Button
        Me.Button壁仕様Ａ = New System.Windows.Forms.Button
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.Panel床面積 = New System.Windows.Forms.Panel
        Me.GroupBox49 = New System.Windows.Forms.GroupBox
        Me.Label算定方法５ = New System.Windows.Forms.Label
        Me.Label算定方法４ = New System.Windows.Forms.Label
        Me.Label算定方法３ = New System.Windows.Forms.Label
        Me.Label算定方法２ = New System.Windows.Forms.Label
        Me.Label算定方法１ = New System.Windows.Forms.Label
        Me.Label120 = New System.Windows.Forms.Label
        Me.Label119 = New System.Windows.Forms.Label
        Me.LabelＤＦ３階申請床 = New System.Windows.Forms.Label
        Me.Label117 = New System.Windows.Forms.Label
        Me.LabelＤＦ３階考無床 = New System.Windows.Forms.Label
        Me.LabelＤＦ３階吹抜 = New System.Windows.Forms.Label
        Me.Label114 = New System.Windows.Forms.Label
        Me.Label113 = New System.Windows.Forms.Label
        Me.Label112 = New System.Windows.Forms.Label
        Me.LabelＤＦ３階小屋裏 = New System.Windows.Forms.Label
        Me.LabelＤＦ３階床面積 = New System.Windows.Forms.Label
        Me.Label３階申請床 = New System.Windows.Forms.Label
        Me.Label108 = New System.Windows.Forms.Label
        Me.Label107 = New System.Windows.Forms.Label
        Me.Label106 = New System.Windows.Forms.Label
        Me.Label105 = New System.Windows.Forms.Label
        Me.Numeric３階考無床 = New System.Windows.Forms.NumericUpDown
        Me.Numeric３階吹抜 = New System.Windows.Forms.NumericUpDown
        Me.Numeric３階小屋裏 = New System.Windows.Forms.NumericUpDown
        Me.Numeric３階床面積 = New System.Windows.Forms.NumericUpDown
        Me.LabelＤＦ２階申請床 = New System.Windows.Forms.Label
        Me.LabelＤＦ２階考無置換床 = New System.Windows.Forms.Label
        Me.LabelＤＦ２階考無床 = New System.Windows.Forms.Label
        Me.LabelＤＦ２階吹抜 = New System.Windows.Forms.Label
        Me.Label96 = New System.Windows.Forms.Label
        Me.LabelＤＦ２階ＯＨ = New System.Windows.Forms.Label
        Me.LabelＤＦ２階ＢＡＬ = New System.Windows.Forms.Label
        Me.LabelＤＦ２階小屋裏 = New System.Windows.Forms.Label
        Me.LabelＤＦ２階床面積 = New System.Windows.Forms.Label
        Me.Label２階申請床 = New System.Windows.Forms.Label
        Me.Label90 = New System.Windows.Forms.Label
        Me.Numeric２階考無置換床 = New System.Windows.Forms.NumericUpDown
        Me.Numeric２階考無床 = New System.Windows.Forms.NumericUpDown
        Me.Numeric２階吹抜 = New System.Windows.Forms.NumericUpDown
        Me.Numeric２階ＯＨ = New System.Windows.Forms.NumericUpDown
        Me.Numeric２階ＢＡＬ = New System.Windows.Forms.NumericUpDown
        Me.Numeric２階小屋裏 = New System.Windows.Forms.NumericUpDown
        Me.Numeric２階床面積 = New System.Windows.Forms.NumericUpDown
        Me.LabelＤＦ１階申請床 = New System.Windows.Forms.Label
        Me.LabelＤＦ１階考無置換床 = New System.Windows.Forms.Label
        Me.Label87 = New System.Windows.Forms.Label
        Me.Label86 = New System.Windows.Forms.Label
        Me.LabelＤＦ１階ポーチ = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label１階申請床 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.LabelＤＦ１階ＢＡＬ = New System.Windows.Forms.Label
        Me.LabelＤＦ１階ＯＨ = New System.Windows.Forms.Label
        Me.LabelＤＦ１階小屋裏 = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.LabelＤＦ１階床面積 = New System.Windows.Forms.Label
        Me.Numeric１階考無置換床 = New System.Windows.Forms.NumericUpDown
        Me.Numeric１階ポーチ = New System.Windows.Forms.NumericUpDown
        Me.Numeric１階ＯＨ = New System.Windows.Forms.NumericUpDown
        Me.Numeric１階ＢＡＬ = New System.Windows.Forms.NumericUpDown
        Me.Numeric１階小屋裏 = New System.Windows.Forms.NumericUpDown
        Me.Numeric１階床面積 = New System.Windows.Forms.NumericUpDown
        Me.GroupBox50 = New System.Windows.Forms.GroupBox
        Me.Text設計氏名 = New System.Windows.Forms.TextBox
        Me.Label134 = New System.Windows.Forms.Label
        Me.Label133 = New System.Windows.Forms.Label
        Me.Label132 = New System.Windows.Forms.Label
        Me.Label131 = New System.Windows.Forms.Label
        Me.Label130 = New System.Windows.Forms.Label
        Me.Label129 = New System.Windows.Forms.Label
        Me.Label128 = New System.Windows.Forms.Label
        Me.Label127 = New System.Windows.Forms.Label
        Me.Label126 = New System.Windows.Forms.Label
        Me.Text設計電話 = New System.Windows.Forms.TextBox
        Me.Text設計資格 = New System.Windows.Forms.TextBox
        Me.Text設計事名２ = New System.Windows.Forms.TextBox
        Me.Text設計事名１ = New System.Windows.Forms.TextBox
        Me.Text設計事登録 = New System.Windows.Forms.TextBox
        Me.Text設計住所２ = New System.Windows.Forms.TextBox
        Me.Text設計郵便 = New System.Windows.Forms.TextBox
        Me.Text設計住所１ = New System.Windows.Forms.TextBox
        Me.Text建物仕様外壁 = New System.Windows.Forms.TextBox
        Me.Text建物仕様屋根 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Check軟弱地盤 = New System.Windows.Forms.CheckBox
        Me.Group切り上げ = New System.Windows.Forms.GroupBox
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Check形状割増 = New System.Windows.Forms.CheckBox
        Me.Group床仕様 = New System.Windows.Forms.GroupBox
        Me.Group接合部仕様 = New System.Windows.Forms.GroupBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Radio精密診断 = New System.Windows.Forms.RadioButton
        Me.Radio一般診断 = New System.Windows.Forms.RadioButton
        Me.Radio積雪多雪 = New System.Windows.Forms.RadioButton
        Me.Radio積雪一般 = New System.Windows.Forms.RadioButton
        Me.Group最深積雪量 = New System.Windows.Forms.GroupBox
        Me.Text最深積雪量 = New System.Windows.Forms.TextBox
        Me.Radio地域係数07 = New System.Windows.Forms.RadioButton
        Me.Radio地域係数08 = New System.Windows.Forms.RadioButton
        Me.Radio地域係数09 = New System.Windows.Forms.RadioButton
        Me.Radio地域係数10 = New System.Windows.Forms.RadioButton
        Me.Radio地域係数12 = New System.Windows.Forms.RadioButton
        Me.Label形状割1 = New System.Windows.Forms.Label
        Me.Label形状割2 = New System.Windows.Forms.Label
        Me.Label形状割3 = New System.Windows.Forms.Label
        Me.Text形状割増１階 = New System.Windows.Forms.TextBox
        Me.Text形状割増２階 = New System.Windows.Forms.TextBox
        Me.Text形状割増３階 = New System.Windows.Forms.TextBox
        Me.Check４ｍ吹抜 = New System.Windows.Forms.CheckBox
        Me.Panel精密接合部仕様 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Radio劣化１０年以上 = New System.Windows.Forms.RadioButton
        Me.Radio劣化１０年未満 = New System.Windows.Forms.RadioButton
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Group劣化低減係数 = New System.Windows.Forms.GroupBox
        Me.Label劣化計算値 = New System.Windows.Forms.Label
        Me.Label劣化計算 = New System.Windows.Forms.Label
        Me.ShapeContainer6 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape108 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape107 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape106 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape105 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape86 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape84 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape83 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape82 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape81 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape78 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Check劣化点数１３ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０以上１３ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０未満９ = New System.Windows.Forms.CheckBox
        Me.Check劣化点数１２ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０以上１２ = New System.Windows.Forms.CheckBox
        Me.Check劣化点数１１ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０未満７ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０以上１０ = New System.Windows.Forms.CheckBox
        Me.Check劣化点数１０ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０未満８ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０以上１１ = New System.Windows.Forms.CheckBox
        Me.Check劣化点数５ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０以上６ = New System.Windows.Forms.CheckBox
        Me.Check劣化点数６ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０以上７ = New System.Windows.Forms.CheckBox
        Me.Check劣化点数７ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０以上８ = New System.Windows.Forms.CheckBox
        Me.Check劣化点数８ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０未満６ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０以上９ = New System.Windows.Forms.CheckBox
        Me.Check劣化点数９ = New System.Windows.Forms.CheckBox
        Me.Check劣化点数１ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０以上１ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０未満１ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０以上２ = New System.Windows.Forms.CheckBox
        Me.Check劣化点数２ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０未満４ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０以上４ = New System.Windows.Forms.CheckBox
        Me.Check劣化点数４ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０未満５ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０以上５ = New System.Windows.Forms.CheckBox
        Me.LineShape138 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape137 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Label181 = New System.Windows.Forms.Label
        Me.Label158 = New System.Windows.Forms.Label
        Me.Radio地盤悪い３ = New System.Windows.Forms.RadioButton
        Me.Radio地盤悪い２ = New System.Windows.Forms.RadioButton
        Me.Radio地盤悪い１ = New System.Windows.Forms.RadioButton
        Me.Radio地盤普通 = New System.Windows.Forms.RadioButton
        Me.Radio地盤良い = New System.Windows.Forms.RadioButton
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.GroupBox25 = New System.Windows.Forms.GroupBox
        Me.Label基礎仕様 = New System.Windows.Forms.Label
        Me.Label199 = New System.Windows.Forms.Label
        Me.Label198 = New System.Windows.Forms.Label
        Me.Label197 = New System.Windows.Forms.Label
        Me.Label196 = New System.Windows.Forms.Label
        Me.Radio基礎その他 = New System.Windows.Forms.RadioButton
        Me.Radio基礎玉石２ = New System.Windows.Forms.RadioButton
        Me.Radio基礎玉石１ = New System.Windows.Forms.RadioButton
        Me.Radio基礎無筋２ = New System.Windows.Forms.RadioButton
        Me.Radio基礎無筋１ = New System.Windows.Forms.RadioButton
        Me.Radio基礎鉄筋２ = New System.Windows.Forms.RadioButton
        Me.Radio基礎鉄筋１ = New System.Windows.Forms.RadioButton
        Me.Label183 = New System.Windows.Forms.Label
        Me.Label184 = New System.Windows.Forms.Label
        Me.Label186 = New System.Windows.Forms.Label
        Me.Label187 = New System.Windows.Forms.Label
        Me.Label188 = New System.Windows.Forms.Label
        Me.Label189 = New System.Windows.Forms.Label
        Me.Label190 = New System.Windows.Forms.Label
        Me.Label191 = New System.Windows.Forms.Label
        Me.Label192 = New System.Windows.Forms.Label
        Me.Label193 = New System.Windows.Forms.Label
        Me.Label194 = New System.Windows.Forms.Label
        Me.Label195 = New System.Windows.Forms.Label
        Me.Text基礎注意事項 = New System.Windows.Forms.TextBox
        Me.ShapeContainer10 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape171 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape170 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape149 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape160 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape161 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape162 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape163 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape164 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape165 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape166 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape167 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape168 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape169 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.Radio地形がけ３ = New System.Windows.Forms.RadioButton
        Me.Radio地形がけ２ = New System.Windows.Forms.RadioButton
        Me.Radio地形がけ１ = New System.Windows.Forms.RadioButton
        Me.Radio地形平坦 = New System.Windows.Forms.RadioButton
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label159 = New System.Windows.Forms.Label
        Me.Label162 = New System.Windows.Forms.Label
        Me.Label168 = New System.Windows.Forms.Label
        Me.Label169 = New System.Windows.Forms.Label
        Me.Label179 = New System.Windows.Forms.Label
        Me.Label180 = New System.Windows.Forms.Label
        Me.Label182 = New System.Windows.Forms.Label
        Me.Label185 = New System.Windows.Forms.Label
        Me.Text地形注意事項 = New System.Windows.Forms.TextBox
        Me.ShapeContainer9 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape150 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape151 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape152 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape153 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape154 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape155 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape156 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape157 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape158 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape159 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.GroupBox26 = New System.Windows.Forms.GroupBox
        Me.Check精密地盤６ = New System.Windows.Forms.CheckBox
        Me.Check精密地盤５ = New System.Windows.Forms.CheckBox
        Me.Check精密地盤４ = New System.Windows.Forms.CheckBox
        Me.Check精密地盤３ = New System.Windows.Forms.CheckBox
        Me.Check精密地盤２ = New System.Windows.Forms.CheckBox
        Me.Check精密地盤１ = New System.Windows.Forms.CheckBox
        Me.GroupBox27 = New System.Windows.Forms.GroupBox
        Me.Text精密地盤所見 = New System.Windows.Forms.TextBox
        Me.Check精密地盤７ = New System.Windows.Forms.CheckBox
        Me.Label206 = New System.Windows.Forms.Label
        Me.Label205 = New System.Windows.Forms.Label
        Me.Label204 = New System.Windows.Forms.Label
        Me.Label203 = New System.Windows.Forms.Label
        Me.Label202 = New System.Windows.Forms.Label
        Me.ShapeContainer11 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape181 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape180 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape179 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape178 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape177 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape176 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape175 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape174 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape173 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape172 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Label214 = New System.Windows.Forms.Label
        Me.Label213 = New System.Windows.Forms.Label
        Me.Label212 = New System.Windows.Forms.Label
        Me.Label211 = New System.Windows.Forms.Label
        Me.Label210 = New System.Windows.Forms.Label
        Me.Label209 = New System.Windows.Forms.Label
        Me.Label208 = New System.Windows.Forms.Label
        Me.Radio基礎やや悪３ = New System.Windows.Forms.RadioButton
        Me.Radio基礎良い３ = New System.Windows.Forms.RadioButton
        Me.Radio基礎非常悪２ = New System.Windows.Forms.RadioButton
        Me.Radio基礎やや悪２ = New System.Windows.Forms.RadioButton
        Me.Radio基礎良い２ = New System.Windows.Forms.RadioButton
        Me.Radio基礎非常悪１ = New System.Windows.Forms.RadioButton
        Me.Radio基礎やや悪１ = New System.Windows.Forms.RadioButton
        Me.Radio基礎良い１ = New System.Windows.Forms.RadioButton
        Me.LineShape184 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape183 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape182 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.GroupBox28 = New System.Windows.Forms.GroupBox
        Me.Text精密構面所見 = New System.Windows.Forms.TextBox
        Me.Check精密構面６ = New System.Windows.Forms.CheckBox
        Me.Check精密構面５ = New System.Windows.Forms.CheckBox
        Me.Check精密構面４ = New System.Windows.Forms.CheckBox
        Me.Check精密構面３ = New System.Windows.Forms.CheckBox
        Me.Check精密構面２ = New System.Windows.Forms.CheckBox
        Me.Check精密構面１ = New System.Windows.Forms.CheckBox
        Me.GroupBox29 = New System.Windows.Forms.GroupBox
        Me.Text精密横架材所見 = New System.Windows.Forms.TextBox
        Me.Check精密横架材４ = New System.Windows.Forms.CheckBox
        Me.Check精密横架材３ = New System.Windows.Forms.CheckBox
        Me.Check精密横架材２ = New System.Windows.Forms.CheckBox
        Me.Check精密横架材１ = New System.Windows.Forms.CheckBox
        Me.GroupBox30 = New System.Windows.Forms.GroupBox
        Me.Radio屋根落下該当無 = New System.Windows.Forms.RadioButton
        Me.Radio屋根落下金属 = New System.Windows.Forms.RadioButton
        Me.Radio屋根落下瓦 = New System.Windows.Forms.RadioButton
        Me.Label215 = New System.Windows.Forms.Label
        Me.Label216 = New System.Windows.Forms.Label
        Me.Label217 = New System.Windows.Forms.Label
        Me.Label218 = New System.Windows.Forms.Label
        Me.Label219 = New System.Windows.Forms.Label
        Me.Label220 = New System.Windows.Forms.Label
        Me.Label221 = New System.Windows.Forms.Label
        Me.Label222 = New System.Windows.Forms.Label
        Me.Label223 = New System.Windows.Forms.Label
        Me.Label224 = New System.Windows.Forms.Label
        Me.ShapeContainer12 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape185 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape186 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape187 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape188 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape190 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape191 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape193 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape194 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape195 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape196 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape197 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Radio基礎非常悪３ = New System.Windows.Forms.RadioButton
        Me.GroupBox31 = New System.Windows.Forms.GroupBox
        Me.Label精密独立柱総本数 = New System.Windows.Forms.Label
        Me.Label精密独立柱損傷 = New System.Windows.Forms.Label
        Me.Label225 = New System.Windows.Forms.Label
        Me.Label207 = New System.Windows.Forms.Label
        Me.Button精密独立柱算定 = New System.Windows.Forms.Button
        Me.Check精密部位６ = New System.Windows.Forms.CheckBox
        Me.Check精密部位５ = New System.Windows.Forms.CheckBox
        Me.Check精密部位４ = New System.Windows.Forms.CheckBox
        Me.Check精密部位３ = New System.Windows.Forms.CheckBox
        Me.Check精密部位２ = New System.Windows.Forms.CheckBox
        Me.Check精密部位１ = New System.Windows.Forms.CheckBox
        Me.Text精密部位所見６ = New System.Windows.Forms.TextBox
        Me.Text精密部位所見５ = New System.Windows.Forms.TextBox
        Me.Text精密部位所見４ = New System.Windows.Forms.TextBox
        Me.Text精密部位所見３ = New System.Windows.Forms.TextBox
        Me.Text精密部位所見２ = New System.Windows.Forms.TextBox
        Me.Text精密部位所見１ = New System.Windows.Forms.TextBox
        Me.ShapeContainer13 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape207 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape206 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape205 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape204 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape203 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape202 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape201 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape200 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape199 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape192 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape198 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape189 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.GroupBox51 = New System.Windows.Forms.GroupBox
        Me.Label228 = New System.Windows.Forms.Label
        Me.Label227 = New System.Windows.Forms.Label
        Me.Text焼津相談士４ = New System.Windows.Forms.TextBox
        Me.Text焼津相談士３ = New System.Windows.Forms.TextBox
        Me.Text焼津相談士２ = New System.Windows.Forms.TextBox
        Me.Text焼津相談士１ = New System.Windows.Forms.TextBox
        Me.Label238 = New System.Windows.Forms.Label
        Me.Label234 = New System.Windows.Forms.Label
        Me.Label172 = New System.Windows.Forms.Label
        Me.GroupBox38 = New System.Windows.Forms.GroupBox
        Me.Label壁複先初 = New System.Windows.Forms.Label
        Me.Label壁複元後 = New System.Windows.Forms.Label
        Me.Label壁複元初 = New System.Windows.Forms.Label
        Me.Radio壁複先初 = New System.Windows.Forms.RadioButton
        Me.Radio壁複元後 = New System.Windows.Forms.RadioButton
        Me.Radio壁複元初 = New System.Windows.Forms.RadioButton
        Me.Panel計算内容変更 = New System.Windows.Forms.Panel
        Me.Button計内変戻る = New System.Windows.Forms.Button
        Me.Button計内変方法 = New System.Windows.Forms.Button
        Me.Label245 = New System.Windows.Forms.Label
        Me.Label244 = New System.Windows.Forms.Label
        Me.Label243 = New System.Windows.Forms.Label
        Me.Label242 = New System.Windows.Forms.Label
        Me.Panel形状割係 = New System.Windows.Forms.Panel
        Me.Text形状割係３ = New System.Windows.Forms.TextBox
        Me.Text形状割係２ = New System.Windows.Forms.TextBox
        Me.Text形状割係１ = New System.Windows.Forms.TextBox
        Me.Button形状割係 = New System.Windows.Forms.Button
        Me.Label252 = New System.Windows.Forms.Label
        Me.Label251 = New System.Windows.Forms.Label
        Me.Label250 = New System.Windows.Forms.Label
        Me.Label249 = New System.Windows.Forms.Label
        Me.Label248 = New System.Windows.Forms.Label
        Me.Label247 = New System.Windows.Forms.Label
        Me.Label246 = New System.Windows.Forms.Label
        Me.Panel壁仕様設定新 = New System.Windows.Forms.Panel
        Me.Button壁仕設新設定 = New System.Windows.Forms.Button
        Me.Button壁仕設新戻る = New System.Windows.Forms.Button
        Me.Label256 = New System.Windows.Forms.Label
        Me.Label255 = New System.Windows.Forms.Label
        Me.Label254 = New System.Windows.Forms.Label
        Me.Label壁仕設新 = New System.Windows.Forms.Label
        Me.Combo壁仕設新３ = New System.Windows.Forms.ComboBox
        Me.Combo壁仕設新２ = New System.Windows.Forms.ComboBox
        Me.Combo壁仕設新１ = New System.Windows.Forms.ComboBox
        Me.Group接合仕様低減 = New System.Windows.Forms.GroupBox
        Me.Radio壁仕設新３ = New System.Windows.Forms.RadioButton
        Me.Radio壁仕設新２ = New System.Windows.Forms.RadioButton
        Me.Radio壁仕設新１ = New System.Windows.Forms.RadioButton
        Me.Panel壁仕様変更表 = New System.Windows.Forms.Panel
        Me.Label263 = New System.Windows.Forms.Label
        Me.Text壁仕変４０ = New System.Windows.Forms.TextBox
        Me.Button壁仕変戻る = New System.Windows.Forms.Button
        Me.Button壁仕変設定 = New System.Windows.Forms.Button
        Me.Button壁仕変クリア = New System.Windows.Forms.Button
        Me.Text壁仕変２２ = New System.Windows.Forms.TextBox
        Me.Label262 = New System.Windows.Forms.Label
        Me.Label261 = New System.Windows.Forms.Label
        Me.Text壁仕変３３ = New System.Windows.Forms.TextBox
        Me.Text壁仕変２３ = New System.Windows.Forms.TextBox
        Me.Text壁仕変１３ = New System.Windows.Forms.TextBox
        Me.Label260 = New System.Windows.Forms.Label
        Me.Text壁仕変３１ = New System.Windows.Forms.TextBox
        Me.Text壁仕変２１ = New System.Windows.Forms.TextBox
        Me.Text壁仕変１１ = New System.Windows.Forms.TextBox
        Me.GroupBox40 = New System.Windows.Forms.GroupBox
        Me.Radio壁仕変筋902 = New System.Windows.Forms.RadioButton
        Me.Radio壁仕変筋452 = New System.Windows.Forms.RadioButton
        Me.Radio壁仕変筋302 = New System.Windows.Forms.RadioButton
        Me.Radio壁仕変筋90 = New System.Windows.Forms.RadioButton
        Me.Radio壁仕変筋45 = New System.Windows.Forms.RadioButton
        Me.Radio壁仕変筋30 = New System.Windows.Forms.RadioButton
        Me.Radio壁仕変筋なし = New System.Windows.Forms.RadioButton
        Me.Text壁仕変３０ = New System.Windows.Forms.TextBox
        Me.Text壁仕変２０ = New System.Windows.Forms.TextBox
        Me.Text壁仕変１０ = New System.Windows.Forms.TextBox
        Me.Label257 = New System.Windows.Forms.Label
        Me.Label258 = New System.Windows.Forms.Label
        Me.Label259 = New System.Windows.Forms.Label
        Me.Panel耐震Converter = New System.Windows.Forms.Panel
        Me.Button耐震Ｃｏｎクリア = New System.Windows.Forms.Button
        Me.Button耐震Ｃｏｎ不明 = New System.Windows.Forms.Button
        Me.Label耐震Ｃｏｎ合計 = New System.Windows.Forms.Label
        Me.Label270 = New System.Windows.Forms.Label
        Me.Label耐震Ｃｏｎ３ = New System.Windows.Forms.Label
        Me.Label耐震Ｃｏｎ２ = New System.Windows.Forms.Label
        Me.Label耐震Ｃｏｎ１ = New System.Windows.Forms.Label
        Me.Label264 = New System.Windows.Forms.Label
        Me.Label265 = New System.Windows.Forms.Label
        Me.Label266 = New System.Windows.Forms.Label
        Me.Combo耐震Ｃｏｎ３ = New System.Windows.Forms.ComboBox
        Me.Combo耐震Ｃｏｎ２ = New System.Windows.Forms.ComboBox
        Me.Combo耐震Ｃｏｎ１ = New System.Windows.Forms.ComboBox
        Me.Panel精密荷重設定 = New System.Windows.Forms.Panel
        Me.Button精密荷キャンセル = New System.Windows.Forms.Button
        Me.Button精密荷設定 = New System.Windows.Forms.Button
        Me.Button精密荷非常重 = New System.Windows.Forms.Button
        Me.Button精密荷重い = New System.Windows.Forms.Button
        Me.Check屋根落下平瓦３ = New System.Windows.Forms.CheckBox
        Me.Check屋根落下平瓦２ = New System.Windows.Forms.CheckBox
        Me.Check屋根落下平瓦１ = New System.Windows.Forms.CheckBox
        Me.Check屋根落下棟瓦２ = New System.Windows.Forms.CheckBox
        Me.Check屋根落下棟瓦１ = New System.Windows.Forms.CheckBox
        Me.Picture特殊壁 = New System.Windows.Forms.PictureBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Button壁訂正Ｔ = New System.Windows.Forms.Button
        Me.Button壁訂正Ｓ = New System.Windows.Forms.Button
        Me.Button壁訂正Ｒ = New System.Windows.Forms.Button
        Me.Button壁訂正Ｑ = New System.Windows.Forms.Button
        Me.Button壁訂正Ｐ = New System.Windows.Forms.Button
        Me.Button壁訂正Ｏ = New System.Windows.Forms.Button
        Me.Button壁訂正Ｎ = New System.Windows.Forms.Button
        Me.Button壁訂正Ｍ = New System.Windows.Forms.Button
        Me.Button壁訂正Ｌ = New System.Windows.Forms.Button
        Me.Button壁訂正Ｋ = New System.Windows.Forms.Button
        Me.Button壁訂正Ｊ = New System.Windows.Forms.Button
        Me.Button壁訂正Ｉ = New System.Windows.Forms.Button
        Me.Button壁訂正Ｈ = New System.Windows.Forms.Button
        Me.Button壁訂正Ｇ = New System.Windows.Forms.Button
        Me.Button壁訂正Ｆ = New System.Windows.Forms.Button
        Me.Button壁訂正Ｅ = New System.Windows.Forms.Button
        Me.Button壁訂正Ｄ = New System.Windows.Forms.Button
        Me.Button壁訂正Ｃ = New System.Windows.Forms.Button
        Me.Button壁訂正Ｂ = New System.Windows.Forms.Button
        Me.Button壁訂正Ａ = New System.Windows.Forms.Button
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Button壁倍率算定 = New System.Windows.Forms.Button
        Me.Group支持重量計算 = New System.Windows.Forms.GroupBox
        Me.Label290 = New System.Windows.Forms.Label
        Me.Label289 = New System.Windows.Forms.Label
        Me.Label支持１階面4 = New System.Windows.Forms.Label
        Me.Label支持１層面4 = New System.Windows.Forms.Label
        Me.Label支持２層面4 = New System.Windows.Forms.Label
        Me.Label支持３層面4 = New System.Windows.Forms.Label
        Me.Label支持１階面3 = New System.Windows.Forms.Label
        Me.Label支持１層面3 = New System.Windows.Forms.Label
        Me.Label支持２層面3 = New System.Windows.Forms.Label
        Me.Label支持３層面3 = New System.Windows.Forms.Label
        Me.Label支持１階面2 = New System.Windows.Forms.Label
        Me.Label支持１層面2 = New System.Windows.Forms.Label
        Me.Label支持２層面2 = New System.Windows.Forms.Label
        Me.Label支持３層面2 = New System.Windows.Forms.Label
        Me.Label支持１階面1 = New System.Windows.Forms.Label
        Me.Label支持１層面1 = New System.Windows.Forms.Label
        Me.Label支持２層面1 = New System.Windows.Forms.Label
        Me.Label支持３層面1 = New System.Windows.Forms.Label
        Me.Label95 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.Label93 = New System.Windows.Forms.Label
        Me.Label92 = New System.Windows.Forms.Label
        Me.Label91 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel接合３階 = New System.Windows.Forms.Panel
        Me.Panel接合２階 = New System.Windows.Forms.Panel
        Me.Panel接合１階 = New System.Windows.Forms.Panel
        Me.Label接合精密３階 = New System.Windows.Forms.Label
        Me.Label接合精密２階 = New System.Windows.Forms.Label
        Me.Label接合精密１階 = New System.Windows.Forms.Label
        Me.Label230 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label231 = New System.Windows.Forms.Label
        Me.Check劣化点数３ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０以上３ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０未満３ = New System.Windows.Forms.CheckBox
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.GroupBox32 = New System.Windows.Forms.GroupBox
        Me.Label229 = New System.Windows.Forms.Label
        Me.Label報告申込住所 = New System.Windows.Forms.Label
        Me.Label報告申込氏名 = New System.Windows.Forms.Label
        Me.Label226 = New System.Windows.Forms.Label
        Me.Label200 = New System.Windows.Forms.Label
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.GroupBox33 = New System.Windows.Forms.GroupBox
        Me.Radio報告書４ = New System.Windows.Forms.RadioButton
        Me.Radio報告書２ = New System.Windows.Forms.RadioButton
        Me.Radio報告書１ = New System.Windows.Forms.RadioButton
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Group無開口壁率 = New System.Windows.Forms.GroupBox
        Me.Group無開口壁率X = New System.Windows.Forms.GroupBox
        Me.Labelαwx3 = New System.Windows.Forms.Label
        Me.Labelαwx2 = New System.Windows.Forms.Label
        Me.Labelαwx1 = New System.Windows.Forms.Label
        Me.Label253 = New System.Windows.Forms.Label
        Me.Label241 = New System.Windows.Forms.Label
        Me.Label240 = New System.Windows.Forms.Label
        Me.Label239 = New System.Windows.Forms.Label
        Me.Label237 = New System.Windows.Forms.Label
        Me.Label236 = New System.Windows.Forms.Label
        Me.Text無開壁長X1 = New System.Windows.Forms.TextBox
        Me.Text無開壁長X2 = New System.Windows.Forms.TextBox
        Me.Text無開壁長X3 = New System.Windows.Forms.TextBox
        Me.Text無開建長X1 = New System.Windows.Forms.TextBox
        Me.Text無開建長X2 = New System.Windows.Forms.TextBox
        Me.Text無開建長X3 = New System.Windows.Forms.TextBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Radioその他耐力算定2 = New System.Windows.Forms.RadioButton
        Me.Radioその他耐力算定1 = New System.Windows.Forms.RadioButton
        Me.Group無開口壁率Y = New System.Windows.Forms.GroupBox
        Me.Labelαwy3 = New System.Windows.Forms.Label
        Me.Labelαwy2 = New System.Windows.Forms.Label
        Me.Labelαwy1 = New System.Windows.Forms.Label
        Me.Label271 = New System.Windows.Forms.Label
        Me.Label287 = New System.Windows.Forms.Label
        Me.Label288 = New System.Windows.Forms.Label
        Me.Label291 = New System.Windows.Forms.Label
        Me.Label292 = New System.Windows.Forms.Label
        Me.Label293 = New System.Windows.Forms.Label
        Me.Text無開壁長Y1 = New System.Windows.Forms.TextBox
        Me.Text無開壁長Y2 = New System.Windows.Forms.TextBox
        Me.Text無開壁長Y3 = New System.Windows.Forms.TextBox
        Me.Text無開建長Y1 = New System.Windows.Forms.TextBox
        Me.Text無開建長Y2 = New System.Windows.Forms.TextBox
        Me.Text無開建長Y3 = New System.Windows.Forms.TextBox
        Me.Label269 = New System.Windows.Forms.Label
        Me.Label268 = New System.Windows.Forms.Label
        Me.Label267 = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Check劣化補強後09 = New System.Windows.Forms.CheckBox
        Me.Radio報告書３ = New System.Windows.Forms.RadioButton
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.Button積雪割増1 = New System.Windows.Forms.Button
        Me.Text積雪割増 = New System.Windows.Forms.TextBox
        Me.Label301 = New System.Windows.Forms.Label
        Me.Check劣化１０未満１３ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０未満１２ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０未満１１ = New System.Windows.Forms.CheckBox
        Me.Check劣化１０未満１０ = New System.Windows.Forms.CheckBox
        Me.Button壁仕設新クリア = New System.Windows.Forms.Button
        Me.GroupBox37 = New System.Windows.Forms.GroupBox
        Me.Label317 = New System.Windows.Forms.Label
        Me.Label修剛4 = New System.Windows.Forms.Label
        Me.Label修剛3 = New System.Windows.Forms.Label
        Me.Label修耐4 = New System.Windows.Forms.Label
        Me.Label修耐3 = New System.Windows.Forms.Label
        Me.Label修剛2 = New System.Windows.Forms.Label
        Me.Label修剛1 = New System.Windows.Forms.Label
        Me.Label修耐2 = New System.Windows.Forms.Label
        Me.Label修耐1 = New System.Windows.Forms.Label
        Me.Label308 = New System.Windows.Forms.Label
        Me.Label307 = New System.Windows.Forms.Label
        Me.Text壁仕変４３ = New System.Windows.Forms.TextBox
        Me.Text壁仕変４１ = New System.Windows.Forms.TextBox
        Me.Group制震金具 = New System.Windows.Forms.GroupBox
        Me.GroupBox36 = New System.Windows.Forms.GroupBox
        Me.Button制震仕口読込 = New System.Windows.Forms.Button
        Me.Button制震仕口登録 = New System.Windows.Forms.Button
        Me.Text制震仕口剛性 = New System.Windows.Forms.TextBox
        Me.Text制震仕口耐力 = New System.Windows.Forms.TextBox
        Me.Label制震仕1 = New System.Windows.Forms.Label
        Me.Label制震仕3 = New System.Windows.Forms.Label
        Me.Label制震仕2 = New System.Windows.Forms.Label
        Me.Text制震仕口 = New System.Windows.Forms.TextBox
        Me.Check制震仕口 = New System.Windows.Forms.CheckBox
        Me.GroupBox35 = New System.Windows.Forms.GroupBox
        Me.Label制震壁4 = New System.Windows.Forms.Label
        Me.Label233 = New System.Windows.Forms.Label
        Me.Button制震壁付 = New System.Windows.Forms.Button
        Me.Text制震壁付間隔 = New System.Windows.Forms.TextBox
        Me.Text制震壁付剛性 = New System.Windows.Forms.TextBox
        Me.Text制震壁付耐力 = New System.Windows.Forms.TextBox
        Me.Label制震壁3 = New System.Windows.Forms.Label
        Me.Label制震壁2 = New System.Windows.Forms.Label
        Me.Label制震壁1 = New System.Windows.Forms.Label
        Me.Text制震壁付 = New System.Windows.Forms.TextBox
        Me.Combo制震壁付 = New System.Windows.Forms.ComboBox
        Me.Check制震壁付 = New System.Windows.Forms.CheckBox
        Me.Label壁仕設変更 = New System.Windows.Forms.Label
        Me.Label壁仕設複写 = New System.Windows.Forms.Label
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.Group特殊床倍率 = New System.Windows.Forms.GroupBox
        Me.Text床倍率5 = New System.Windows.Forms.TextBox
        Me.Text床倍率4 = New System.Windows.Forms.TextBox
        Me.Text床倍率3 = New System.Windows.Forms.TextBox
        Me.Text床倍率2 = New System.Windows.Forms.TextBox
        Me.Text床倍率仕様5 = New System.Windows.Forms.TextBox
        Me.Text床倍率仕様4 = New System.Windows.Forms.TextBox
        Me.Text床倍率仕様3 = New System.Windows.Forms.TextBox
        Me.Text床倍率仕様2 = New System.Windows.Forms.TextBox
        Me.Label310 = New System.Windows.Forms.Label
        Me.Label311 = New System.Windows.Forms.Label
        Me.Label312 = New System.Windows.Forms.Label
        Me.Label313 = New System.Windows.Forms.Label
        Me.Label314 = New System.Windows.Forms.Label
        Me.Label315 = New System.Windows.Forms.Label
        Me.Label316 = New System.Windows.Forms.Label
        Me.Label333 = New System.Windows.Forms.Label
        Me.Text床倍率1 = New System.Windows.Forms.TextBox
        Me.Text床倍率仕様1 = New System.Windows.Forms.TextBox
        Me.Radio壁仕設新４ = New System.Windows.Forms.RadioButton
        Me.Label350 = New System.Windows.Forms.Label
        Me.Label304 = New System.Windows.Forms.Label
        Me.Button壁仕設新32 = New System.Windows.Forms.Button
        Me.Button壁仕設新12 = New System.Windows.Forms.Button
        Me.LabelＹ方向 = New System.Windows.Forms.Label
        Me.LabelＸ方向 = New System.Windows.Forms.Label
        Me.Labelオフセット = New System.Windows.Forms.Label
        Me.Text属性移動座標Ｙ = New System.Windows.Forms.TextBox
        Me.Text属性移動座標Ｘ = New System.Windows.Forms.TextBox
        Me.Label座標 = New System.Windows.Forms.Label
        Me.Button特殊床倍率保存 = New System.Windows.Forms.Button
        Me.Button特殊床倍率読込 = New System.Windows.Forms.Button
        Me.Group壁率比面積 = New System.Windows.Forms.GroupBox
        Me.Group壁率比面積３階 = New System.Windows.Forms.GroupBox
        Me.Label３階壁率面積右 = New System.Windows.Forms.Label
        Me.Label３階壁率面積左 = New System.Windows.Forms.Label
        Me.Label351 = New System.Windows.Forms.Label
        Me.Label352 = New System.Windows.Forms.Label
        Me.Numeric３階壁率面積右 = New System.Windows.Forms.NumericUpDown
        Me.Numeric３階壁率面積左 = New System.Windows.Forms.NumericUpDown
        Me.Label３階壁率面積下 = New System.Windows.Forms.Label
        Me.Label３階壁率面積上 = New System.Windows.Forms.Label
        Me.Label353 = New System.Windows.Forms.Label
        Me.Label354 = New System.Windows.Forms.Label
        Me.Numeric３階壁率面積下 = New System.Windows.Forms.NumericUpDown
        Me.Numeric３階壁率面積上 = New System.Windows.Forms.NumericUpDown
        Me.Group壁率比面積２階 = New System.Windows.Forms.GroupBox
        Me.Label２階壁率面積右 = New System.Windows.Forms.Label
        Me.Label２階壁率面積左 = New System.Windows.Forms.Label
        Me.Label355 = New System.Windows.Forms.Label
        Me.Label356 = New System.Windows.Forms.Label
        Me.Numeric２階壁率面積右 = New System.Windows.Forms.NumericUpDown
        Me.Numeric２階壁率面積左 = New System.Windows.Forms.NumericUpDown
        Me.Label２階壁率面積下 = New System.Windows.Forms.Label
        Me.Label２階壁率面積上 = New System.Windows.Forms.Label
        Me.Label357 = New System.Windows.Forms.Label
        Me.Label361 = New System.Windows.Forms.Label
        Me.Numeric２階壁率面積下 = New System.Windows.Forms.NumericUpDown
        Me.Numeric２階壁率面積上 = New System.Windows.Forms.NumericUpDown
        Me.Group壁率比面積１階 = New System.Windows.Forms.GroupBox
        Me.Label１階壁率面積右 = New System.Windows.Forms.Label
        Me.Label１階壁率面積左 = New System.Windows.Forms.Label
        Me.Label362 = New System.Windows.Forms.Label
        Me.Label363 = New System.Windows.Forms.Label
        Me.Numeric１階壁率面積右 = New System.Windows.Forms.NumericUpDown
        Me.Numeric１階壁率面積左 = New System.Windows.Forms.NumericUpDown
        Me.Label１階壁率面積下 = New System.Windows.Forms.Label
        Me.Label１階壁率面積上 = New System.Windows.Forms.Label
        Me.Label364 = New System.Windows.Forms.Label
        Me.Label365 = New System.Windows.Forms.Label
        Me.Numeric１階壁率面積下 = New System.Windows.Forms.NumericUpDown
        Me.Numeric１階壁率面積上 = New System.Windows.Forms.NumericUpDown
        Me.Button劣化度差違 = New System.Windows.Forms.Button
        Me.GroupBox34 = New System.Windows.Forms.GroupBox
        Me.Text地盤基礎サンプル = New System.Windows.Forms.TextBox
        Me.Button地盤サンプル保存 = New System.Windows.Forms.Button
        Me.Label201 = New System.Windows.Forms.Label
        Me.Label基礎仕様DF = New System.Windows.Forms.Label
        Me.Label劣化点数 = New System.Windows.Forms.Label
        Me.Label劣化１０以上計 = New System.Windows.Forms.Label
        Me.Label劣化１０未満計 = New System.Windows.Forms.Label
        Me.Text地盤注意事項 = New System.Windows.Forms.TextBox
        Me.Label124 = New System.Windows.Forms.Label
        Me.Label125 = New System.Windows.Forms.Label
        Me.Label135 = New System.Windows.Forms.Label
        Me.Label137 = New System.Windows.Forms.Label
        Me.Label138 = New System.Windows.Forms.Label
        Me.Label139 = New System.Windows.Forms.Label
        Me.Label141 = New System.Windows.Forms.Label
        Me.Label142 = New System.Windows.Forms.Label
        Me.Label143 = New System.Windows.Forms.Label
        Me.Label144 = New System.Windows.Forms.Label
        Me.Label145 = New System.Windows.Forms.Label
        Me.Label146 = New System.Windows.Forms.Label
        Me.Label147 = New System.Windows.Forms.Label
        Me.Label148 = New System.Windows.Forms.Label
        Me.Label149 = New System.Windows.Forms.Label
        Me.Label150 = New System.Windows.Forms.Label
        Me.Label151 = New System.Windows.Forms.Label
        Me.Label152 = New System.Windows.Forms.Label
        Me.Label153 = New System.Windows.Forms.Label
        Me.Label154 = New System.Windows.Forms.Label
        Me.Label155 = New System.Windows.Forms.Label
        Me.Label156 = New System.Windows.Forms.Label
        Me.Label157 = New System.Windows.Forms.Label
        Me.Label160 = New System.Windows.Forms.Label
        Me.Label161 = New System.Windows.Forms.Label
        Me.Label163 = New System.Windows.Forms.Label
        Me.Label164 = New System.Windows.Forms.Label
        Me.Label165 = New System.Windows.Forms.Label
        Me.Label166 = New System.Windows.Forms.Label
        Me.Label167 = New System.Windows.Forms.Label
        Me.Label170 = New System.Windows.Forms.Label
        Me.Label171 = New System.Windows.Forms.Label
        Me.Label173 = New System.Windows.Forms.Label
        Me.Label174 = New System.Windows.Forms.Label
        Me.Label175 = New System.Windows.Forms.Label
        Me.Label176 = New System.Windows.Forms.Label
        Me.Label177 = New System.Windows.Forms.Label
        Me.Label178 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.LineShape109 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape110 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape111 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape112 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape113 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape114 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape115 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape116 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape117 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape118 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape119 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape120 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape121 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape122 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape123 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape124 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape125 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape126 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape127 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape128 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape129 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape130 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape131 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape132 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape133 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape134 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape135 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape136 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape139 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape140 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape142 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape143 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape144 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape145 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape146 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape147 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape148 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.ShapeContainer7 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
    End Sub

    Friend WithEvents Check劣化１０未満２ As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents Label138 As System.Windows.Forms.Label
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label141 As System.Windows.Forms.Label
    Friend WithEvents Label142 As System.Windows.Forms.Label
    Friend WithEvents Label143 As System.Windows.Forms.Label
    Friend WithEvents Label144 As System.Windows.Forms.Label
    Friend WithEvents Label145 As System.Windows.Forms.Label
    Friend WithEvents Label146 As System.Windows.Forms.Label
    Friend WithEvents Label147 As System.Windows.Forms.Label
    Friend WithEvents Label148 As System.Windows.Forms.Label
    Friend WithEvents Label149 As System.Windows.Forms.Label
    Friend WithEvents Label150 As System.Windows.Forms.Label
    Friend WithEvents Label151 As System.Windows.Forms.Label
    Friend WithEvents Label152 As System.Windows.Forms.Label
    Friend WithEvents Label153 As System.Windows.Forms.Label
    Friend WithEvents Label154 As System.Windows.Forms.Label
    Friend WithEvents Label155 As System.Windows.Forms.Label
    Friend WithEvents Label156 As System.Windows.Forms.Label
    Friend WithEvents Label157 As System.Windows.Forms.Label
    Friend WithEvents Label160 As System.Windows.Forms.Label
    Friend WithEvents Label161 As System.Windows.Forms.Label
    Friend WithEvents Label163 As System.Windows.Forms.Label
    Friend WithEvents Label164 As System.Windows.Forms.Label
    Friend WithEvents Label165 As System.Windows.Forms.Label
    Friend WithEvents Label166 As System.Windows.Forms.Label
    Friend WithEvents Label167 As System.Windows.Forms.Label
    Friend WithEvents Label170 As System.Windows.Forms.Label
    Friend WithEvents Label171 As System.Windows.Forms.Label
    Friend WithEvents Label173 As System.Windows.Forms.Label
    Friend WithEvents Label174 As System.Windows.Forms.Label
    Friend WithEvents Label175 As System.Windows.Forms.Label
    Friend WithEvents Label176 As System.Windows.Forms.Label
    Friend WithEvents Label177 As System.Windows.Forms.Label
    Friend WithEvents Label178 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label必耐地域 As System.Windows.Forms.Label
    Friend WithEvents Label必耐軟弱地 As System.Windows.Forms.Label
    Friend WithEvents Label必耐非木割 As System.Windows.Forms.Label
    Friend WithEvents Label必１階 As System.Windows.Forms.Label
    Friend WithEvents Label必１階Qr As System.Windows.Forms.Label
    Friend WithEvents Label必１階床面 As System.Windows.Forms.Label
    Friend WithEvents Label必１階形割 As System.Windows.Forms.Label
    Friend WithEvents Label必１階必耐係 As System.Windows.Forms.Label
    Friend WithEvents Label必１階積耐係 As System.Windows.Forms.Label
    Friend WithEvents Label必２階 As System.Windows.Forms.Label
    Friend WithEvents Label必２階Qr As System.Windows.Forms.Label
    Friend WithEvents Label必２階床面 As System.Windows.Forms.Label
    Friend WithEvents Label必２階形割 As System.Windows.Forms.Label
    Friend WithEvents Label必２階必耐係 As System.Windows.Forms.Label
    Friend WithEvents Label必２階積耐係 As System.Windows.Forms.Label
    Friend WithEvents Label必３階 As System.Windows.Forms.Label
    Friend WithEvents Label必３階Qr As System.Windows.Forms.Label
    Friend WithEvents Label必３階床面 As System.Windows.Forms.Label
    Friend WithEvents Label必３階形割 As System.Windows.Forms.Label
    Friend WithEvents Label必３階必耐係 As System.Windows.Forms.Label
    Friend WithEvents Label必３階積耐係 As System.Windows.Forms.Label
    Friend WithEvents Label評3階XD As System.Windows.Forms.Label
    Friend WithEvents Label評3階XE As System.Windows.Forms.Label
    Friend WithEvents Label評3階XP As System.Windows.Forms.Label
    Friend WithEvents Label評3階XPd As System.Windows.Forms.Label
    Friend WithEvents Label評3階XQr As System.Windows.Forms.Label
    Friend WithEvents Label評3階X判定 As System.Windows.Forms.Label
    Friend WithEvents Label評3階X点 As System.Windows.Forms.Label
    Friend WithEvents LineShape109 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape110 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape111 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape112 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape113 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape114 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape115 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape116 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape117 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape118 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape119 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape120 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape121 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape122 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape123 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape124 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape125 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape126 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape127 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape128 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape129 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape130 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape131 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape132 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape133 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape134 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape135 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape136 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape139 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape140 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape142 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape143 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape144 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape145 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape146 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape147 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape148 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape30 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape31 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape32 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape33 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape34 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape35 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape36 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape37 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape38 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape39 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape40 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents ShapeContainer7 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
End Class
