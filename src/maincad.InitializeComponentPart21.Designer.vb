Partial Class maincad
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart21()
        '
        'Text特壁倍率
        '
        Me.Text特壁倍率.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text特壁倍率.Location = New System.Drawing.Point(11, 14)
        Me.Text特壁倍率.Name = "Text特壁倍率"
        Me.Text特壁倍率.Size = New System.Drawing.Size(32, 19)
        Me.Text特壁倍率.TabIndex = 5
        '
        'Group特筋かい
        '
        Me.Group特筋かい.BackColor = System.Drawing.SystemColors.Control
        Me.Group特筋かい.Controls.Add(Me.Radio特壁筋902)
        Me.Group特筋かい.Controls.Add(Me.Radio特壁筋452)
        Me.Group特筋かい.Controls.Add(Me.Radio特壁筋302)
        Me.Group特筋かい.Controls.Add(Me.Radio特壁筋90)
        Me.Group特筋かい.Controls.Add(Me.Radio特壁筋45)
        Me.Group特筋かい.Controls.Add(Me.Radio特壁筋30)
        Me.Group特筋かい.Controls.Add(Me.Radio特壁筋なし)
        Me.Group特筋かい.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Group特筋かい.ForeColor = System.Drawing.Color.Black
        Me.Group特筋かい.Location = New System.Drawing.Point(75, 328)
        Me.Group特筋かい.Name = "Group特筋かい"
        Me.Group特筋かい.Size = New System.Drawing.Size(55, 143)
        Me.Group特筋かい.TabIndex = 26
        Me.Group特筋かい.TabStop = False
        Me.Group特筋かい.Text = "筋かい"
        Me.Group特筋かい.Visible = False
        '
        'Radio特壁筋902
        '
        Me.Radio特壁筋902.AutoSize = True
        Me.Radio特壁筋902.BackColor = System.Drawing.SystemColors.Control
        Me.Radio特壁筋902.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio特壁筋902.Location = New System.Drawing.Point(4, 123)
        Me.Radio特壁筋902.Name = "Radio特壁筋902"
        Me.Radio特壁筋902.Size = New System.Drawing.Size(47, 16)
        Me.Radio特壁筋902.TabIndex = 6
        Me.Radio特壁筋902.TabStop = True
        Me.Radio特壁筋902.Text = "90*2"
        Me.Radio特壁筋902.UseVisualStyleBackColor = False
        '
        'Radio特壁筋452
        '
        Me.Radio特壁筋452.AutoSize = True
        Me.Radio特壁筋452.BackColor = System.Drawing.SystemColors.Control
        Me.Radio特壁筋452.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio特壁筋452.Location = New System.Drawing.Point(4, 87)
        Me.Radio特壁筋452.Name = "Radio特壁筋452"
        Me.Radio特壁筋452.Size = New System.Drawing.Size(47, 16)
        Me.Radio特壁筋452.TabIndex = 5
        Me.Radio特壁筋452.TabStop = True
        Me.Radio特壁筋452.Text = "45*2"
        Me.Radio特壁筋452.UseVisualStyleBackColor = False
        '
        'Radio特壁筋302
        '
        Me.Radio特壁筋302.AutoSize = True
        Me.Radio特壁筋302.BackColor = System.Drawing.SystemColors.Control
        Me.Radio特壁筋302.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio特壁筋302.Location = New System.Drawing.Point(4, 51)
        Me.Radio特壁筋302.Name = "Radio特壁筋302"
        Me.Radio特壁筋302.Size = New System.Drawing.Size(47, 16)
        Me.Radio特壁筋302.TabIndex = 4
        Me.Radio特壁筋302.TabStop = True
        Me.Radio特壁筋302.Text = "30*2"
        Me.Radio特壁筋302.UseVisualStyleBackColor = False
        '
        'Radio特壁筋90
        '
        Me.Radio特壁筋90.AutoSize = True
        Me.Radio特壁筋90.BackColor = System.Drawing.SystemColors.Control
        Me.Radio特壁筋90.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio特壁筋90.Location = New System.Drawing.Point(4, 105)
        Me.Radio特壁筋90.Name = "Radio特壁筋90"
        Me.Radio特壁筋90.Size = New System.Drawing.Size(35, 16)
        Me.Radio特壁筋90.TabIndex = 3
        Me.Radio特壁筋90.TabStop = True
        Me.Radio特壁筋90.Text = "90"
        Me.Radio特壁筋90.UseVisualStyleBackColor = False
        '
        'Radio特壁筋45
        '
        Me.Radio特壁筋45.AutoSize = True
        Me.Radio特壁筋45.BackColor = System.Drawing.SystemColors.Control
        Me.Radio特壁筋45.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio特壁筋45.Location = New System.Drawing.Point(4, 69)
        Me.Radio特壁筋45.Name = "Radio特壁筋45"
        Me.Radio特壁筋45.Size = New System.Drawing.Size(35, 16)
        Me.Radio特壁筋45.TabIndex = 2
        Me.Radio特壁筋45.TabStop = True
        Me.Radio特壁筋45.Text = "45"
        Me.Radio特壁筋45.UseVisualStyleBackColor = False
        '
        'Radio特壁筋30
        '
        Me.Radio特壁筋30.AutoSize = True
        Me.Radio特壁筋30.BackColor = System.Drawing.SystemColors.Control
        Me.Radio特壁筋30.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio特壁筋30.Location = New System.Drawing.Point(4, 33)
        Me.Radio特壁筋30.Name = "Radio特壁筋30"
        Me.Radio特壁筋30.Size = New System.Drawing.Size(35, 16)
        Me.Radio特壁筋30.TabIndex = 1
        Me.Radio特壁筋30.TabStop = True
        Me.Radio特壁筋30.Text = "30"
        Me.Radio特壁筋30.UseVisualStyleBackColor = False
        '
        'Radio特壁筋なし
        '
        Me.Radio特壁筋なし.AutoSize = True
        Me.Radio特壁筋なし.BackColor = System.Drawing.SystemColors.Control
        Me.Radio特壁筋なし.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio特壁筋なし.Location = New System.Drawing.Point(4, 15)
        Me.Radio特壁筋なし.Name = "Radio特壁筋なし"
        Me.Radio特壁筋なし.Size = New System.Drawing.Size(47, 16)
        Me.Radio特壁筋なし.TabIndex = 0
        Me.Radio特壁筋なし.TabStop = True
        Me.Radio特壁筋なし.Text = "なし"
        Me.Radio特壁筋なし.UseVisualStyleBackColor = False
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 12
        Me.ListBox3.Location = New System.Drawing.Point(9, 225)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(52, 16)
        Me.ListBox3.Sorted = True
        Me.ListBox3.TabIndex = 28
        Me.ListBox3.Visible = False
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 12
        Me.ListBox2.Location = New System.Drawing.Point(9, 242)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(51, 16)
        Me.ListBox2.Sorted = True
        Me.ListBox2.TabIndex = 29
        Me.ListBox2.Visible = False
        '
        'ListBox4
        '
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.ItemHeight = 12
        Me.ListBox4.Location = New System.Drawing.Point(10, 267)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(51, 16)
        Me.ListBox4.Sorted = True
        Me.ListBox4.TabIndex = 30
        Me.ListBox4.Visible = False
        '
        'main_bord
        '
        Me.main_bord.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.main_bord.BackColor = System.Drawing.Color.White
        Me.main_bord.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.main_bord.Location = New System.Drawing.Point(75, 82)
        Me.main_bord.Name = "main_bord"
        Me.main_bord.Size = New System.Drawing.Size(903, 643)
        Me.main_bord.TabIndex = 31
        Me.main_bord.TabStop = False
        '
        'sub_bord
        '
        Me.sub_bord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sub_bord.BackColor = System.Drawing.Color.White
        Me.sub_bord.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.sub_bord.Location = New System.Drawing.Point(75, 55)
        Me.sub_bord.Name = "sub_bord"
        Me.sub_bord.Size = New System.Drawing.Size(903, 330)
        Me.sub_bord.TabIndex = 32
        Me.sub_bord.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Panel計算内容変更
        '
        Me.Panel計算内容変更.BackColor = System.Drawing.Color.Teal
        Me.Panel計算内容変更.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel計算内容変更.Controls.Add(Me.Label304)
        Me.Panel計算内容変更.Controls.Add(Me.Button計内変戻る)
        Me.Panel計算内容変更.Controls.Add(Me.Button計内変方法)
        Me.Panel計算内容変更.Controls.Add(Me.Label245)
        Me.Panel計算内容変更.Controls.Add(Me.Label244)
        Me.Panel計算内容変更.Controls.Add(Me.Label243)
        Me.Panel計算内容変更.Controls.Add(Me.Label242)
        Me.Panel計算内容変更.Location = New System.Drawing.Point(249, 362)
        Me.Panel計算内容変更.Name = "Panel計算内容変更"
        Me.Panel計算内容変更.Size = New System.Drawing.Size(400, 153)
        Me.Panel計算内容変更.TabIndex = 33
        Me.Panel計算内容変更.Visible = False
        '
        'Label304
        '
        Me.Label304.AutoSize = True
        Me.Label304.BackColor = System.Drawing.Color.Teal
        Me.Label304.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label304.ForeColor = System.Drawing.Color.White
        Me.Label304.Location = New System.Drawing.Point(44, 103)
        Me.Label304.Name = "Label304"
        Me.Label304.Size = New System.Drawing.Size(311, 12)
        Me.Label304.TabIndex = 19
        Me.Label304.Text = "900mm未満でも壁が連続している場合、耐力を計算する。"
        '
        'Button計内変戻る
        '
        Me.Button計内変戻る.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button計内変戻る.Location = New System.Drawing.Point(140, 119)
        Me.Button計内変戻る.Name = "Button計内変戻る"
        Me.Button計内変戻る.Size = New System.Drawing.Size(77, 20)
        Me.Button計内変戻る.TabIndex = 18
        Me.Button計内変戻る.Text = "戻　る"
        Me.Button計内変戻る.UseVisualStyleBackColor = True
        '
        'Button計内変方法
        '
        Me.Button計内変方法.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button計内変方法.Location = New System.Drawing.Point(163, 59)
        Me.Button計内変方法.Name = "Button計内変方法"
        Me.Button計内変方法.Size = New System.Drawing.Size(155, 20)
        Me.Button計内変方法.TabIndex = 17
        Me.Button計内変方法.Text = "連続壁の計算方法変更"
        Me.Button計内変方法.UseVisualStyleBackColor = True
        '
        'Label245
        '
        Me.Label245.AutoSize = True
        Me.Label245.BackColor = System.Drawing.Color.Teal
        Me.Label245.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label245.ForeColor = System.Drawing.Color.White
        Me.Label245.Location = New System.Drawing.Point(44, 87)
        Me.Label245.Name = "Label245"
        Me.Label245.Size = New System.Drawing.Size(311, 12)
        Me.Label245.TabIndex = 14
        Me.Label245.Text = "900mm未満でも壁が連続している場合、耐力を計算する。"
        '
        'Label244
        '
        Me.Label244.AutoSize = True
        Me.Label244.BackColor = System.Drawing.Color.Teal
        Me.Label244.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label244.ForeColor = System.Drawing.Color.White
        Me.Label244.Location = New System.Drawing.Point(21, 63)
        Me.Label244.Name = "Label244"
        Me.Label244.Size = New System.Drawing.Size(119, 12)
        Me.Label244.TabIndex = 13
        Me.Label244.Text = "壁長900mm未満の対応"
        '
        'Label243
        '
        Me.Label243.AutoSize = True
        Me.Label243.BackColor = System.Drawing.Color.Teal
        Me.Label243.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label243.ForeColor = System.Drawing.Color.White
        Me.Label243.Location = New System.Drawing.Point(44, 31)
        Me.Label243.Name = "Label243"
        Me.Label243.Size = New System.Drawing.Size(293, 12)
        Me.Label243.TabIndex = 12
        Me.Label243.Text = "存在する壁位置の階数で、耐力低減係数を採用する。"
        '
        'Label242
        '
        Me.Label242.AutoSize = True
        Me.Label242.BackColor = System.Drawing.Color.Teal
        Me.Label242.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label242.ForeColor = System.Drawing.Color.White
        Me.Label242.Location = New System.Drawing.Point(21, 12)
        Me.Label242.Name = "Label242"
        Me.Label242.Size = New System.Drawing.Size(89, 12)
        Me.Label242.TabIndex = 11
        Me.Label242.Text = "壁耐力低減係数"
        '
        'Panel形状割係
        '
        Me.Panel形状割係.BackColor = System.Drawing.Color.Teal
        Me.Panel形状割係.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel形状割係.Controls.Add(Me.Label230)
        Me.Panel形状割係.Controls.Add(Me.Label43)
        Me.Panel形状割係.Controls.Add(Me.Label42)
        Me.Panel形状割係.Controls.Add(Me.Text形状割係３)
        Me.Panel形状割係.Controls.Add(Me.Text形状割係２)
        Me.Panel形状割係.Controls.Add(Me.Text形状割係１)
        Me.Panel形状割係.Controls.Add(Me.Button形状割係)
        Me.Panel形状割係.Controls.Add(Me.Label252)
        Me.Panel形状割係.Controls.Add(Me.Label251)
        Me.Panel形状割係.Controls.Add(Me.Label250)
        Me.Panel形状割係.Controls.Add(Me.Label249)
        Me.Panel形状割係.Controls.Add(Me.Label248)
        Me.Panel形状割係.Controls.Add(Me.Label247)
        Me.Panel形状割係.Controls.Add(Me.Label246)
        Me.Panel形状割係.Location = New System.Drawing.Point(349, 967)
        Me.Panel形状割係.Name = "Panel形状割係"
        Me.Panel形状割係.Size = New System.Drawing.Size(315, 191)
        Me.Panel形状割係.TabIndex = 34
        Me.Panel形状割係.Visible = False
        '
        'Label230
        '
        Me.Label230.AutoSize = True
        Me.Label230.BackColor = System.Drawing.Color.Teal
        Me.Label230.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label230.ForeColor = System.Drawing.Color.White
        Me.Label230.Location = New System.Drawing.Point(237, 138)
        Me.Label230.Name = "Label230"
        Me.Label230.Size = New System.Drawing.Size(113, 12)
        Me.Label230.TabIndex = 25
        Me.Label230.Text = "を乗じた値とする。"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Teal
        Me.Label43.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.White
        Me.Label43.Location = New System.Drawing.Point(241, 119)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(281, 12)
        Me.Label43.TabIndex = 24
        Me.Label43.Text = "その階を除く、下の全ての階の必要耐力に割増係数"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Teal
        Me.Label42.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.White
        Me.Label42.Location = New System.Drawing.Point(241, 99)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(281, 12)
        Me.Label42.TabIndex = 23
        Me.Label42.Text = "いずれかの階の短辺の長さが、６ｍ未満の場合は、"
        '
        'Text形状割係３
        '
        Me.Text形状割係３.BackColor = System.Drawing.Color.White
        Me.Text形状割係３.Location = New System.Drawing.Point(173, 127)
        Me.Text形状割係３.Name = "Text形状割係３"
        Me.Text形状割係３.ReadOnly = True
        Me.Text形状割係３.Size = New System.Drawing.Size(45, 19)
        Me.Text形状割係３.TabIndex = 22
        '
        'Text形状割係２
        '
        Me.Text形状割係２.BackColor = System.Drawing.Color.White
        Me.Text形状割係２.Location = New System.Drawing.Point(173, 104)
        Me.Text形状割係２.Name = "Text形状割係２"
        Me.Text形状割係２.ReadOnly = True
        Me.Text形状割係２.Size = New System.Drawing.Size(45, 19)
        Me.Text形状割係２.TabIndex = 21
        '
        'Text形状割係１
        '
        Me.Text形状割係１.BackColor = System.Drawing.Color.White
        Me.Text形状割係１.Location = New System.Drawing.Point(173, 81)
        Me.Text形状割係１.Name = "Text形状割係１"
        Me.Text形状割係１.ReadOnly = True
        Me.Text形状割係１.Size = New System.Drawing.Size(45, 19)
        Me.Text形状割係１.TabIndex = 20
        '
        'Button形状割係
        '
        Me.Button形状割係.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button形状割係.Location = New System.Drawing.Point(110, 154)
        Me.Button形状割係.Name = "Button形状割係"
        Me.Button形状割係.Size = New System.Drawing.Size(77, 20)
        Me.Button形状割係.TabIndex = 19
        Me.Button形状割係.Text = "戻　る"
        Me.Button形状割係.UseVisualStyleBackColor = True
        '
        'Label252
        '
        Me.Label252.AutoSize = True
        Me.Label252.BackColor = System.Drawing.Color.Teal
        Me.Label252.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label252.ForeColor = System.Drawing.Color.White
        Me.Label252.Location = New System.Drawing.Point(52, 130)
        Me.Label252.Name = "Label252"
        Me.Label252.Size = New System.Drawing.Size(53, 12)
        Me.Label252.TabIndex = 18
        Me.Label252.Text = "６ｍ以上"
        '
        'Label251
        '
        Me.Label251.AutoSize = True
        Me.Label251.BackColor = System.Drawing.Color.Teal
        Me.Label251.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label251.ForeColor = System.Drawing.Color.White
        Me.Label251.Location = New System.Drawing.Point(52, 107)
        Me.Label251.Name = "Label251"
        Me.Label251.Size = New System.Drawing.Size(101, 12)
        Me.Label251.TabIndex = 17
        Me.Label251.Text = "４ｍ以上６ｍ未満"
        '
        'Label250
        '
        Me.Label250.AutoSize = True
        Me.Label250.BackColor = System.Drawing.Color.Teal
        Me.Label250.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label250.ForeColor = System.Drawing.Color.White
        Me.Label250.Location = New System.Drawing.Point(52, 84)
        Me.Label250.Name = "Label250"
        Me.Label250.Size = New System.Drawing.Size(53, 12)
        Me.Label250.TabIndex = 16
        Me.Label250.Text = "４ｍ未満"
        '
        'Label249
        '
        Me.Label249.AutoSize = True
        Me.Label249.BackColor = System.Drawing.Color.Teal
        Me.Label249.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label249.ForeColor = System.Drawing.Color.White
        Me.Label249.Location = New System.Drawing.Point(15, 58)
        Me.Label249.Name = "Label249"
        Me.Label249.Size = New System.Drawing.Size(65, 12)
        Me.Label249.TabIndex = 15
        Me.Label249.Text = "を割増す。"
        '
        'Label248
        '
        Me.Label248.AutoSize = True
        Me.Label248.BackColor = System.Drawing.Color.Teal
        Me.Label248.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label248.ForeColor = System.Drawing.Color.White
        Me.Label248.Location = New System.Drawing.Point(15, 42)
        Me.Label248.Name = "Label248"
        Me.Label248.Size = New System.Drawing.Size(281, 12)
        Me.Label248.TabIndex = 14
        Me.Label248.Text = "短辺の長さが４ｍ未満の場合は、その階の必要耐力"
        '
        'Label247
        '
        Me.Label247.AutoSize = True
        Me.Label247.BackColor = System.Drawing.Color.Teal
        Me.Label247.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label247.ForeColor = System.Drawing.Color.White
        Me.Label247.Location = New System.Drawing.Point(15, 26)
        Me.Label247.Name = "Label247"
        Me.Label247.Size = New System.Drawing.Size(281, 12)
        Me.Label247.TabIndex = 13
        Me.Label247.Text = "２階建ての１階、３階建ての１、２階については、"
        '
        'Label246
        '
        Me.Label246.AutoSize = True
        Me.Label246.BackColor = System.Drawing.Color.Black
        Me.Label246.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label246.ForeColor = System.Drawing.Color.Yellow
        Me.Label246.Location = New System.Drawing.Point(108, 6)
        Me.Label246.Name = "Label246"
        Me.Label246.Size = New System.Drawing.Size(77, 12)
        Me.Label246.TabIndex = 12
        Me.Label246.Text = "形状割増係数"
        '
        'Panel壁仕様設定新
        '
        Me.Panel壁仕様設定新.BackColor = System.Drawing.Color.Teal
        Me.Panel壁仕様設定新.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel壁仕様設定新.Controls.Add(Me.Button内Copy)
        Me.Panel壁仕様設定新.Controls.Add(Me.Button外Copy)
        Me.Panel壁仕様設定新.Controls.Add(Me.Button壁仕設新32)
        Me.Panel壁仕様設定新.Controls.Add(Me.Button壁仕設新12)
        Me.Panel壁仕様設定新.Controls.Add(Me.Button壁仕設新クリア)
        Me.Panel壁仕様設定新.Controls.Add(Me.Group接合仕様低減)
        Me.Panel壁仕様設定新.Controls.Add(Me.Button壁仕設新３０)
        Me.Panel壁仕様設定新.Controls.Add(Me.Button壁仕設新１０)
        Me.Panel壁仕様設定新.Controls.Add(Me.Button壁仕設新１１)
        Me.Panel壁仕様設定新.Controls.Add(Me.Button壁仕設新２１)
        Me.Panel壁仕様設定新.Controls.Add(Me.Button壁仕設新３１)
        Me.Panel壁仕様設定新.Controls.Add(Me.Button壁仕設新設定)
        Me.Panel壁仕様設定新.Controls.Add(Me.Button壁仕設新戻る)
        Me.Panel壁仕様設定新.Controls.Add(Me.Label256)
        Me.Panel壁仕様設定新.Controls.Add(Me.Label255)
        Me.Panel壁仕様設定新.Controls.Add(Me.Label254)
        Me.Panel壁仕様設定新.Controls.Add(Me.Label壁仕設新)
        Me.Panel壁仕様設定新.Controls.Add(Me.Combo壁仕設新３)
        Me.Panel壁仕様設定新.Controls.Add(Me.Combo壁仕設新２)
        Me.Panel壁仕様設定新.Controls.Add(Me.Combo壁仕設新１)
        Me.Panel壁仕様設定新.Location = New System.Drawing.Point(310, 246)
        Me.Panel壁仕様設定新.Name = "Panel壁仕様設定新"
        Me.Panel壁仕様設定新.Size = New System.Drawing.Size(620, 221)
        Me.Panel壁仕様設定新.TabIndex = 35
        Me.Panel壁仕様設定新.Tag = "1"
        Me.Panel壁仕様設定新.Visible = False
        '
        'Button壁仕設新32
        '
        Me.Button壁仕設新32.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕設新32.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button壁仕設新32.Location = New System.Drawing.Point(502, 86)
        Me.Button壁仕設新32.Name = "Button壁仕設新32"
        Me.Button壁仕設新32.Size = New System.Drawing.Size(50, 20)
        Me.Button壁仕設新32.TabIndex = 30
        Me.Button壁仕設新32.Text = "内要素"
        Me.Button壁仕設新32.UseVisualStyleBackColor = False
        '
        'Button壁仕設新12
        '
        Me.Button壁仕設新12.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕設新12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button壁仕設新12.Location = New System.Drawing.Point(502, 26)
        Me.Button壁仕設新12.Name = "Button壁仕設新12"
        Me.Button壁仕設新12.Size = New System.Drawing.Size(50, 20)
        Me.Button壁仕設新12.TabIndex = 29
        Me.Button壁仕設新12.Text = "外要素"
        Me.Button壁仕設新12.UseVisualStyleBackColor = False
        '
        'Button壁仕設新クリア
        '
        Me.Button壁仕設新クリア.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕設新クリア.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button壁仕設新クリア.Location = New System.Drawing.Point(367, 112)
        Me.Button壁仕設新クリア.Name = "Button壁仕設新クリア"
        Me.Button壁仕設新クリア.Size = New System.Drawing.Size(110, 20)
        Me.Button壁仕設新クリア.TabIndex = 28
        Me.Button壁仕設新クリア.Tag = "3"
        Me.Button壁仕設新クリア.Text = "壁要素クリア"
        Me.Button壁仕設新クリア.UseVisualStyleBackColor = False
        '
        'Group接合仕様低減
        '
        Me.Group接合仕様低減.BackColor = System.Drawing.Color.Teal
        Me.Group接合仕様低減.Controls.Add(Me.Radio壁仕設新４)
        Me.Group接合仕様低減.Controls.Add(Me.Radio壁仕設新３)
        Me.Group接合仕様低減.Controls.Add(Me.Radio壁仕設新２)
        Me.Group接合仕様低減.Controls.Add(Me.Radio壁仕設新１)
        Me.Group接合仕様低減.ForeColor = System.Drawing.Color.White
        Me.Group接合仕様低減.Location = New System.Drawing.Point(60, 113)
        Me.Group接合仕様低減.Name = "Group接合仕様低減"
        Me.Group接合仕様低減.Size = New System.Drawing.Size(219, 99)
        Me.Group接合仕様低減.TabIndex = 27
        Me.Group接合仕様低減.TabStop = False
        Me.Group接合仕様低減.Text = "木製筋かいの接合仕様による低減"
        '
        'Radio壁仕設新４
        '
        Me.Radio壁仕設新４.AutoSize = True
        Me.Radio壁仕設新４.BackColor = System.Drawing.Color.Teal
        Me.Radio壁仕設新４.Location = New System.Drawing.Point(28, 74)
        Me.Radio壁仕設新４.Name = "Radio壁仕設新４"
        Me.Radio壁仕設新４.Size = New System.Drawing.Size(71, 16)
        Me.Radio壁仕設新４.TabIndex = 3
        Me.Radio壁仕設新４.TabStop = True
        Me.Radio壁仕設新４.Text = "低減なし"
        Me.Radio壁仕設新４.UseVisualStyleBackColor = False
        '
        'Radio壁仕設新３
        '
        Me.Radio壁仕設新３.AutoSize = True
        Me.Radio壁仕設新３.BackColor = System.Drawing.Color.Teal
        Me.Radio壁仕設新３.Location = New System.Drawing.Point(27, 54)
        Me.Radio壁仕設新３.Name = "Radio壁仕設新３"
        Me.Radio壁仕設新３.Size = New System.Drawing.Size(161, 16)
        Me.Radio壁仕設新３.TabIndex = 2
        Me.Radio壁仕設新３.TabStop = True
        Me.Radio壁仕設新３.Text = "釘打ち（2-N75程度）以下"
        Me.Radio壁仕設新３.UseVisualStyleBackColor = False
        '
        'Radio壁仕設新２
        '
        Me.Radio壁仕設新２.AutoSize = True
        Me.Radio壁仕設新２.BackColor = System.Drawing.Color.Teal
        Me.Radio壁仕設新２.Location = New System.Drawing.Point(27, 35)
        Me.Radio壁仕設新２.Name = "Radio壁仕設新２"
        Me.Radio壁仕設新２.Size = New System.Drawing.Size(107, 16)
        Me.Radio壁仕設新２.TabIndex = 1
        Me.Radio壁仕設新２.TabStop = True
        Me.Radio壁仕設新２.Text = "１．５倍用金物"
        Me.Radio壁仕設新２.UseVisualStyleBackColor = False
        '
        'Radio壁仕設新１
        '
        Me.Radio壁仕設新１.AutoSize = True
        Me.Radio壁仕設新１.BackColor = System.Drawing.Color.Teal
        Me.Radio壁仕設新１.Location = New System.Drawing.Point(27, 16)
        Me.Radio壁仕設新１.Name = "Radio壁仕設新１"
        Me.Radio壁仕設新１.Size = New System.Drawing.Size(107, 16)
        Me.Radio壁仕設新１.TabIndex = 0
        Me.Radio壁仕設新１.TabStop = True
        Me.Radio壁仕設新１.Text = "２倍用金物以上"
        Me.Radio壁仕設新１.UseVisualStyleBackColor = False
        '
        'Button壁仕設新設定
        '
        Me.Button壁仕設新設定.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕設新設定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button壁仕設新設定.Location = New System.Drawing.Point(367, 135)
        Me.Button壁仕設新設定.Name = "Button壁仕設新設定"
        Me.Button壁仕設新設定.Size = New System.Drawing.Size(110, 20)
        Me.Button壁仕設新設定.TabIndex = 21
        Me.Button壁仕設新設定.Tag = "1"
        Me.Button壁仕設新設定.Text = "設　定"
        Me.Button壁仕設新設定.UseVisualStyleBackColor = False
        '
        'Button壁仕設新戻る
        '
        Me.Button壁仕設新戻る.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕設新戻る.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button壁仕設新戻る.Location = New System.Drawing.Point(367, 160)
        Me.Button壁仕設新戻る.Name = "Button壁仕設新戻る"
        Me.Button壁仕設新戻る.Size = New System.Drawing.Size(110, 20)
        Me.Button壁仕設新戻る.TabIndex = 20
        Me.Button壁仕設新戻る.Tag = "2"
        Me.Button壁仕設新戻る.Text = "戻　る"
        Me.Button壁仕設新戻る.UseVisualStyleBackColor = False
        '
        'Label256
        '
        Me.Label256.AutoSize = True
        Me.Label256.BackColor = System.Drawing.Color.Teal
        Me.Label256.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label256.ForeColor = System.Drawing.Color.White
        Me.Label256.Location = New System.Drawing.Point(3, 90)
        Me.Label256.Name = "Label256"
        Me.Label256.Size = New System.Drawing.Size(53, 12)
        Me.Label256.TabIndex = 18
        Me.Label256.Text = "内壁要素"
        '
        'Label255
        '
        Me.Label255.AutoSize = True
        Me.Label255.BackColor = System.Drawing.Color.Teal
        Me.Label255.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label255.ForeColor = System.Drawing.Color.White
        Me.Label255.Location = New System.Drawing.Point(3, 60)
        Me.Label255.Name = "Label255"
        Me.Label255.Size = New System.Drawing.Size(53, 12)
        Me.Label255.TabIndex = 17
        Me.Label255.Text = "軸組要素"
        '
        'Label254
        '
        Me.Label254.AutoSize = True
        Me.Label254.BackColor = System.Drawing.Color.Teal
        Me.Label254.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label254.ForeColor = System.Drawing.Color.White
        Me.Label254.Location = New System.Drawing.Point(3, 30)
        Me.Label254.Name = "Label254"
        Me.Label254.Size = New System.Drawing.Size(53, 12)
        Me.Label254.TabIndex = 16
        Me.Label254.Text = "外壁要素"
        '
        'Label壁仕設新
        '
        Me.Label壁仕設新.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label壁仕設新.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label壁仕設新.ForeColor = System.Drawing.Color.Black
        Me.Label壁仕設新.Location = New System.Drawing.Point(60, 5)
        Me.Label壁仕設新.Name = "Label壁仕設新"
        Me.Label壁仕設新.Size = New System.Drawing.Size(150, 16)
        Me.Label壁仕設新.TabIndex = 13
        Me.Label壁仕設新.Text = "形状割増係数"
        Me.Label壁仕設新.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo壁仕設新３
        '
        Me.Combo壁仕設新３.FormattingEnabled = True
        Me.Combo壁仕設新３.IntegralHeight = False
        Me.Combo壁仕設新３.Location = New System.Drawing.Point(60, 87)
        Me.Combo壁仕設新３.MaxDropDownItems = 15
        Me.Combo壁仕設新３.Name = "Combo壁仕設新３"
        Me.Combo壁仕設新３.Size = New System.Drawing.Size(440, 20)
        Me.Combo壁仕設新３.TabIndex = 2
        '
        'Combo壁仕設新２
        '
        Me.Combo壁仕設新２.FormattingEnabled = True
        Me.Combo壁仕設新２.IntegralHeight = False
        Me.Combo壁仕設新２.Location = New System.Drawing.Point(60, 57)
        Me.Combo壁仕設新２.MaxDropDownItems = 15
        Me.Combo壁仕設新２.Name = "Combo壁仕設新２"
        Me.Combo壁仕設新２.Size = New System.Drawing.Size(440, 20)
        Me.Combo壁仕設新２.TabIndex = 1
        '
        'Combo壁仕設新１
        '
        Me.Combo壁仕設新１.FormattingEnabled = True
        Me.Combo壁仕設新１.IntegralHeight = False
        Me.Combo壁仕設新１.Location = New System.Drawing.Point(60, 27)
        Me.Combo壁仕設新１.MaxDropDownItems = 15
        Me.Combo壁仕設新１.Name = "Combo壁仕設新１"
        Me.Combo壁仕設新１.Size = New System.Drawing.Size(440, 20)
        Me.Combo壁仕設新１.TabIndex = 0
        '
        'Panel壁仕様変更表
        '
        Me.Panel壁仕様変更表.BackColor = System.Drawing.Color.Teal
        Me.Panel壁仕様変更表.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel壁仕様変更表.Controls.Add(Me.Button筋かい耐力計算)
        Me.Panel壁仕様変更表.Controls.Add(Me.Label350)
        Me.Panel壁仕様変更表.Controls.Add(Me.Label壁仕設変更)
        Me.Panel壁仕様変更表.Controls.Add(Me.GroupBox37)
        Me.Panel壁仕様変更表.Controls.Add(Me.Text壁仕変４３)
        Me.Panel壁仕様変更表.Controls.Add(Me.Text壁仕変４１)
        Me.Panel壁仕様変更表.Controls.Add(Me.Button胴縁仕様)
        Me.Panel壁仕様変更表.Controls.Add(Me.Label263)
        Me.Panel壁仕様変更表.Controls.Add(Me.Text壁仕変４０)
        Me.Panel壁仕様変更表.Controls.Add(Me.Button壁仕変戻る)
        Me.Panel壁仕様変更表.Controls.Add(Me.Button壁仕変設定)
        Me.Panel壁仕様変更表.Controls.Add(Me.Button壁仕変クリア)
        Me.Panel壁仕様変更表.Controls.Add(Me.Text壁仕変２２)
        Me.Panel壁仕様変更表.Controls.Add(Me.Label262)
        Me.Panel壁仕様変更表.Controls.Add(Me.Label261)
        Me.Panel壁仕様変更表.Controls.Add(Me.Text壁仕変３３)
        Me.Panel壁仕様変更表.Controls.Add(Me.Text壁仕変２３)
        Me.Panel壁仕様変更表.Controls.Add(Me.Text壁仕変１３)
        Me.Panel壁仕様変更表.Controls.Add(Me.Label260)
        Me.Panel壁仕様変更表.Controls.Add(Me.Text壁仕変３１)
        Me.Panel壁仕様変更表.Controls.Add(Me.Text壁仕変２１)
        Me.Panel壁仕様変更表.Controls.Add(Me.Text壁仕変１１)
        Me.Panel壁仕様変更表.Controls.Add(Me.GroupBox40)
        Me.Panel壁仕様変更表.Controls.Add(Me.Text壁仕変３０)
        Me.Panel壁仕様変更表.Controls.Add(Me.Text壁仕変２０)
        Me.Panel壁仕様変更表.Controls.Add(Me.Text壁仕変１０)
        Me.Panel壁仕様変更表.Controls.Add(Me.Label257)
        Me.Panel壁仕様変更表.Controls.Add(Me.Label258)
        Me.Panel壁仕様変更表.Controls.Add(Me.Label259)
        Me.Panel壁仕様変更表.Location = New System.Drawing.Point(285, 192)
        Me.Panel壁仕様変更表.Name = "Panel壁仕様変更表"
        Me.Panel壁仕様変更表.Size = New System.Drawing.Size(806, 189)
        Me.Panel壁仕様変更表.TabIndex = 36
        Me.Panel壁仕様変更表.Tag = "2"
        Me.Panel壁仕様変更表.Visible = False
        '
        'Label350
        '
        Me.Label350.BackColor = System.Drawing.Color.Teal
        Me.Label350.ForeColor = System.Drawing.Color.White
        Me.Label350.Location = New System.Drawing.Point(479, 92)
        Me.Label350.Name = "Label350"
        Me.Label350.Size = New System.Drawing.Size(53, 28)
        Me.Label350.TabIndex = 48
        Me.Label350.Text = "接合仕様低減後"
        '
        'Label壁仕設変更
        '
        Me.Label壁仕設変更.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label壁仕設変更.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label壁仕設変更.ForeColor = System.Drawing.Color.Black
        Me.Label壁仕設変更.Location = New System.Drawing.Point(60, 3)
        Me.Label壁仕設変更.Name = "Label壁仕設変更"
        Me.Label壁仕設変更.Size = New System.Drawing.Size(150, 13)
        Me.Label壁仕設変更.TabIndex = 47
        Me.Label壁仕設変更.Text = "形状割増係数"
        Me.Label壁仕設変更.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox37
        '
        Me.GroupBox37.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox37.Controls.Add(Me.Button他転記2)
        Me.GroupBox37.Controls.Add(Me.Button75転記2)
        Me.GroupBox37.Controls.Add(Me.Button他転記1)
        Me.GroupBox37.Controls.Add(Me.Button75転記1)
        Me.GroupBox37.Controls.Add(Me.Button胴縁計算)
        Me.GroupBox37.Controls.Add(Me.Label317)
        Me.GroupBox37.Controls.Add(Me.Label修剛4)
        Me.GroupBox37.Controls.Add(Me.Label修剛3)
        Me.GroupBox37.Controls.Add(Me.Label修耐4)
        Me.GroupBox37.Controls.Add(Me.Label修耐3)
        Me.GroupBox37.Controls.Add(Me.Label修剛2)
        Me.GroupBox37.Controls.Add(Me.Label修剛1)
        Me.GroupBox37.Controls.Add(Me.Label修耐2)
        Me.GroupBox37.Controls.Add(Me.Label修耐1)
        Me.GroupBox37.Controls.Add(Me.Label308)
        Me.GroupBox37.Controls.Add(Me.Label307)
        Me.GroupBox37.Location = New System.Drawing.Point(606, 4)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Size = New System.Drawing.Size(189, 175)
        Me.GroupBox37.TabIndex = 45
        Me.GroupBox37.TabStop = False
        Me.GroupBox37.Text = "胴縁仕様算定"
        '
        'Label317
        '
        Me.Label317.BackColor = System.Drawing.SystemColors.Control
        Me.Label317.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label317.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label317.Location = New System.Drawing.Point(12, 117)
        Me.Label317.Name = "Label317"
        Me.Label317.Size = New System.Drawing.Size(168, 24)
        Me.Label317.TabIndex = 55
        Me.Label317.Text = "木造住宅の耐震診断と補強方法を参照"
        '
        'Label修剛4
        '
        Me.Label修剛4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label修剛4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label修剛4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label修剛4.Location = New System.Drawing.Point(130, 93)
        Me.Label修剛4.Name = "Label修剛4"
        Me.Label修剛4.Size = New System.Drawing.Size(53, 12)
        Me.Label修剛4.TabIndex = 54
        Me.Label修剛4.Text = "耐力"
        Me.Label修剛4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label修剛3
        '
        Me.Label修剛3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label修剛3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label修剛3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label修剛3.Location = New System.Drawing.Point(130, 74)
        Me.Label修剛3.Name = "Label修剛3"
        Me.Label修剛3.Size = New System.Drawing.Size(53, 12)
        Me.Label修剛3.TabIndex = 53
        Me.Label修剛3.Text = "耐力"
        Me.Label修剛3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label修耐4
        '
        Me.Label修耐4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label修耐4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label修耐4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label修耐4.Location = New System.Drawing.Point(72, 93)
        Me.Label修耐4.Name = "Label修耐4"
        Me.Label修耐4.Size = New System.Drawing.Size(53, 12)
        Me.Label修耐4.TabIndex = 52
        Me.Label修耐4.Text = "耐力"
        Me.Label修耐4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label修耐3
        '
        Me.Label修耐3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label修耐3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label修耐3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label修耐3.Location = New System.Drawing.Point(72, 74)
        Me.Label修耐3.Name = "Label修耐3"
        Me.Label修耐3.Size = New System.Drawing.Size(53, 12)
        Me.Label修耐3.TabIndex = 51
        Me.Label修耐3.Text = "耐力"
        Me.Label修耐3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label修剛2
        '
        Me.Label修剛2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label修剛2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label修剛2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label修剛2.Location = New System.Drawing.Point(130, 48)
        Me.Label修剛2.Name = "Label修剛2"
        Me.Label修剛2.Size = New System.Drawing.Size(53, 12)
        Me.Label修剛2.TabIndex = 50
        Me.Label修剛2.Text = "耐力"
        Me.Label修剛2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label修剛1
        '
        Me.Label修剛1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label修剛1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label修剛1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label修剛1.Location = New System.Drawing.Point(130, 29)
        Me.Label修剛1.Name = "Label修剛1"
        Me.Label修剛1.Size = New System.Drawing.Size(53, 12)
        Me.Label修剛1.TabIndex = 49
        Me.Label修剛1.Text = "耐力"
        Me.Label修剛1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label修耐2
        '
        Me.Label修耐2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label修耐2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label修耐2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label修耐2.Location = New System.Drawing.Point(72, 48)
        Me.Label修耐2.Name = "Label修耐2"
        Me.Label修耐2.Size = New System.Drawing.Size(53, 12)
        Me.Label修耐2.TabIndex = 48
        Me.Label修耐2.Text = "耐力"
        Me.Label修耐2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label修耐1
        '
        Me.Label修耐1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label修耐1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label修耐1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label修耐1.Location = New System.Drawing.Point(72, 29)
        Me.Label修耐1.Name = "Label修耐1"
        Me.Label修耐1.Size = New System.Drawing.Size(53, 12)
        Me.Label修耐1.TabIndex = 47
        Me.Label修耐1.Text = "耐力"
        Me.Label修耐1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label308
        '
        Me.Label308.AutoSize = True
        Me.Label308.BackColor = System.Drawing.SystemColors.Control
        Me.Label308.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label308.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label308.Location = New System.Drawing.Point(130, 14)
        Me.Label308.Name = "Label308"
        Me.Label308.Size = New System.Drawing.Size(53, 12)
        Me.Label308.TabIndex = 46
        Me.Label308.Text = "修正剛性"
        '
        'Label307
        '
        Me.Label307.AutoSize = True
        Me.Label307.BackColor = System.Drawing.SystemColors.Control
        Me.Label307.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label307.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label307.Location = New System.Drawing.Point(72, 14)
        Me.Label307.Name = "Label307"
        Me.Label307.Size = New System.Drawing.Size(53, 12)
        Me.Label307.TabIndex = 45
        Me.Label307.Text = "修正耐力"
        '
        'Text壁仕変４３
        '
        Me.Text壁仕変４３.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text壁仕変４３.Location = New System.Drawing.Point(538, 96)
        Me.Text壁仕変４３.Name = "Text壁仕変４３"
        Me.Text壁仕変４３.Size = New System.Drawing.Size(59, 19)
        Me.Text壁仕変４３.TabIndex = 43
        Me.Text壁仕変４３.Tag = "163"
        '
        'Text壁仕変４１
        '
        Me.Text壁仕変４１.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text壁仕変４１.Location = New System.Drawing.Point(412, 96)
        Me.Text壁仕変４１.Name = "Text壁仕変４１"
        Me.Text壁仕変４１.Size = New System.Drawing.Size(59, 19)
        Me.Text壁仕変４１.TabIndex = 42
        Me.Text壁仕変４１.Tag = "162"
        '
        'Label263
        '
        Me.Label263.AutoSize = True
        Me.Label263.BackColor = System.Drawing.Color.Teal
        Me.Label263.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label263.ForeColor = System.Drawing.Color.White
        Me.Label263.Location = New System.Drawing.Point(37, 125)
        Me.Label263.Name = "Label263"
        Me.Label263.Size = New System.Drawing.Size(41, 12)
        Me.Label263.TabIndex = 40
        Me.Label263.Text = "壁倍率"
        '
        'Text壁仕変４０
        '
        Me.Text壁仕変４０.Location = New System.Drawing.Point(29, 141)
        Me.Text壁仕変４０.Name = "Text壁仕変４０"
        Me.Text壁仕変４０.Size = New System.Drawing.Size(59, 19)
        Me.Text壁仕変４０.TabIndex = 39
        Me.Text壁仕変４０.Tag = "161"
        '
        'Button壁仕変戻る
        '
        Me.Button壁仕変戻る.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button壁仕変戻る.Location = New System.Drawing.Point(412, 157)
        Me.Button壁仕変戻る.Name = "Button壁仕変戻る"
        Me.Button壁仕変戻る.Size = New System.Drawing.Size(110, 20)
        Me.Button壁仕変戻る.TabIndex = 38
        Me.Button壁仕変戻る.Tag = "3"
        Me.Button壁仕変戻る.Text = "戻　る"
        Me.Button壁仕変戻る.UseVisualStyleBackColor = True
        '
        'Button壁仕変設定
        '
        Me.Button壁仕変設定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button壁仕変設定.Location = New System.Drawing.Point(412, 119)
        Me.Button壁仕変設定.Name = "Button壁仕変設定"
        Me.Button壁仕変設定.Size = New System.Drawing.Size(110, 20)
        Me.Button壁仕変設定.TabIndex = 37
        Me.Button壁仕変設定.Tag = "1"
        Me.Button壁仕変設定.Text = "設　定"
        Me.Button壁仕変設定.UseVisualStyleBackColor = True
        '
        'Button壁仕変クリア
        '
        Me.Button壁仕変クリア.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button壁仕変クリア.Location = New System.Drawing.Point(412, 138)
        Me.Button壁仕変クリア.Name = "Button壁仕変クリア"
        Me.Button壁仕変クリア.Size = New System.Drawing.Size(110, 20)
        Me.Button壁仕変クリア.TabIndex = 36
        Me.Button壁仕変クリア.Tag = "2"
        Me.Button壁仕変クリア.Text = "ク リ ア"
        Me.Button壁仕変クリア.UseVisualStyleBackColor = True
        '
        'Text壁仕変２２
        '
        Me.Text壁仕変２２.Location = New System.Drawing.Point(475, 46)
        Me.Text壁仕変２２.Name = "Text壁仕変２２"
        Me.Text壁仕変２２.Size = New System.Drawing.Size(59, 19)
        Me.Text壁仕変２２.TabIndex = 35
        Me.Text壁仕変２２.Tag = "156"
        '
        'Label262
        '
        Me.Label262.AutoSize = True
        Me.Label262.BackColor = System.Drawing.Color.Teal
        Me.Label262.ForeColor = System.Drawing.Color.White
        Me.Label262.Location = New System.Drawing.Point(485, 6)
        Me.Label262.Name = "Label262"
        Me.Label262.Size = New System.Drawing.Size(41, 12)
        Me.Label262.TabIndex = 34
        Me.Label262.Text = "低減率"
        '
        'Label261
        '
        Me.Label261.AutoSize = True
        Me.Label261.BackColor = System.Drawing.Color.Teal
        Me.Label261.ForeColor = System.Drawing.Color.White
        Me.Label261.Location = New System.Drawing.Point(543, 6)
        Me.Label261.Name = "Label261"
        Me.Label261.Size = New System.Drawing.Size(53, 12)
        Me.Label261.TabIndex = 33
        Me.Label261.Text = "基準剛性"
        '
        'Text壁仕変３３
        '
        Me.Text壁仕変３３.Location = New System.Drawing.Point(538, 71)
        Me.Text壁仕変３３.Name = "Text壁仕変３３"
        Me.Text壁仕変３３.Size = New System.Drawing.Size(59, 19)
        Me.Text壁仕変３３.TabIndex = 32
    End Sub
End Class
