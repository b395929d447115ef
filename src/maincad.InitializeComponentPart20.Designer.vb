Partial Class maincad
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart20()
        '
        'Radio報告書３
        '
        Me.Radio報告書３.UseVisualStyleBackColor = False
        '
        'Radio報告書４
        '
        Me.Radio報告書４.BackColor = System.Drawing.Color.White
        Me.Radio報告書４.Location = New System.Drawing.Point(192, 52)
        Me.Radio報告書４.Name = "Radio報告書４"
        Me.Radio報告書４.Size = New System.Drawing.Size(240, 17)
        Me.Radio報告書４.TabIndex = 3
        Me.Radio報告書４.TabStop = True
        Me.Radio報告書４.Tag = "4"
        Me.Radio報告書４.Text = "焼津市耐震診断報告書"
        Me.Radio報告書４.UseVisualStyleBackColor = False
        '
        'Radio報告書２
        '
        Me.Radio報告書２.BackColor = System.Drawing.Color.White
        Me.Radio報告書２.Location = New System.Drawing.Point(30, 52)
        Me.Radio報告書２.Name = "Radio報告書２"
        Me.Radio報告書２.Size = New System.Drawing.Size(158, 17)
        Me.Radio報告書２.TabIndex = 1
        Me.Radio報告書２.TabStop = True
        Me.Radio報告書２.Tag = "2"
        Me.Radio報告書２.Text = "愛媛県耐震診断報告書"
        Me.Radio報告書２.UseVisualStyleBackColor = False
        '
        'Radio報告書１
        '
        Me.Radio報告書１.BackColor = System.Drawing.Color.White
        Me.Radio報告書１.Location = New System.Drawing.Point(30, 30)
        Me.Radio報告書１.Name = "Radio報告書１"
        Me.Radio報告書１.Size = New System.Drawing.Size(158, 17)
        Me.Radio報告書１.TabIndex = 0
        Me.Radio報告書１.TabStop = True
        Me.Radio報告書１.Tag = "1"
        Me.Radio報告書１.Text = "一般耐震診断報告書"
        Me.Radio報告書１.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Panel8.AutoScroll = True
        Me.Panel8.BackColor = System.Drawing.SystemColors.Control
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.Panel7)
        Me.Panel8.Location = New System.Drawing.Point(136, 199)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(618, 360)
        Me.Panel8.TabIndex = 4
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.SystemColors.Control
        Me.Panel7.Controls.Add(Me.GroupBox51)
        Me.Panel7.Controls.Add(Me.GroupBox50)
        Me.Panel7.Location = New System.Drawing.Point(50, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(505, 470)
        Me.Panel7.TabIndex = 3
        '
        'GroupBox51
        '
        Me.GroupBox51.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox51.Controls.Add(Me.Text焼津相談士４)
        Me.GroupBox51.Controls.Add(Me.Text焼津相談士３)
        Me.GroupBox51.Controls.Add(Me.Text焼津相談士２)
        Me.GroupBox51.Controls.Add(Me.Text焼津相談士１)
        Me.GroupBox51.Controls.Add(Me.Label238)
        Me.GroupBox51.Controls.Add(Me.Label234)
        Me.GroupBox51.Controls.Add(Me.Label228)
        Me.GroupBox51.Controls.Add(Me.Label227)
        Me.GroupBox51.ForeColor = System.Drawing.Color.Black
        Me.GroupBox51.Location = New System.Drawing.Point(10, 310)
        Me.GroupBox51.Name = "GroupBox51"
        Me.GroupBox51.Size = New System.Drawing.Size(488, 143)
        Me.GroupBox51.TabIndex = 2
        Me.GroupBox51.TabStop = False
        Me.GroupBox51.Text = "焼津市診断用"
        '
        'Text焼津相談士４
        '
        Me.Text焼津相談士４.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text焼津相談士４.Location = New System.Drawing.Point(262, 109)
        Me.Text焼津相談士４.Name = "Text焼津相談士４"
        Me.Text焼津相談士４.Size = New System.Drawing.Size(193, 19)
        Me.Text焼津相談士４.TabIndex = 30
        Me.Text焼津相談士４.Tag = "73"
        '
        'Text焼津相談士３
        '
        Me.Text焼津相談士３.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text焼津相談士３.Location = New System.Drawing.Point(262, 76)
        Me.Text焼津相談士３.Name = "Text焼津相談士３"
        Me.Text焼津相談士３.Size = New System.Drawing.Size(193, 19)
        Me.Text焼津相談士３.TabIndex = 29
        Me.Text焼津相談士３.Tag = "72"
        '
        'Text焼津相談士２
        '
        Me.Text焼津相談士２.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text焼津相談士２.Location = New System.Drawing.Point(262, 51)
        Me.Text焼津相談士２.Name = "Text焼津相談士２"
        Me.Text焼津相談士２.Size = New System.Drawing.Size(193, 19)
        Me.Text焼津相談士２.TabIndex = 28
        Me.Text焼津相談士２.Tag = "71"
        '
        'Text焼津相談士１
        '
        Me.Text焼津相談士１.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text焼津相談士１.Location = New System.Drawing.Point(262, 26)
        Me.Text焼津相談士１.Name = "Text焼津相談士１"
        Me.Text焼津相談士１.Size = New System.Drawing.Size(193, 19)
        Me.Text焼津相談士１.TabIndex = 27
        Me.Text焼津相談士１.Tag = "70"
        '
        'Label238
        '
        Me.Label238.AutoSize = True
        Me.Label238.BackColor = System.Drawing.SystemColors.Control
        Me.Label238.Location = New System.Drawing.Point(105, 112)
        Me.Label238.Name = "Label238"
        Me.Label238.Size = New System.Drawing.Size(149, 12)
        Me.Label238.TabIndex = 26
        Me.Label238.Text = "静岡県耐震診断補強相談士"
        '
        'Label234
        '
        Me.Label234.AutoSize = True
        Me.Label234.BackColor = System.Drawing.SystemColors.Control
        Me.Label234.Location = New System.Drawing.Point(105, 29)
        Me.Label234.Name = "Label234"
        Me.Label234.Size = New System.Drawing.Size(149, 12)
        Me.Label234.TabIndex = 25
        Me.Label234.Text = "静岡県耐震診断補強相談士"
        '
        'Label228
        '
        Me.Label228.AutoSize = True
        Me.Label228.BackColor = System.Drawing.SystemColors.Control
        Me.Label228.Location = New System.Drawing.Point(27, 112)
        Me.Label228.Name = "Label228"
        Me.Label228.Size = New System.Drawing.Size(65, 12)
        Me.Label228.TabIndex = 24
        Me.Label228.Text = "検収者氏名"
        '
        'Label227
        '
        Me.Label227.BackColor = System.Drawing.SystemColors.Control
        Me.Label227.Location = New System.Drawing.Point(27, 29)
        Me.Label227.Name = "Label227"
        Me.Label227.Size = New System.Drawing.Size(65, 25)
        Me.Label227.TabIndex = 23
        Me.Label227.Text = "現場調査者氏" & Global.Microsoft.VisualBasic.ChrW(12288) & Global.Microsoft.VisualBasic.ChrW(12288) & "名"
        '
        'GroupBox50
        '
        Me.GroupBox50.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox50.Controls.Add(Me.Label172)
        Me.GroupBox50.Controls.Add(Me.Button設計者選択)
        Me.GroupBox50.Controls.Add(Me.Text設計氏名)
        Me.GroupBox50.Controls.Add(Me.Label134)
        Me.GroupBox50.Controls.Add(Me.Label133)
        Me.GroupBox50.Controls.Add(Me.Label132)
        Me.GroupBox50.Controls.Add(Me.Label131)
        Me.GroupBox50.Controls.Add(Me.Label130)
        Me.GroupBox50.Controls.Add(Me.Label129)
        Me.GroupBox50.Controls.Add(Me.Label128)
        Me.GroupBox50.Controls.Add(Me.Label127)
        Me.GroupBox50.Controls.Add(Me.Label126)
        Me.GroupBox50.Controls.Add(Me.Text設計電話)
        Me.GroupBox50.Controls.Add(Me.Text設計資格)
        Me.GroupBox50.Controls.Add(Me.Text設計事名２)
        Me.GroupBox50.Controls.Add(Me.Text設計事名１)
        Me.GroupBox50.Controls.Add(Me.Text設計事登録)
        Me.GroupBox50.Controls.Add(Me.Text設計住所２)
        Me.GroupBox50.Controls.Add(Me.Text設計郵便)
        Me.GroupBox50.Controls.Add(Me.Text設計住所１)
        Me.GroupBox50.ForeColor = System.Drawing.Color.Black
        Me.GroupBox50.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox50.Name = "GroupBox50"
        Me.GroupBox50.Size = New System.Drawing.Size(488, 290)
        Me.GroupBox50.TabIndex = 1
        Me.GroupBox50.TabStop = False
        Me.GroupBox50.Text = "設" & Global.Microsoft.VisualBasic.ChrW(12288) & "計" & Global.Microsoft.VisualBasic.ChrW(12288) & "者"
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.BackColor = System.Drawing.SystemColors.Control
        Me.Label172.Location = New System.Drawing.Point(110, 198)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(149, 12)
        Me.Label172.TabIndex = 33
        Me.Label172.Text = "静岡県耐震診断補強相談士"
        Me.Label172.Visible = False
        '
        'Text設計氏名
        '
        Me.Text設計氏名.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計氏名.Location = New System.Drawing.Point(110, 226)
        Me.Text設計氏名.Name = "Text設計氏名"
        Me.Text設計氏名.Size = New System.Drawing.Size(345, 19)
        Me.Text設計氏名.TabIndex = 31
        Me.Text設計氏名.Tag = "68"
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.BackColor = System.Drawing.SystemColors.Control
        Me.Label134.Location = New System.Drawing.Point(27, 260)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(53, 12)
        Me.Label134.TabIndex = 30
        Me.Label134.Text = "電話番号"
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.BackColor = System.Drawing.SystemColors.Control
        Me.Label133.Location = New System.Drawing.Point(27, 229)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(53, 12)
        Me.Label133.TabIndex = 29
        Me.Label133.Text = "氏" & Global.Microsoft.VisualBasic.ChrW(12288) & Global.Microsoft.VisualBasic.ChrW(12288) & "名"
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.BackColor = System.Drawing.SystemColors.Control
        Me.Label132.Location = New System.Drawing.Point(27, 198)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(53, 12)
        Me.Label132.TabIndex = 28
        Me.Label132.Text = "資" & Global.Microsoft.VisualBasic.ChrW(12288) & Global.Microsoft.VisualBasic.ChrW(12288) & "格"
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.BackColor = System.Drawing.SystemColors.Control
        Me.Label131.Location = New System.Drawing.Point(27, 167)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(65, 12)
        Me.Label131.TabIndex = 27
        Me.Label131.Text = "事務所名２"
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.BackColor = System.Drawing.SystemColors.Control
        Me.Label130.Location = New System.Drawing.Point(27, 142)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(65, 12)
        Me.Label130.TabIndex = 26
        Me.Label130.Text = "事務所名１"
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.BackColor = System.Drawing.SystemColors.Control
        Me.Label129.Location = New System.Drawing.Point(27, 111)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(65, 12)
        Me.Label129.TabIndex = 25
        Me.Label129.Text = "事務所登録"
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.BackColor = System.Drawing.SystemColors.Control
        Me.Label128.Location = New System.Drawing.Point(27, 80)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(53, 12)
        Me.Label128.TabIndex = 24
        Me.Label128.Text = "住所" & Global.Microsoft.VisualBasic.ChrW(12288) & "２"
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.BackColor = System.Drawing.SystemColors.Control
        Me.Label127.Location = New System.Drawing.Point(27, 55)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(53, 12)
        Me.Label127.TabIndex = 23
        Me.Label127.Text = "住所" & Global.Microsoft.VisualBasic.ChrW(12288) & "１"
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.BackColor = System.Drawing.SystemColors.Control
        Me.Label126.Location = New System.Drawing.Point(27, 24)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(53, 12)
        Me.Label126.TabIndex = 22
        Me.Label126.Text = "郵便番号"
        '
        'Text設計電話
        '
        Me.Text設計電話.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text設計電話.Location = New System.Drawing.Point(110, 257)
        Me.Text設計電話.Name = "Text設計電話"
        Me.Text設計電話.Size = New System.Drawing.Size(193, 19)
        Me.Text設計電話.TabIndex = 21
        Me.Text設計電話.Tag = "69"
        '
        'Text設計資格
        '
        Me.Text設計資格.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計資格.Location = New System.Drawing.Point(263, 195)
        Me.Text設計資格.Name = "Text設計資格"
        Me.Text設計資格.Size = New System.Drawing.Size(192, 19)
        Me.Text設計資格.TabIndex = 20
        Me.Text設計資格.Tag = "67"
        '
        'Text設計事名２
        '
        Me.Text設計事名２.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計事名２.Location = New System.Drawing.Point(110, 164)
        Me.Text設計事名２.Name = "Text設計事名２"
        Me.Text設計事名２.Size = New System.Drawing.Size(345, 19)
        Me.Text設計事名２.TabIndex = 19
        Me.Text設計事名２.Tag = "66"
        '
        'Text設計事名１
        '
        Me.Text設計事名１.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計事名１.Location = New System.Drawing.Point(110, 139)
        Me.Text設計事名１.Name = "Text設計事名１"
        Me.Text設計事名１.Size = New System.Drawing.Size(345, 19)
        Me.Text設計事名１.TabIndex = 18
        Me.Text設計事名１.Tag = "65"
        '
        'Text設計事登録
        '
        Me.Text設計事登録.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計事登録.Location = New System.Drawing.Point(110, 108)
        Me.Text設計事登録.Name = "Text設計事登録"
        Me.Text設計事登録.Size = New System.Drawing.Size(345, 19)
        Me.Text設計事登録.TabIndex = 17
        Me.Text設計事登録.Tag = "64"
        '
        'Text設計住所２
        '
        Me.Text設計住所２.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計住所２.Location = New System.Drawing.Point(110, 77)
        Me.Text設計住所２.Name = "Text設計住所２"
        Me.Text設計住所２.Size = New System.Drawing.Size(345, 19)
        Me.Text設計住所２.TabIndex = 16
        Me.Text設計住所２.Tag = "63"
        '
        'Text設計郵便
        '
        Me.Text設計郵便.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text設計郵便.Location = New System.Drawing.Point(110, 21)
        Me.Text設計郵便.Name = "Text設計郵便"
        Me.Text設計郵便.Size = New System.Drawing.Size(115, 19)
        Me.Text設計郵便.TabIndex = 15
        Me.Text設計郵便.Tag = "61"
        '
        'Text設計住所１
        '
        Me.Text設計住所１.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計住所１.Location = New System.Drawing.Point(110, 52)
        Me.Text設計住所１.Name = "Text設計住所１"
        Me.Text設計住所１.Size = New System.Drawing.Size(345, 19)
        Me.Text設計住所１.TabIndex = 14
        Me.Text設計住所１.Tag = "62"
        '
        'GroupBox32
        '
        Me.GroupBox32.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox32.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox32.Controls.Add(Me.Label229)
        Me.GroupBox32.Controls.Add(Me.Label報告申込住所)
        Me.GroupBox32.Controls.Add(Me.Label報告申込氏名)
        Me.GroupBox32.Controls.Add(Me.Label226)
        Me.GroupBox32.Controls.Add(Me.Label200)
        Me.GroupBox32.ForeColor = System.Drawing.Color.Black
        Me.GroupBox32.Location = New System.Drawing.Point(136, 14)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(618, 71)
        Me.GroupBox32.TabIndex = 4
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Text = "申込者"
        '
        'Label229
        '
        Me.Label229.AutoSize = True
        Me.Label229.BackColor = System.Drawing.SystemColors.Control
        Me.Label229.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label229.Location = New System.Drawing.Point(404, 33)
        Me.Label229.Name = "Label229"
        Me.Label229.Size = New System.Drawing.Size(137, 12)
        Me.Label229.TabIndex = 71
        Me.Label229.Text = "報告書" & Global.Microsoft.VisualBasic.ChrW(12288) & "調査票Ａで記入"
        Me.Label229.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label報告申込住所
        '
        Me.Label報告申込住所.BackColor = System.Drawing.Color.White
        Me.Label報告申込住所.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label報告申込住所.Location = New System.Drawing.Point(89, 43)
        Me.Label報告申込住所.Name = "Label報告申込住所"
        Me.Label報告申込住所.Size = New System.Drawing.Size(306, 12)
        Me.Label報告申込住所.TabIndex = 70
        Me.Label報告申込住所.Text = "総" & Global.Microsoft.VisualBasic.ChrW(12288) & "本" & Global.Microsoft.VisualBasic.ChrW(12288) & "数"
        Me.Label報告申込住所.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label報告申込氏名
        '
        Me.Label報告申込氏名.BackColor = System.Drawing.Color.White
        Me.Label報告申込氏名.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label報告申込氏名.Location = New System.Drawing.Point(89, 22)
        Me.Label報告申込氏名.Name = "Label報告申込氏名"
        Me.Label報告申込氏名.Size = New System.Drawing.Size(306, 12)
        Me.Label報告申込氏名.TabIndex = 69
        Me.Label報告申込氏名.Text = "総" & Global.Microsoft.VisualBasic.ChrW(12288) & "本" & Global.Microsoft.VisualBasic.ChrW(12288) & "数"
        Me.Label報告申込氏名.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label226
        '
        Me.Label226.AutoSize = True
        Me.Label226.BackColor = System.Drawing.SystemColors.Control
        Me.Label226.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label226.Location = New System.Drawing.Point(26, 43)
        Me.Label226.Name = "Label226"
        Me.Label226.Size = New System.Drawing.Size(53, 12)
        Me.Label226.TabIndex = 68
        Me.Label226.Text = "住" & Global.Microsoft.VisualBasic.ChrW(12288) & Global.Microsoft.VisualBasic.ChrW(12288) & "所"
        Me.Label226.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label200
        '
        Me.Label200.AutoSize = True
        Me.Label200.BackColor = System.Drawing.SystemColors.Control
        Me.Label200.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label200.Location = New System.Drawing.Point(26, 22)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(53, 12)
        Me.Label200.TabIndex = 67
        Me.Label200.Text = "氏" & Global.Microsoft.VisualBasic.ChrW(12288) & Global.Microsoft.VisualBasic.ChrW(12288) & "名"
        Me.Label200.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage9.Controls.Add(Me.Group特殊床倍率)
        Me.TabPage9.Location = New System.Drawing.Point(4, 21)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(824, 575)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "　特殊床倍率　"
        '
        'Group特殊床倍率
        '
        Me.Group特殊床倍率.BackColor = System.Drawing.SystemColors.Control
        Me.Group特殊床倍率.Controls.Add(Me.Button特殊床倍率保存)
        Me.Group特殊床倍率.Controls.Add(Me.Button特殊床倍率読込)
        Me.Group特殊床倍率.Controls.Add(Me.Text床倍率5)
        Me.Group特殊床倍率.Controls.Add(Me.Text床倍率4)
        Me.Group特殊床倍率.Controls.Add(Me.Text床倍率3)
        Me.Group特殊床倍率.Controls.Add(Me.Text床倍率2)
        Me.Group特殊床倍率.Controls.Add(Me.Text床倍率仕様5)
        Me.Group特殊床倍率.Controls.Add(Me.Text床倍率仕様4)
        Me.Group特殊床倍率.Controls.Add(Me.Text床倍率仕様3)
        Me.Group特殊床倍率.Controls.Add(Me.Text床倍率仕様2)
        Me.Group特殊床倍率.Controls.Add(Me.Label310)
        Me.Group特殊床倍率.Controls.Add(Me.Label311)
        Me.Group特殊床倍率.Controls.Add(Me.Label312)
        Me.Group特殊床倍率.Controls.Add(Me.Label313)
        Me.Group特殊床倍率.Controls.Add(Me.Label314)
        Me.Group特殊床倍率.Controls.Add(Me.Label315)
        Me.Group特殊床倍率.Controls.Add(Me.Label316)
        Me.Group特殊床倍率.Controls.Add(Me.Label333)
        Me.Group特殊床倍率.Controls.Add(Me.Text床倍率1)
        Me.Group特殊床倍率.Controls.Add(Me.Text床倍率仕様1)
        Me.Group特殊床倍率.Location = New System.Drawing.Point(10, 20)
        Me.Group特殊床倍率.Name = "Group特殊床倍率"
        Me.Group特殊床倍率.Size = New System.Drawing.Size(787, 160)
        Me.Group特殊床倍率.TabIndex = 13
        Me.Group特殊床倍率.TabStop = False
        Me.Group特殊床倍率.Text = "特殊床倍率"
        '
        'Button特殊床倍率保存
        '
        Me.Button特殊床倍率保存.Location = New System.Drawing.Point(699, 59)
        Me.Button特殊床倍率保存.Name = "Button特殊床倍率保存"
        Me.Button特殊床倍率保存.Size = New System.Drawing.Size(70, 25)
        Me.Button特殊床倍率保存.TabIndex = 45
        Me.Button特殊床倍率保存.Text = "保存"
        Me.Button特殊床倍率保存.UseVisualStyleBackColor = True
        '
        'Button特殊床倍率読込
        '
        Me.Button特殊床倍率読込.Location = New System.Drawing.Point(699, 34)
        Me.Button特殊床倍率読込.Name = "Button特殊床倍率読込"
        Me.Button特殊床倍率読込.Size = New System.Drawing.Size(70, 25)
        Me.Button特殊床倍率読込.TabIndex = 44
        Me.Button特殊床倍率読込.Text = "読込"
        Me.Button特殊床倍率読込.UseVisualStyleBackColor = True
        '
        'Text床倍率5
        '
        Me.Text床倍率5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床倍率5.Location = New System.Drawing.Point(635, 133)
        Me.Text床倍率5.Name = "Text床倍率5"
        Me.Text床倍率5.Size = New System.Drawing.Size(50, 19)
        Me.Text床倍率5.TabIndex = 41
        Me.Text床倍率5.Tag = "90"
        '
        'Text床倍率4
        '
        Me.Text床倍率4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床倍率4.Location = New System.Drawing.Point(635, 108)
        Me.Text床倍率4.Name = "Text床倍率4"
        Me.Text床倍率4.Size = New System.Drawing.Size(50, 19)
        Me.Text床倍率4.TabIndex = 40
        Me.Text床倍率4.Tag = "88"
        '
        'Text床倍率3
        '
        Me.Text床倍率3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床倍率3.Location = New System.Drawing.Point(635, 83)
        Me.Text床倍率3.Name = "Text床倍率3"
        Me.Text床倍率3.Size = New System.Drawing.Size(50, 19)
        Me.Text床倍率3.TabIndex = 39
        Me.Text床倍率3.Tag = "86"
        '
        'Text床倍率2
        '
        Me.Text床倍率2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床倍率2.Location = New System.Drawing.Point(635, 58)
        Me.Text床倍率2.Name = "Text床倍率2"
        Me.Text床倍率2.Size = New System.Drawing.Size(50, 19)
        Me.Text床倍率2.TabIndex = 38
        Me.Text床倍率2.Tag = "84"
        '
        'Text床倍率仕様5
        '
        Me.Text床倍率仕様5.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text床倍率仕様5.Location = New System.Drawing.Point(80, 133)
        Me.Text床倍率仕様5.Name = "Text床倍率仕様5"
        Me.Text床倍率仕様5.Size = New System.Drawing.Size(550, 19)
        Me.Text床倍率仕様5.TabIndex = 37
        Me.Text床倍率仕様5.Tag = "89"
        '
        'Text床倍率仕様4
        '
        Me.Text床倍率仕様4.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text床倍率仕様4.Location = New System.Drawing.Point(80, 108)
        Me.Text床倍率仕様4.Name = "Text床倍率仕様4"
        Me.Text床倍率仕様4.Size = New System.Drawing.Size(550, 19)
        Me.Text床倍率仕様4.TabIndex = 36
        Me.Text床倍率仕様4.Tag = "87"
        '
        'Text床倍率仕様3
        '
        Me.Text床倍率仕様3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text床倍率仕様3.Location = New System.Drawing.Point(80, 83)
        Me.Text床倍率仕様3.Name = "Text床倍率仕様3"
        Me.Text床倍率仕様3.Size = New System.Drawing.Size(550, 19)
        Me.Text床倍率仕様3.TabIndex = 35
        Me.Text床倍率仕様3.Tag = "85"
        '
        'Text床倍率仕様2
        '
        Me.Text床倍率仕様2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text床倍率仕様2.Location = New System.Drawing.Point(80, 58)
        Me.Text床倍率仕様2.Name = "Text床倍率仕様2"
        Me.Text床倍率仕様2.Size = New System.Drawing.Size(550, 19)
        Me.Text床倍率仕様2.TabIndex = 34
        Me.Text床倍率仕様2.Tag = "83"
        '
        'Label310
        '
        Me.Label310.BackColor = System.Drawing.Color.White
        Me.Label310.Location = New System.Drawing.Point(635, 15)
        Me.Label310.Name = "Label310"
        Me.Label310.Size = New System.Drawing.Size(50, 12)
        Me.Label310.TabIndex = 33
        Me.Label310.Text = "床倍率"
        Me.Label310.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label311
        '
        Me.Label311.BackColor = System.Drawing.Color.White
        Me.Label311.Location = New System.Drawing.Point(80, 15)
        Me.Label311.Name = "Label311"
        Me.Label311.Size = New System.Drawing.Size(550, 12)
        Me.Label311.TabIndex = 32
        Me.Label311.Text = "水平構面の仕様"
        Me.Label311.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label312
        '
        Me.Label312.BackColor = System.Drawing.Color.White
        Me.Label312.Location = New System.Drawing.Point(20, 15)
        Me.Label312.Name = "Label312"
        Me.Label312.Size = New System.Drawing.Size(50, 12)
        Me.Label312.TabIndex = 31
        Me.Label312.Text = "番号"
        Me.Label312.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label313
        '
        Me.Label313.BackColor = System.Drawing.Color.White
        Me.Label313.Location = New System.Drawing.Point(20, 136)
        Me.Label313.Name = "Label313"
        Me.Label313.Size = New System.Drawing.Size(50, 12)
        Me.Label313.TabIndex = 30
        Me.Label313.Text = "35"
        Me.Label313.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label314
        '
        Me.Label314.BackColor = System.Drawing.Color.White
        Me.Label314.Location = New System.Drawing.Point(20, 111)
        Me.Label314.Name = "Label314"
        Me.Label314.Size = New System.Drawing.Size(50, 12)
        Me.Label314.TabIndex = 29
        Me.Label314.Text = "34"
        Me.Label314.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label315
        '
        Me.Label315.BackColor = System.Drawing.Color.White
        Me.Label315.Location = New System.Drawing.Point(20, 86)
        Me.Label315.Name = "Label315"
        Me.Label315.Size = New System.Drawing.Size(50, 12)
        Me.Label315.TabIndex = 28
        Me.Label315.Text = "33"
        Me.Label315.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label316
        '
        Me.Label316.BackColor = System.Drawing.Color.White
        Me.Label316.Location = New System.Drawing.Point(20, 36)
        Me.Label316.Name = "Label316"
        Me.Label316.Size = New System.Drawing.Size(50, 12)
        Me.Label316.TabIndex = 27
        Me.Label316.Text = "31"
        Me.Label316.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label333
        '
        Me.Label333.BackColor = System.Drawing.Color.White
        Me.Label333.Location = New System.Drawing.Point(20, 61)
        Me.Label333.Name = "Label333"
        Me.Label333.Size = New System.Drawing.Size(50, 12)
        Me.Label333.TabIndex = 26
        Me.Label333.Text = "32"
        Me.Label333.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text床倍率1
        '
        Me.Text床倍率1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床倍率1.Location = New System.Drawing.Point(635, 33)
        Me.Text床倍率1.Name = "Text床倍率1"
        Me.Text床倍率1.Size = New System.Drawing.Size(50, 19)
        Me.Text床倍率1.TabIndex = 25
        Me.Text床倍率1.Tag = "82"
        '
        'Text床倍率仕様1
        '
        Me.Text床倍率仕様1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text床倍率仕様1.Location = New System.Drawing.Point(80, 33)
        Me.Text床倍率仕様1.Name = "Text床倍率仕様1"
        Me.Text床倍率仕様1.Size = New System.Drawing.Size(550, 19)
        Me.Text床倍率仕様1.TabIndex = 24
        Me.Text床倍率仕様1.Tag = "81"
        Me.Text床倍率仕様1.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５"
        '
        'Panel壁仕様複写
        '
        Me.Panel壁仕様複写.BackColor = System.Drawing.Color.Teal
        Me.Panel壁仕様複写.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel壁仕様複写.Controls.Add(Me.Label壁仕設複写)
        Me.Panel壁仕様複写.Controls.Add(Me.GroupBox38)
        Me.Panel壁仕様複写.Controls.Add(Me.Button壁番号複写)
        Me.Panel壁仕様複写.Controls.Add(Me.Button壁番号戻る)
        Me.Panel壁仕様複写.Controls.Add(Me.GroupBox52)
        Me.Panel壁仕様複写.Location = New System.Drawing.Point(322, 560)
        Me.Panel壁仕様複写.Name = "Panel壁仕様複写"
        Me.Panel壁仕様複写.Size = New System.Drawing.Size(290, 223)
        Me.Panel壁仕様複写.TabIndex = 18
        Me.Panel壁仕様複写.Tag = "3"
        Me.Panel壁仕様複写.Visible = False
        '
        'Label壁仕設複写
        '
        Me.Label壁仕設複写.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label壁仕設複写.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label壁仕設複写.ForeColor = System.Drawing.Color.Black
        Me.Label壁仕設複写.Location = New System.Drawing.Point(139, 110)
        Me.Label壁仕設複写.Name = "Label壁仕設複写"
        Me.Label壁仕設複写.Size = New System.Drawing.Size(140, 15)
        Me.Label壁仕設複写.TabIndex = 48
        Me.Label壁仕設複写.Text = "形状割増係数"
        Me.Label壁仕設複写.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label壁仕設複写.Visible = False
        '
        'GroupBox38
        '
        Me.GroupBox38.BackColor = System.Drawing.Color.Teal
        Me.GroupBox38.Controls.Add(Me.Label231)
        Me.GroupBox38.Controls.Add(Me.Label壁複先初)
        Me.GroupBox38.Controls.Add(Me.Label壁複元後)
        Me.GroupBox38.Controls.Add(Me.Label壁複元初)
        Me.GroupBox38.Controls.Add(Me.Radio壁複先初)
        Me.GroupBox38.Controls.Add(Me.Radio壁複元後)
        Me.GroupBox38.Controls.Add(Me.Radio壁複元初)
        Me.GroupBox38.ForeColor = System.Drawing.Color.White
        Me.GroupBox38.Location = New System.Drawing.Point(138, 6)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Size = New System.Drawing.Size(141, 80)
        Me.GroupBox38.TabIndex = 11
        Me.GroupBox38.TabStop = False
        '
        'Label231
        '
        Me.Label231.BackColor = System.Drawing.Color.White
        Me.Label231.Location = New System.Drawing.Point(55, 72)
        Me.Label231.Name = "Label231"
        Me.Label231.Size = New System.Drawing.Size(30, 16)
        Me.Label231.TabIndex = 6
        Me.Label231.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label231.Visible = False
        '
        'Label壁複先初
        '
        Me.Label壁複先初.BackColor = System.Drawing.Color.White
        Me.Label壁複先初.ForeColor = System.Drawing.Color.Black
        Me.Label壁複先初.Location = New System.Drawing.Point(104, 56)
        Me.Label壁複先初.Name = "Label壁複先初"
        Me.Label壁複先初.Size = New System.Drawing.Size(30, 16)
        Me.Label壁複先初.TabIndex = 5
        Me.Label壁複先初.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label壁複元後
        '
        Me.Label壁複元後.BackColor = System.Drawing.Color.White
        Me.Label壁複元後.ForeColor = System.Drawing.Color.Black
        Me.Label壁複元後.Location = New System.Drawing.Point(104, 34)
        Me.Label壁複元後.Name = "Label壁複元後"
        Me.Label壁複元後.Size = New System.Drawing.Size(30, 16)
        Me.Label壁複元後.TabIndex = 4
        Me.Label壁複元後.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label壁複元初
        '
        Me.Label壁複元初.BackColor = System.Drawing.Color.White
        Me.Label壁複元初.ForeColor = System.Drawing.Color.Black
        Me.Label壁複元初.Location = New System.Drawing.Point(104, 12)
        Me.Label壁複元初.Name = "Label壁複元初"
        Me.Label壁複元初.Size = New System.Drawing.Size(30, 16)
        Me.Label壁複元初.TabIndex = 3
        Me.Label壁複元初.Text = "123"
        Me.Label壁複元初.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio壁複先初
        '
        Me.Radio壁複先初.AutoSize = True
        Me.Radio壁複先初.BackColor = System.Drawing.Color.Teal
        Me.Radio壁複先初.Location = New System.Drawing.Point(7, 56)
        Me.Radio壁複先初.Name = "Radio壁複先初"
        Me.Radio壁複先初.Size = New System.Drawing.Size(95, 16)
        Me.Radio壁複先初.TabIndex = 2
        Me.Radio壁複先初.TabStop = True
        Me.Radio壁複先初.Text = "複写先　最初"
        Me.Radio壁複先初.UseVisualStyleBackColor = False
        '
        'Radio壁複元後
        '
        Me.Radio壁複元後.AutoSize = True
        Me.Radio壁複元後.BackColor = System.Drawing.Color.Teal
        Me.Radio壁複元後.Location = New System.Drawing.Point(7, 34)
        Me.Radio壁複元後.Name = "Radio壁複元後"
        Me.Radio壁複元後.Size = New System.Drawing.Size(95, 16)
        Me.Radio壁複元後.TabIndex = 1
        Me.Radio壁複元後.TabStop = True
        Me.Radio壁複元後.Text = "複写元　最後"
        Me.Radio壁複元後.UseVisualStyleBackColor = False
        '
        'Radio壁複元初
        '
        Me.Radio壁複元初.AutoSize = True
        Me.Radio壁複元初.BackColor = System.Drawing.Color.Teal
        Me.Radio壁複元初.Location = New System.Drawing.Point(7, 12)
        Me.Radio壁複元初.Name = "Radio壁複元初"
        Me.Radio壁複元初.Size = New System.Drawing.Size(95, 16)
        Me.Radio壁複元初.TabIndex = 0
        Me.Radio壁複元初.TabStop = True
        Me.Radio壁複元初.Text = "複写元　最初"
        Me.Radio壁複元初.UseVisualStyleBackColor = False
        '
        'Button壁番号複写
        '
        Me.Button壁番号複写.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button壁番号複写.Location = New System.Drawing.Point(139, 136)
        Me.Button壁番号複写.Name = "Button壁番号複写"
        Me.Button壁番号複写.Size = New System.Drawing.Size(140, 20)
        Me.Button壁番号複写.TabIndex = 10
        Me.Button壁番号複写.Tag = "1"
        Me.Button壁番号複写.Text = "複　写"
        Me.Button壁番号複写.UseVisualStyleBackColor = True
        '
        'Button壁番号戻る
        '
        Me.Button壁番号戻る.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button壁番号戻る.Location = New System.Drawing.Point(139, 160)
        Me.Button壁番号戻る.Name = "Button壁番号戻る"
        Me.Button壁番号戻る.Size = New System.Drawing.Size(140, 20)
        Me.Button壁番号戻る.TabIndex = 9
        Me.Button壁番号戻る.Tag = "2"
        Me.Button壁番号戻る.Text = "戻　る"
        Me.Button壁番号戻る.UseVisualStyleBackColor = True
        '
        'GroupBox52
        '
        Me.GroupBox52.BackColor = System.Drawing.Color.Teal
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様20)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様19)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様18)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様17)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様16)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様15)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様14)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様13)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様12)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様11)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様10)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様09)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様08)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様07)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様06)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様05)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様04)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様03)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様02)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様01)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様T)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様S)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様R)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様Q)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様P)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様O)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様N)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様M)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様L)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様K)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様J)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様I)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様H)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様G)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様F)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様E)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様D)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様C)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様B)
        Me.GroupBox52.Controls.Add(Me.Radio壁複仕様A)
        Me.GroupBox52.ForeColor = System.Drawing.Color.White
        Me.GroupBox52.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox52.Name = "GroupBox52"
        Me.GroupBox52.Size = New System.Drawing.Size(129, 207)
        Me.GroupBox52.TabIndex = 8
        Me.GroupBox52.TabStop = False
        Me.GroupBox52.Text = "壁番号"
        '
        'Group原点
        '
        Me.Group原点.BackColor = System.Drawing.SystemColors.Control
        Me.Group原点.Controls.Add(Me.Radio原点右下)
        Me.Group原点.Controls.Add(Me.Radio原点左下)
        Me.Group原点.Controls.Add(Me.Radio原点右上)
        Me.Group原点.Controls.Add(Me.Radio原点左上)
        Me.Group原点.ForeColor = System.Drawing.Color.Black
        Me.Group原点.Location = New System.Drawing.Point(11, 403)
        Me.Group原点.Name = "Group原点"
        Me.Group原点.Size = New System.Drawing.Size(65, 62)
        Me.Group原点.TabIndex = 19
        Me.Group原点.TabStop = False
        Me.Group原点.Text = "原点"
        Me.Group原点.Visible = False
        '
        'Panel属性移動
        '
        Me.Panel属性移動.BackColor = System.Drawing.Color.Teal
        Me.Panel属性移動.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel属性移動.Controls.Add(Me.Labelオフセット)
        Me.Panel属性移動.Controls.Add(Me.Text属性移動座標Ｙ)
        Me.Panel属性移動.Controls.Add(Me.Text属性移動座標Ｘ)
        Me.Panel属性移動.Controls.Add(Me.Label座標)
        Me.Panel属性移動.Controls.Add(Me.LabelＹ方向)
        Me.Panel属性移動.Controls.Add(Me.LabelＸ方向)
        Me.Panel属性移動.Controls.Add(Me.Text属性移動Ｙ)
        Me.Panel属性移動.Controls.Add(Me.Text属性移動Ｘ)
        Me.Panel属性移動.Controls.Add(Me.Button属性移動設定)
        Me.Panel属性移動.Controls.Add(Me.Label98)
        Me.Panel属性移動.Controls.Add(Me.Label97)
        Me.Panel属性移動.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel属性移動.Location = New System.Drawing.Point(69, 89)
        Me.Panel属性移動.Name = "Panel属性移動"
        Me.Panel属性移動.Size = New System.Drawing.Size(210, 103)
        Me.Panel属性移動.TabIndex = 22
        Me.Panel属性移動.Visible = False
        '
        'Labelオフセット
        '
        Me.Labelオフセット.AutoSize = True
        Me.Labelオフセット.BackColor = System.Drawing.Color.Teal
        Me.Labelオフセット.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labelオフセット.ForeColor = System.Drawing.Color.White
        Me.Labelオフセット.Location = New System.Drawing.Point(126, 8)
        Me.Labelオフセット.Name = "Labelオフセット"
        Me.Labelオフセット.Size = New System.Drawing.Size(65, 12)
        Me.Labelオフセット.TabIndex = 24
        Me.Labelオフセット.Text = "オフセット"
        '
        'Text属性移動座標Ｙ
        '
        Me.Text属性移動座標Ｙ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text属性移動座標Ｙ.Location = New System.Drawing.Point(62, 50)
        Me.Text属性移動座標Ｙ.Name = "Text属性移動座標Ｙ"
        Me.Text属性移動座標Ｙ.Size = New System.Drawing.Size(60, 19)
        Me.Text属性移動座標Ｙ.TabIndex = 23
        Me.Text属性移動座標Ｙ.Tag = "92"
        '
        'Text属性移動座標Ｘ
        '
        Me.Text属性移動座標Ｘ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text属性移動座標Ｘ.Location = New System.Drawing.Point(62, 27)
        Me.Text属性移動座標Ｘ.Name = "Text属性移動座標Ｘ"
        Me.Text属性移動座標Ｘ.Size = New System.Drawing.Size(60, 19)
        Me.Text属性移動座標Ｘ.TabIndex = 22
        Me.Text属性移動座標Ｘ.Tag = "91"
        '
        'Label座標
        '
        Me.Label座標.AutoSize = True
        Me.Label座標.BackColor = System.Drawing.Color.Teal
        Me.Label座標.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label座標.ForeColor = System.Drawing.Color.White
        Me.Label座標.Location = New System.Drawing.Point(80, 8)
        Me.Label座標.Name = "Label座標"
        Me.Label座標.Size = New System.Drawing.Size(29, 12)
        Me.Label座標.TabIndex = 21
        Me.Label座標.Text = "座標"
        '
        'LabelＹ方向
        '
        Me.LabelＹ方向.AutoSize = True
        Me.LabelＹ方向.BackColor = System.Drawing.Color.Teal
        Me.LabelＹ方向.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＹ方向.ForeColor = System.Drawing.Color.White
        Me.LabelＹ方向.Location = New System.Drawing.Point(12, 53)
        Me.LabelＹ方向.Name = "LabelＹ方向"
        Me.LabelＹ方向.Size = New System.Drawing.Size(41, 12)
        Me.LabelＹ方向.TabIndex = 18
        Me.LabelＹ方向.Text = "Ｙ方向"
        '
        'LabelＸ方向
        '
        Me.LabelＸ方向.AutoSize = True
        Me.LabelＸ方向.BackColor = System.Drawing.Color.Teal
        Me.LabelＸ方向.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＸ方向.ForeColor = System.Drawing.Color.White
        Me.LabelＸ方向.Location = New System.Drawing.Point(12, 30)
        Me.LabelＸ方向.Name = "LabelＸ方向"
        Me.LabelＸ方向.Size = New System.Drawing.Size(41, 12)
        Me.LabelＸ方向.TabIndex = 17
        Me.LabelＸ方向.Text = "Ｘ方向"
        '
        'Text属性移動Ｙ
        '
        Me.Text属性移動Ｙ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text属性移動Ｙ.Location = New System.Drawing.Point(126, 50)
        Me.Text属性移動Ｙ.Name = "Text属性移動Ｙ"
        Me.Text属性移動Ｙ.Size = New System.Drawing.Size(53, 19)
        Me.Text属性移動Ｙ.TabIndex = 6
        Me.Text属性移動Ｙ.Tag = "94"
        '
        'Text属性移動Ｘ
        '
        Me.Text属性移動Ｘ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text属性移動Ｘ.Location = New System.Drawing.Point(126, 27)
        Me.Text属性移動Ｘ.Name = "Text属性移動Ｘ"
        Me.Text属性移動Ｘ.Size = New System.Drawing.Size(53, 19)
        Me.Text属性移動Ｘ.TabIndex = 5
        Me.Text属性移動Ｘ.Tag = "93"
        '
        'Button属性移動設定
        '
        Me.Button属性移動設定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button属性移動設定.Location = New System.Drawing.Point(65, 73)
        Me.Button属性移動設定.Name = "Button属性移動設定"
        Me.Button属性移動設定.Size = New System.Drawing.Size(77, 20)
        Me.Button属性移動設定.TabIndex = 16
        Me.Button属性移動設定.Text = "設　定"
        Me.Button属性移動設定.UseVisualStyleBackColor = True
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.BackColor = System.Drawing.Color.Teal
        Me.Label98.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.White
        Me.Label98.Location = New System.Drawing.Point(182, 53)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(17, 12)
        Me.Label98.TabIndex = 15
        Me.Label98.Text = "mm"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.BackColor = System.Drawing.Color.Teal
        Me.Label97.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label97.ForeColor = System.Drawing.Color.White
        Me.Label97.Location = New System.Drawing.Point(182, 30)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(17, 12)
        Me.Label97.TabIndex = 14
        Me.Label97.Text = "mm"
        '
        'Panel進捗
        '
        Me.Panel進捗.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel進捗.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel進捗.Controls.Add(Me.ProgressBar進捗)
        Me.Panel進捗.Controls.Add(Me.Label進捗)
        Me.Panel進捗.Location = New System.Drawing.Point(159, 645)
        Me.Panel進捗.Name = "Panel進捗"
        Me.Panel進捗.Size = New System.Drawing.Size(249, 61)
        Me.Panel進捗.TabIndex = 24
        Me.Panel進捗.Visible = False
        '
        'ProgressBar進捗
        '
        Me.ProgressBar進捗.Location = New System.Drawing.Point(15, 31)
        Me.ProgressBar進捗.Name = "ProgressBar進捗"
        Me.ProgressBar進捗.Size = New System.Drawing.Size(217, 16)
        Me.ProgressBar進捗.TabIndex = 5
        '
        'Label進捗
        '
        Me.Label進捗.AutoSize = True
        Me.Label進捗.BackColor = System.Drawing.Color.Transparent
        Me.Label進捗.Location = New System.Drawing.Point(15, 12)
        Me.Label進捗.Name = "Label進捗"
        Me.Label進捗.Size = New System.Drawing.Size(53, 12)
        Me.Label進捗.TabIndex = 4
        Me.Label進捗.Text = "進捗状況"
        '
        'Group特壁倍率
        '
        Me.Group特壁倍率.BackColor = System.Drawing.SystemColors.Control
        Me.Group特壁倍率.Controls.Add(Me.Text特壁倍率)
        Me.Group特壁倍率.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Group特壁倍率.ForeColor = System.Drawing.Color.Black
        Me.Group特壁倍率.Location = New System.Drawing.Point(12, 328)
        Me.Group特壁倍率.Name = "Group特壁倍率"
        Me.Group特壁倍率.Size = New System.Drawing.Size(55, 39)
        Me.Group特壁倍率.TabIndex = 25
        Me.Group特壁倍率.TabStop = False
        Me.Group特壁倍率.Text = "壁倍率"
        Me.Group特壁倍率.Visible = False
    End Sub
End Class
