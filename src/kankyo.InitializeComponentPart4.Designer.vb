Imports System
Partial Class kankyo
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.Check仕様１有56.Size = New System.Drawing.Size(30, 22)
        Me.Check仕様１有56.TabIndex = 58
        Me.Check仕様１有56.Tag = "5"
        Me.Check仕様１有56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check仕様１有56.UseVisualStyleBackColor = True
        '
        'Check仕様１有47
        '
        Me.Check仕様１有47.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check仕様１有47.Location = New System.Drawing.Point(528, 231)
        Me.Check仕様１有47.Name = "Check仕様１有47"
        Me.Check仕様１有47.Size = New System.Drawing.Size(30, 22)
        Me.Check仕様１有47.TabIndex = 57
        Me.Check仕様１有47.Tag = "4"
        Me.Check仕様１有47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check仕様１有47.UseVisualStyleBackColor = True
        '
        'Check仕様１有37
        '
        Me.Check仕様１有37.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check仕様１有37.Location = New System.Drawing.Point(528, 206)
        Me.Check仕様１有37.Name = "Check仕様１有37"
        Me.Check仕様１有37.Size = New System.Drawing.Size(30, 22)
        Me.Check仕様１有37.TabIndex = 56
        Me.Check仕様１有37.Tag = "3"
        Me.Check仕様１有37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check仕様１有37.UseVisualStyleBackColor = True
        '
        'Check仕様１有28
        '
        Me.Check仕様１有28.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check仕様１有28.Location = New System.Drawing.Point(528, 181)
        Me.Check仕様１有28.Name = "Check仕様１有28"
        Me.Check仕様１有28.Size = New System.Drawing.Size(30, 22)
        Me.Check仕様１有28.TabIndex = 55
        Me.Check仕様１有28.Tag = "2"
        Me.Check仕様１有28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check仕様１有28.UseVisualStyleBackColor = True
        '
        'Check仕様１有18
        '
        Me.Check仕様１有18.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check仕様１有18.Location = New System.Drawing.Point(528, 157)
        Me.Check仕様１有18.Name = "Check仕様１有18"
        Me.Check仕様１有18.Size = New System.Drawing.Size(30, 22)
        Me.Check仕様１有18.TabIndex = 54
        Me.Check仕様１有18.Tag = "1"
        Me.Check仕様１有18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check仕様１有18.UseVisualStyleBackColor = True
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(127, 286)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(35, 12)
        Me.Label76.TabIndex = 53
        Me.Label76.Tag = ""
        Me.Label76.Text = "N*5.3"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(127, 261)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(29, 12)
        Me.Label75.TabIndex = 52
        Me.Label75.Tag = ""
        Me.Label75.Text = "30.0"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(127, 236)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(29, 12)
        Me.Label74.TabIndex = 51
        Me.Label74.Tag = ""
        Me.Label74.Text = "25.0"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(127, 211)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(29, 12)
        Me.Label73.TabIndex = 50
        Me.Label73.Tag = ""
        Me.Label73.Text = "20.0"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(127, 186)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(29, 12)
        Me.Label72.TabIndex = 49
        Me.Label72.Tag = ""
        Me.Label72.Text = "15.0"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(127, 162)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(29, 12)
        Me.Label71.TabIndex = 48
        Me.Label71.Tag = ""
        Me.Label71.Text = "10.0"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(132, 137)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(23, 12)
        Me.Label70.TabIndex = 47
        Me.Label70.Tag = ""
        Me.Label70.Text = "8.5"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(132, 112)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(23, 12)
        Me.Label69.TabIndex = 46
        Me.Label69.Tag = ""
        Me.Label69.Text = "7.5"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(132, 87)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(23, 12)
        Me.Label68.TabIndex = 45
        Me.Label68.Tag = ""
        Me.Label68.Text = "5.1"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(132, 62)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(23, 12)
        Me.Label67.TabIndex = 44
        Me.Label67.Tag = ""
        Me.Label67.Text = "3.4"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(132, 37)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(41, 12)
        Me.Label66.TabIndex = 43
        Me.Label66.Tag = ""
        Me.Label66.Text = "0.0 kN"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(8, 286)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(41, 12)
        Me.Label65.TabIndex = 42
        Me.Label65.Tag = ""
        Me.Label65.Text = "5.6 超"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(83, 286)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(23, 12)
        Me.Label64.TabIndex = 41
        Me.Label64.Tag = ""
        Me.Label64.Text = "???"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(80, 261)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(29, 12)
        Me.Label63.TabIndex = 40
        Me.Label63.Tag = ""
        Me.Label63.Text = "(ぬ)"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(80, 236)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(29, 12)
        Me.Label62.TabIndex = 39
        Me.Label62.Tag = ""
        Me.Label62.Text = "(り)"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(80, 211)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(29, 12)
        Me.Label61.TabIndex = 38
        Me.Label61.Tag = ""
        Me.Label61.Text = "(ち)"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(80, 186)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(29, 12)
        Me.Label60.TabIndex = 37
        Me.Label60.Tag = ""
        Me.Label60.Text = "(と)"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(80, 162)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(29, 12)
        Me.Label59.TabIndex = 36
        Me.Label59.Tag = ""
        Me.Label59.Text = "(へ)"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(80, 137)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(29, 12)
        Me.Label58.TabIndex = 35
        Me.Label58.Tag = ""
        Me.Label58.Text = "(ほ)"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(80, 112)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(29, 12)
        Me.Label57.TabIndex = 34
        Me.Label57.Tag = ""
        Me.Label57.Text = "(に)"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(80, 87)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(29, 12)
        Me.Label56.TabIndex = 33
        Me.Label56.Tag = ""
        Me.Label56.Text = "(は)"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(80, 62)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(29, 12)
        Me.Label55.TabIndex = 32
        Me.Label55.Tag = ""
        Me.Label55.Text = "(ろ)"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(80, 37)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(29, 12)
        Me.Label54.TabIndex = 31
        Me.Label54.Tag = ""
        Me.Label54.Text = "(い)"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(8, 37)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(53, 12)
        Me.Label53.TabIndex = 30
        Me.Label53.Tag = ""
        Me.Label53.Text = "0.0 以下"
        '
        'Text仕様１金物１１
        '
        Me.Text仕様１金物１１.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様１金物１１.Location = New System.Drawing.Point(179, 283)
        Me.Text仕様１金物１１.Name = "Text仕様１金物１１"
        Me.Text仕様１金物１１.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様１金物１１.TabIndex = 28
        '
        'Text仕様１金物１０
        '
        Me.Text仕様１金物１０.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様１金物１０.Location = New System.Drawing.Point(179, 258)
        Me.Text仕様１金物１０.Name = "Text仕様１金物１０"
        Me.Text仕様１金物１０.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様１金物１０.TabIndex = 27
        '
        'Text仕様１金物９
        '
        Me.Text仕様１金物９.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様１金物９.Location = New System.Drawing.Point(179, 233)
        Me.Text仕様１金物９.Name = "Text仕様１金物９"
        Me.Text仕様１金物９.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様１金物９.TabIndex = 26
        '
        'Text仕様１金物８
        '
        Me.Text仕様１金物８.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様１金物８.Location = New System.Drawing.Point(179, 208)
        Me.Text仕様１金物８.Name = "Text仕様１金物８"
        Me.Text仕様１金物８.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様１金物８.TabIndex = 25
        '
        'Text仕様１金物７
        '
        Me.Text仕様１金物７.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様１金物７.Location = New System.Drawing.Point(179, 183)
        Me.Text仕様１金物７.Name = "Text仕様１金物７"
        Me.Text仕様１金物７.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様１金物７.TabIndex = 24
        '
        'Text仕様１金物６
        '
        Me.Text仕様１金物６.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様１金物６.Location = New System.Drawing.Point(179, 159)
        Me.Text仕様１金物６.Name = "Text仕様１金物６"
        Me.Text仕様１金物６.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様１金物６.TabIndex = 23
        '
        'Text仕様１金物５
        '
        Me.Text仕様１金物５.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様１金物５.Location = New System.Drawing.Point(179, 134)
        Me.Text仕様１金物５.Name = "Text仕様１金物５"
        Me.Text仕様１金物５.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様１金物５.TabIndex = 22
        '
        'Text仕様１金物４
        '
        Me.Text仕様１金物４.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様１金物４.Location = New System.Drawing.Point(179, 109)
        Me.Text仕様１金物４.Name = "Text仕様１金物４"
        Me.Text仕様１金物４.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様１金物４.TabIndex = 21
        '
        'Text仕様１金物３
        '
        Me.Text仕様１金物３.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様１金物３.Location = New System.Drawing.Point(179, 84)
        Me.Text仕様１金物３.Name = "Text仕様１金物３"
        Me.Text仕様１金物３.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様１金物３.TabIndex = 20
        '
        'Text仕様１金物２
        '
        Me.Text仕様１金物２.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様１金物２.Location = New System.Drawing.Point(179, 59)
        Me.Text仕様１金物２.Name = "Text仕様１金物２"
        Me.Text仕様１金物２.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様１金物２.TabIndex = 19
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(115, 16)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(53, 12)
        Me.Label52.TabIndex = 18
        Me.Label52.Text = "必要耐力"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(180, 16)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(41, 12)
        Me.Label51.TabIndex = 17
        Me.Label51.Text = "金物等"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(80, 16)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(29, 12)
        Me.Label50.TabIndex = 16
        Me.Label50.Text = "表三"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(20, 16)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(29, 12)
        Me.Label49.TabIndex = 15
        Me.Label49.Text = "Ｎ値"
        '
        'Text仕様１金物１
        '
        Me.Text仕様１金物１.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様１金物１.Location = New System.Drawing.Point(179, 34)
        Me.Text仕様１金物１.Name = "Text仕様１金物１"
        Me.Text仕様１金物１.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様１金物１.TabIndex = 2
        '
        'TabPage10
        '
        Me.TabPage10.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage10.Controls.Add(Me.GroupBox73)
        Me.TabPage10.Controls.Add(Me.GroupBox72)
        Me.TabPage10.Location = New System.Drawing.Point(4, 38)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(566, 381)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "HASP確認"
        '
        'GroupBox73
        '
        Me.GroupBox73.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox73.Controls.Add(Me.CheckＨＡＳＰ起動同時終了)
        Me.GroupBox73.ForeColor = System.Drawing.Color.Black
        Me.GroupBox73.Location = New System.Drawing.Point(10, 103)
        Me.GroupBox73.Name = "GroupBox73"
        Me.GroupBox73.Size = New System.Drawing.Size(548, 63)
        Me.GroupBox73.TabIndex = 1
        Me.GroupBox73.TabStop = False
        Me.GroupBox73.Text = "ハードプロテクト版終了時"
        '
        'CheckＨＡＳＰ起動同時終了
        '
        Me.CheckＨＡＳＰ起動同時終了.AutoSize = True
        Me.CheckＨＡＳＰ起動同時終了.Location = New System.Drawing.Point(107, 25)
        Me.CheckＨＡＳＰ起動同時終了.Name = "CheckＨＡＳＰ起動同時終了"
        Me.CheckＨＡＳＰ起動同時終了.Size = New System.Drawing.Size(324, 16)
        Me.CheckＨＡＳＰ起動同時終了.TabIndex = 0
        Me.CheckＨＡＳＰ起動同時終了.Text = "「耐震ＣｈｅｃｋⅢ　ＨＡＳＰ起動」も同時に終了する"
        Me.CheckＨＡＳＰ起動同時終了.UseVisualStyleBackColor = True
        '
        'GroupBox72
        '
        Me.GroupBox72.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox72.Controls.Add(Me.RadioＨＡＳＰ確認３)
        Me.GroupBox72.Controls.Add(Me.RadioＨＡＳＰ確認２)
        Me.GroupBox72.Controls.Add(Me.RadioＨＡＳＰ確認１)
        Me.GroupBox72.ForeColor = System.Drawing.Color.Black
        Me.GroupBox72.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox72.Name = "GroupBox72"
        Me.GroupBox72.Size = New System.Drawing.Size(548, 87)
        Me.GroupBox72.TabIndex = 0
        Me.GroupBox72.TabStop = False
        Me.GroupBox72.Text = "ＨＡＳＰ確認方法"
        '
        'RadioＨＡＳＰ確認３
        '
        Me.RadioＨＡＳＰ確認３.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioＨＡＳＰ確認３.BackColor = System.Drawing.SystemColors.Control
        Me.RadioＨＡＳＰ確認３.Location = New System.Drawing.Point(282, 20)
        Me.RadioＨＡＳＰ確認３.Name = "RadioＨＡＳＰ確認３"
        Me.RadioＨＡＳＰ確認３.Size = New System.Drawing.Size(150, 22)
        Me.RadioＨＡＳＰ確認３.TabIndex = 17
        Me.RadioＨＡＳＰ確認３.TabStop = True
        Me.RadioＨＡＳＰ確認３.Tag = "3"
        Me.RadioＨＡＳＰ確認３.Text = "確認方法３"
        Me.RadioＨＡＳＰ確認３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioＨＡＳＰ確認３.UseVisualStyleBackColor = False
        '
        'RadioＨＡＳＰ確認２
        '
        Me.RadioＨＡＳＰ確認２.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioＨＡＳＰ確認２.BackColor = System.Drawing.SystemColors.Control
        Me.RadioＨＡＳＰ確認２.Location = New System.Drawing.Point(107, 50)
        Me.RadioＨＡＳＰ確認２.Name = "RadioＨＡＳＰ確認２"
        Me.RadioＨＡＳＰ確認２.Size = New System.Drawing.Size(150, 22)
        Me.RadioＨＡＳＰ確認２.TabIndex = 16
        Me.RadioＨＡＳＰ確認２.TabStop = True
        Me.RadioＨＡＳＰ確認２.Tag = "2"
        Me.RadioＨＡＳＰ確認２.Text = "確認方法２"
        Me.RadioＨＡＳＰ確認２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioＨＡＳＰ確認２.UseVisualStyleBackColor = False
        '
        'RadioＨＡＳＰ確認１
        '
        Me.RadioＨＡＳＰ確認１.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioＨＡＳＰ確認１.BackColor = System.Drawing.SystemColors.Control
        Me.RadioＨＡＳＰ確認１.Location = New System.Drawing.Point(107, 20)
        Me.RadioＨＡＳＰ確認１.Name = "RadioＨＡＳＰ確認１"
        Me.RadioＨＡＳＰ確認１.Size = New System.Drawing.Size(150, 22)
        Me.RadioＨＡＳＰ確認１.TabIndex = 15
        Me.RadioＨＡＳＰ確認１.TabStop = True
        Me.RadioＨＡＳＰ確認１.Tag = "1"
        Me.RadioＨＡＳＰ確認１.Text = "確認方法１"
        Me.RadioＨＡＳＰ確認１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioＨＡＳＰ確認１.UseVisualStyleBackColor = False
        '
        'Button設定
        '
        Me.Button設定.Location = New System.Drawing.Point(121, 428)
        Me.Button設定.Name = "Button設定"
        Me.Button設定.Size = New System.Drawing.Size(132, 23)
        Me.Button設定.TabIndex = 1
        Me.Button設定.Text = "設　　定"
        Me.Button設定.UseVisualStyleBackColor = True
        '
        'Buttonキャンセル
        '
        Me.Buttonキャンセル.Location = New System.Drawing.Point(323, 428)
        Me.Buttonキャンセル.Name = "Buttonキャンセル"
        Me.Buttonキャンセル.Size = New System.Drawing.Size(123, 23)
        Me.Buttonキャンセル.TabIndex = 2
        Me.Buttonキャンセル.Text = "キャンセル"
        Me.Buttonキャンセル.UseVisualStyleBackColor = True
        '
        'GroupBox75
        '
        Me.GroupBox75.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox75.Controls.Add(Me.Label２階11)
        Me.GroupBox75.Controls.Add(Me.Label２階10)
        Me.GroupBox75.Controls.Add(Me.Label２階9)
        Me.GroupBox75.Controls.Add(Me.Label２階8)
        Me.GroupBox75.Controls.Add(Me.Label２階7)
        Me.GroupBox75.Controls.Add(Me.Label２階6)
        Me.GroupBox75.Controls.Add(Me.Label２階5)
        Me.GroupBox75.Controls.Add(Me.Label２階4)
        Me.GroupBox75.Controls.Add(Me.Label２階3)
        Me.GroupBox75.Controls.Add(Me.Label２階2)
        Me.GroupBox75.Controls.Add(Me.Label１階11)
        Me.GroupBox75.Controls.Add(Me.Label１階10)
        Me.GroupBox75.Controls.Add(Me.Label１階9)
        Me.GroupBox75.Controls.Add(Me.Label１階8)
        Me.GroupBox75.Controls.Add(Me.Label１階7)
        Me.GroupBox75.Controls.Add(Me.Label１階6)
        Me.GroupBox75.Controls.Add(Me.Label１階5)
        Me.GroupBox75.Controls.Add(Me.Label１階4)
        Me.GroupBox75.Controls.Add(Me.Label１階3)
        Me.GroupBox75.Controls.Add(Me.Label１階2)
        Me.GroupBox75.Controls.Add(Me.Label金物11)
        Me.GroupBox75.Controls.Add(Me.Label金物10)
        Me.GroupBox75.Controls.Add(Me.Label金物9)
        Me.GroupBox75.Controls.Add(Me.Label金物8)
        Me.GroupBox75.Controls.Add(Me.Label金物7)
        Me.GroupBox75.Controls.Add(Me.Label金物6)
        Me.GroupBox75.Controls.Add(Me.Label金物5)
        Me.GroupBox75.Controls.Add(Me.Label金物4)
        Me.GroupBox75.Controls.Add(Me.Label金物3)
        Me.GroupBox75.Controls.Add(Me.Label金物2)
        Me.GroupBox75.Controls.Add(Me.Label符号11)
        Me.GroupBox75.Controls.Add(Me.Label符号10)
        Me.GroupBox75.Controls.Add(Me.Label符号9)
        Me.GroupBox75.Controls.Add(Me.Label符号8)
        Me.GroupBox75.Controls.Add(Me.Label符号7)
        Me.GroupBox75.Controls.Add(Me.Label符号6)
        Me.GroupBox75.Controls.Add(Me.Label符号5)
        Me.GroupBox75.Controls.Add(Me.Label符号4)
        Me.GroupBox75.Controls.Add(Me.Label符号3)
        Me.GroupBox75.Controls.Add(Me.Label符号2)
        Me.GroupBox75.Controls.Add(Me.Label２階1)
        Me.GroupBox75.Controls.Add(Me.Label１階1)
        Me.GroupBox75.Controls.Add(Me.Label金物1)
        Me.GroupBox75.Controls.Add(Me.Label符号1)
        Me.GroupBox75.Controls.Add(Me.Label152)
        Me.GroupBox75.Controls.Add(Me.Label151)
        Me.GroupBox75.Controls.Add(Me.Label150)
        Me.GroupBox75.Controls.Add(Me.Label149)
        Me.GroupBox75.Controls.Add(Me.Label148)
        Me.GroupBox75.Controls.Add(Me.Label147)
        Me.GroupBox75.Controls.Add(Me.Label146)
        Me.GroupBox75.Controls.Add(Me.Label145)
        Me.GroupBox75.Controls.Add(Me.Label144)
        Me.GroupBox75.Controls.Add(Me.Label143)
        Me.GroupBox75.Controls.Add(Me.Label142)
        Me.GroupBox75.Controls.Add(Me.Label141)
        Me.GroupBox75.Controls.Add(Me.Label140)
        Me.GroupBox75.Controls.Add(Me.Label139)
        Me.GroupBox75.Controls.Add(Me.Label138)
        Me.GroupBox75.Controls.Add(Me.Label137)
        Me.GroupBox75.Controls.Add(Me.Label136)
        Me.GroupBox75.Controls.Add(Me.Label135)
        Me.GroupBox75.Controls.Add(Me.Label134)
        Me.GroupBox75.Controls.Add(Me.Label133)
        Me.GroupBox75.Controls.Add(Me.Label132)
        Me.GroupBox75.Controls.Add(Me.Label131)
        Me.GroupBox75.Controls.Add(Me.Label130)
        Me.GroupBox75.Controls.Add(Me.Label129)
        Me.GroupBox75.Controls.Add(Me.Label128)
        Me.GroupBox75.Controls.Add(Me.Label127)
        Me.GroupBox75.Controls.Add(Me.Label126)
        Me.GroupBox75.Controls.Add(Me.Label125)
        Me.GroupBox75.ForeColor = System.Drawing.Color.Black
        Me.GroupBox75.Location = New System.Drawing.Point(7, 463)
        Me.GroupBox75.Name = "GroupBox75"
        Me.GroupBox75.Size = New System.Drawing.Size(560, 261)
        Me.GroupBox75.TabIndex = 3
        Me.GroupBox75.TabStop = False
        '
        'Label２階11
        '
        Me.Label２階11.BackColor = System.Drawing.Color.White
        Me.Label２階11.Location = New System.Drawing.Point(514, 236)
        Me.Label２階11.Name = "Label２階11"
        Me.Label２階11.Size = New System.Drawing.Size(40, 12)
        Me.Label２階11.TabIndex = 79
        Me.Label２階11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label２階10
        '
        Me.Label２階10.BackColor = System.Drawing.Color.White
        Me.Label２階10.Location = New System.Drawing.Point(514, 216)
        Me.Label２階10.Name = "Label２階10"
        Me.Label２階10.Size = New System.Drawing.Size(40, 12)
        Me.Label２階10.TabIndex = 78
        Me.Label２階10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label２階9
        '
        Me.Label２階9.BackColor = System.Drawing.Color.White
        Me.Label２階9.Location = New System.Drawing.Point(514, 196)
        Me.Label２階9.Name = "Label２階9"
        Me.Label２階9.Size = New System.Drawing.Size(40, 12)
        Me.Label２階9.TabIndex = 77
        Me.Label２階9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label２階8
        '
        Me.Label２階8.BackColor = System.Drawing.Color.White
        Me.Label２階8.Location = New System.Drawing.Point(514, 176)
        Me.Label２階8.Name = "Label２階8"
        Me.Label２階8.Size = New System.Drawing.Size(40, 12)
        Me.Label２階8.TabIndex = 76
        Me.Label２階8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label２階7
        '
        Me.Label２階7.BackColor = System.Drawing.Color.White
        Me.Label２階7.Location = New System.Drawing.Point(514, 157)
        Me.Label２階7.Name = "Label２階7"
        Me.Label２階7.Size = New System.Drawing.Size(40, 12)
        Me.Label２階7.TabIndex = 75
        Me.Label２階7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label２階6
        '
        Me.Label２階6.BackColor = System.Drawing.Color.White
        Me.Label２階6.Location = New System.Drawing.Point(514, 136)
        Me.Label２階6.Name = "Label２階6"
        Me.Label２階6.Size = New System.Drawing.Size(40, 12)
        Me.Label２階6.TabIndex = 74
        Me.Label２階6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label２階5
        '
        Me.Label２階5.BackColor = System.Drawing.Color.White
        Me.Label２階5.Location = New System.Drawing.Point(514, 116)
        Me.Label２階5.Name = "Label２階5"
        Me.Label２階5.Size = New System.Drawing.Size(40, 12)
        Me.Label２階5.TabIndex = 73
        Me.Label２階5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label２階4
        '
        Me.Label２階4.BackColor = System.Drawing.Color.White
        Me.Label２階4.Location = New System.Drawing.Point(514, 96)
        Me.Label２階4.Name = "Label２階4"
        Me.Label２階4.Size = New System.Drawing.Size(40, 12)
        Me.Label２階4.TabIndex = 72
        Me.Label２階4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label２階3
        '
        Me.Label２階3.BackColor = System.Drawing.Color.White
        Me.Label２階3.Location = New System.Drawing.Point(514, 76)
        Me.Label２階3.Name = "Label２階3"
        Me.Label２階3.Size = New System.Drawing.Size(40, 12)
        Me.Label２階3.TabIndex = 71
        Me.Label２階3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label２階2
        '
        Me.Label２階2.BackColor = System.Drawing.Color.White
        Me.Label２階2.Location = New System.Drawing.Point(514, 56)
        Me.Label２階2.Name = "Label２階2"
        Me.Label２階2.Size = New System.Drawing.Size(40, 12)
        Me.Label２階2.TabIndex = 70
        Me.Label２階2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label１階11
        '
        Me.Label１階11.BackColor = System.Drawing.Color.White
        Me.Label１階11.Location = New System.Drawing.Point(468, 236)
        Me.Label１階11.Name = "Label１階11"
        Me.Label１階11.Size = New System.Drawing.Size(40, 12)
        Me.Label１階11.TabIndex = 69
        Me.Label１階11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label１階10
        '
        Me.Label１階10.BackColor = System.Drawing.Color.White
        Me.Label１階10.Location = New System.Drawing.Point(468, 216)
        Me.Label１階10.Name = "Label１階10"
        Me.Label１階10.Size = New System.Drawing.Size(40, 12)
        Me.Label１階10.TabIndex = 68
        Me.Label１階10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label１階9
        '
        Me.Label１階9.BackColor = System.Drawing.Color.White
        Me.Label１階9.Location = New System.Drawing.Point(468, 196)
        Me.Label１階9.Name = "Label１階9"
        Me.Label１階9.Size = New System.Drawing.Size(40, 12)
        Me.Label１階9.TabIndex = 67
        Me.Label１階9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label１階8
        '
        Me.Label１階8.BackColor = System.Drawing.Color.White
        Me.Label１階8.Location = New System.Drawing.Point(468, 176)
        Me.Label１階8.Name = "Label１階8"
        Me.Label１階8.Size = New System.Drawing.Size(40, 12)
        Me.Label１階8.TabIndex = 66
        Me.Label１階8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label１階7
        '
        Me.Label１階7.BackColor = System.Drawing.Color.White
        Me.Label１階7.Location = New System.Drawing.Point(468, 156)
        Me.Label１階7.Name = "Label１階7"
        Me.Label１階7.Size = New System.Drawing.Size(40, 12)
        Me.Label１階7.TabIndex = 65
        Me.Label１階7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label１階6
        '
        Me.Label１階6.BackColor = System.Drawing.Color.White
        Me.Label１階6.Location = New System.Drawing.Point(468, 136)
        Me.Label１階6.Name = "Label１階6"
        Me.Label１階6.Size = New System.Drawing.Size(40, 12)
        Me.Label１階6.TabIndex = 64
        Me.Label１階6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label１階5
        '
        Me.Label１階5.BackColor = System.Drawing.Color.White
        Me.Label１階5.Location = New System.Drawing.Point(468, 116)
        Me.Label１階5.Name = "Label１階5"
        Me.Label１階5.Size = New System.Drawing.Size(40, 12)
        Me.Label１階5.TabIndex = 63
        Me.Label１階5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label１階4
        '
        Me.Label１階4.BackColor = System.Drawing.Color.White
        Me.Label１階4.Location = New System.Drawing.Point(468, 96)
        Me.Label１階4.Name = "Label１階4"
        Me.Label１階4.Size = New System.Drawing.Size(40, 12)
        Me.Label１階4.TabIndex = 62
        Me.Label１階4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label１階3
        '
        Me.Label１階3.BackColor = System.Drawing.Color.White
        Me.Label１階3.Location = New System.Drawing.Point(468, 76)
        Me.Label１階3.Name = "Label１階3"
        Me.Label１階3.Size = New System.Drawing.Size(40, 12)
        Me.Label１階3.TabIndex = 61
        Me.Label１階3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label１階2
        '
        Me.Label１階2.BackColor = System.Drawing.Color.White
        Me.Label１階2.Location = New System.Drawing.Point(468, 56)
        Me.Label１階2.Name = "Label１階2"
        Me.Label１階2.Size = New System.Drawing.Size(40, 12)
        Me.Label１階2.TabIndex = 60
        Me.Label１階2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label金物11
        '
        Me.Label金物11.BackColor = System.Drawing.Color.White
        Me.Label金物11.Location = New System.Drawing.Point(152, 236)
        Me.Label金物11.Name = "Label金物11"
        Me.Label金物11.Size = New System.Drawing.Size(310, 12)
        Me.Label金物11.TabIndex = 59
        Me.Label金物11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label金物10
        '
        Me.Label金物10.BackColor = System.Drawing.Color.White
        Me.Label金物10.Location = New System.Drawing.Point(152, 216)
        Me.Label金物10.Name = "Label金物10"
        Me.Label金物10.Size = New System.Drawing.Size(310, 12)
        Me.Label金物10.TabIndex = 58
        Me.Label金物10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label金物9
        '
        Me.Label金物9.BackColor = System.Drawing.Color.White
        Me.Label金物9.Location = New System.Drawing.Point(152, 196)
        Me.Label金物9.Name = "Label金物9"
        Me.Label金物9.Size = New System.Drawing.Size(310, 12)
        Me.Label金物9.TabIndex = 57
        Me.Label金物9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label金物8
        '
        Me.Label金物8.BackColor = System.Drawing.Color.White
        Me.Label金物8.Location = New System.Drawing.Point(152, 176)
        Me.Label金物8.Name = "Label金物8"
        Me.Label金物8.Size = New System.Drawing.Size(310, 12)
        Me.Label金物8.TabIndex = 56
        Me.Label金物8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label金物7
        '
        Me.Label金物7.BackColor = System.Drawing.Color.White
        Me.Label金物7.Location = New System.Drawing.Point(152, 156)
        Me.Label金物7.Name = "Label金物7"
        Me.Label金物7.Size = New System.Drawing.Size(310, 12)
        Me.Label金物7.TabIndex = 55
        Me.Label金物7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label金物6
        '
        Me.Label金物6.BackColor = System.Drawing.Color.White
        Me.Label金物6.Location = New System.Drawing.Point(152, 136)
        Me.Label金物6.Name = "Label金物6"
        Me.Label金物6.Size = New System.Drawing.Size(310, 12)
        Me.Label金物6.TabIndex = 54
        Me.Label金物6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label金物5
        '
        Me.Label金物5.BackColor = System.Drawing.Color.White
        Me.Label金物5.Location = New System.Drawing.Point(152, 116)
        Me.Label金物5.Name = "Label金物5"
        Me.Label金物5.Size = New System.Drawing.Size(310, 12)
        Me.Label金物5.TabIndex = 53
        Me.Label金物5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label金物4
        '
        Me.Label金物4.BackColor = System.Drawing.Color.White
        Me.Label金物4.Location = New System.Drawing.Point(152, 96)
        Me.Label金物4.Name = "Label金物4"
        Me.Label金物4.Size = New System.Drawing.Size(310, 12)
        Me.Label金物4.TabIndex = 52
        Me.Label金物4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label金物3
        '
        Me.Label金物3.BackColor = System.Drawing.Color.White
        Me.Label金物3.Location = New System.Drawing.Point(152, 76)
        Me.Label金物3.Name = "Label金物3"
        Me.Label金物3.Size = New System.Drawing.Size(310, 12)
        Me.Label金物3.TabIndex = 51
        Me.Label金物3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label金物2
        '
        Me.Label金物2.BackColor = System.Drawing.Color.White
        Me.Label金物2.Location = New System.Drawing.Point(152, 56)
        Me.Label金物2.Name = "Label金物2"
        Me.Label金物2.Size = New System.Drawing.Size(310, 12)
        Me.Label金物2.TabIndex = 50
        Me.Label金物2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label符号11
        '
        Me.Label符号11.BackColor = System.Drawing.Color.White
        Me.Label符号11.Location = New System.Drawing.Point(65, 236)
        Me.Label符号11.Name = "Label符号11"
        Me.Label符号11.Size = New System.Drawing.Size(40, 12)
        Me.Label符号11.TabIndex = 49
        Me.Label符号11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label符号10
        '
        Me.Label符号10.BackColor = System.Drawing.Color.White
        Me.Label符号10.Location = New System.Drawing.Point(65, 216)
        Me.Label符号10.Name = "Label符号10"
        Me.Label符号10.Size = New System.Drawing.Size(40, 12)
        Me.Label符号10.TabIndex = 48
        Me.Label符号10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label符号9
        '
        Me.Label符号9.BackColor = System.Drawing.Color.White
        Me.Label符号9.Location = New System.Drawing.Point(65, 196)
        Me.Label符号9.Name = "Label符号9"
        Me.Label符号9.Size = New System.Drawing.Size(40, 12)
        Me.Label符号9.TabIndex = 47
        Me.Label符号9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label符号8
        '
        Me.Label符号8.BackColor = System.Drawing.Color.White
        Me.Label符号8.Location = New System.Drawing.Point(65, 176)
        Me.Label符号8.Name = "Label符号8"
        Me.Label符号8.Size = New System.Drawing.Size(40, 12)
        Me.Label符号8.TabIndex = 46
        Me.Label符号8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label符号7
        '
        Me.Label符号7.BackColor = System.Drawing.Color.White
        Me.Label符号7.Location = New System.Drawing.Point(65, 156)
        Me.Label符号7.Name = "Label符号7"
        Me.Label符号7.Size = New System.Drawing.Size(40, 12)
        Me.Label符号7.TabIndex = 45
        Me.Label符号7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label符号6
        '
        Me.Label符号6.BackColor = System.Drawing.Color.White
        Me.Label符号6.Location = New System.Drawing.Point(65, 136)
        Me.Label符号6.Name = "Label符号6"
        Me.Label符号6.Size = New System.Drawing.Size(40, 12)
        Me.Label符号6.TabIndex = 44
        Me.Label符号6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label符号5
        '
        Me.Label符号5.BackColor = System.Drawing.Color.White
        Me.Label符号5.Location = New System.Drawing.Point(65, 116)
        Me.Label符号5.Name = "Label符号5"
        Me.Label符号5.Size = New System.Drawing.Size(40, 12)
        Me.Label符号5.TabIndex = 43
        Me.Label符号5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label符号4
        '
        Me.Label符号4.BackColor = System.Drawing.Color.White
        Me.Label符号4.Location = New System.Drawing.Point(65, 96)
        Me.Label符号4.Name = "Label符号4"
        Me.Label符号4.Size = New System.Drawing.Size(40, 12)
        Me.Label符号4.TabIndex = 42
        Me.Label符号4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label符号3
        '
        Me.Label符号3.BackColor = System.Drawing.Color.White
        Me.Label符号3.Location = New System.Drawing.Point(65, 76)
        Me.Label符号3.Name = "Label符号3"
        Me.Label符号3.Size = New System.Drawing.Size(40, 12)
        Me.Label符号3.TabIndex = 41
        Me.Label符号3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label符号2
        '
        Me.Label符号2.BackColor = System.Drawing.Color.White
        Me.Label符号2.Location = New System.Drawing.Point(65, 56)
        Me.Label符号2.Name = "Label符号2"
        Me.Label符号2.Size = New System.Drawing.Size(40, 12)
        Me.Label符号2.TabIndex = 40
        Me.Label符号2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label２階1
        '
        Me.Label２階1.BackColor = System.Drawing.Color.White
        Me.Label２階1.Location = New System.Drawing.Point(514, 36)
        Me.Label２階1.Name = "Label２階1"
        Me.Label２階1.Size = New System.Drawing.Size(40, 12)
        Me.Label２階1.TabIndex = 39
        Me.Label２階1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label１階1
        '
        Me.Label１階1.BackColor = System.Drawing.Color.White
        Me.Label１階1.Location = New System.Drawing.Point(468, 36)
        Me.Label１階1.Name = "Label１階1"
        Me.Label１階1.Size = New System.Drawing.Size(40, 12)
        Me.Label１階1.TabIndex = 38
        Me.Label１階1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label金物1
        '
        Me.Label金物1.BackColor = System.Drawing.Color.White
        Me.Label金物1.Location = New System.Drawing.Point(152, 36)
        Me.Label金物1.Name = "Label金物1"
        Me.Label金物1.Size = New System.Drawing.Size(310, 12)
        Me.Label金物1.TabIndex = 37
        Me.Label金物1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label符号1
        '
        Me.Label符号1.BackColor = System.Drawing.Color.White
        Me.Label符号1.Location = New System.Drawing.Point(65, 36)
        Me.Label符号1.Name = "Label符号1"
        Me.Label符号1.Size = New System.Drawing.Size(40, 12)
        Me.Label符号1.TabIndex = 28
        Me.Label符号1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.BackColor = System.Drawing.SystemColors.Control
        Me.Label152.Location = New System.Drawing.Point(111, 236)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(35, 12)
        Me.Label152.TabIndex = 27
        Me.Label152.Text = "N*5.3"
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.BackColor = System.Drawing.SystemColors.Control
        Me.Label151.Location = New System.Drawing.Point(117, 216)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(29, 12)
        Me.Label151.TabIndex = 26
        Me.Label151.Text = "30.0"
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.BackColor = System.Drawing.SystemColors.Control
        Me.Label150.Location = New System.Drawing.Point(117, 196)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(29, 12)
        Me.Label150.TabIndex = 25
        Me.Label150.Text = "25.0"
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.BackColor = System.Drawing.SystemColors.Control
        Me.Label149.Location = New System.Drawing.Point(117, 176)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(29, 12)
        Me.Label149.TabIndex = 24
        Me.Label149.Text = "20.0"
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.BackColor = System.Drawing.SystemColors.Control
        Me.Label148.Location = New System.Drawing.Point(117, 156)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(29, 12)
        Me.Label148.TabIndex = 23
        Me.Label148.Text = "15.0"
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.BackColor = System.Drawing.SystemColors.Control
        Me.Label147.Location = New System.Drawing.Point(117, 136)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(29, 12)
        Me.Label147.TabIndex = 22
        Me.Label147.Text = "10.0"
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.BackColor = System.Drawing.SystemColors.Control
        Me.Label146.Location = New System.Drawing.Point(123, 116)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(23, 12)
    End Sub
    
End Class
