Partial Class SankozuSansyo
    Inherits System.Windows.Forms.Form

    'メモ : 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'Label49
        '
        Me.Label49.Size = New System.Drawing.Size(17, 12)
        Me.Label49.TabIndex = 17
        Me.Label49.Text = "cm"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.SystemColors.Control
        Me.Label48.Location = New System.Drawing.Point(200, 30)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(41, 12)
        Me.Label48.TabIndex = 16
        Me.Label48.Text = "柱小径"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.SystemColors.Control
        Me.Label47.Location = New System.Drawing.Point(151, 30)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(17, 12)
        Me.Label47.TabIndex = 15
        Me.Label47.Text = "cm"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.SystemColors.Control
        Me.Label46.Location = New System.Drawing.Point(27, 30)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(65, 12)
        Me.Label46.TabIndex = 14
        Me.Label46.Text = "半間スパン"
        '
        'Text調査柱径
        '
        Me.Text調査柱径.Location = New System.Drawing.Point(247, 27)
        Me.Text調査柱径.Name = "Text調査柱径"
        Me.Text調査柱径.Size = New System.Drawing.Size(47, 19)
        Me.Text調査柱径.TabIndex = 13
        Me.Text調査柱径.Tag = "25"
        '
        'Text調査柱スパン
        '
        Me.Text調査柱スパン.Location = New System.Drawing.Point(98, 27)
        Me.Text調査柱スパン.Name = "Text調査柱スパン"
        Me.Text調査柱スパン.Size = New System.Drawing.Size(47, 19)
        Me.Text調査柱スパン.TabIndex = 12
        Me.Text調査柱スパン.Tag = "24"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox6.Controls.Add(Me.Button築年数)
        Me.GroupBox6.Controls.Add(Me.Radio調査竣工令和)
        Me.GroupBox6.Controls.Add(Me.Text調査竣工築年)
        Me.GroupBox6.Controls.Add(Me.Label調査竣工西暦年)
        Me.GroupBox6.Controls.Add(Me.Label44)
        Me.GroupBox6.Controls.Add(Me.Label43)
        Me.GroupBox6.Controls.Add(Me.Text調査竣工月)
        Me.GroupBox6.Controls.Add(Me.Text調査竣工年)
        Me.GroupBox6.Controls.Add(Me.Label42)
        Me.GroupBox6.Controls.Add(Me.Label41)
        Me.GroupBox6.Controls.Add(Me.Radio調査竣工平成)
        Me.GroupBox6.Controls.Add(Me.Radio調査竣工昭和)
        Me.GroupBox6.Controls.Add(Me.Radio調査竣工大正)
        Me.GroupBox6.Controls.Add(Me.Radio調査竣工明治)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Black
        Me.GroupBox6.Location = New System.Drawing.Point(6, 184)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(377, 65)
        Me.GroupBox6.TabIndex = 3
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "竣工年・築年数"
        '
        'Button築年数
        '
        Me.Button築年数.Location = New System.Drawing.Point(301, 15)
        Me.Button築年数.Name = "Button築年数"
        Me.Button築年数.Size = New System.Drawing.Size(47, 21)
        Me.Button築年数.TabIndex = 13
        Me.Button築年数.Text = "計算"
        Me.ToolTip1.SetToolTip(Me.Button築年数, "築年数の計算")
        Me.Button築年数.UseVisualStyleBackColor = True
        '
        'Radio調査竣工令和
        '
        Me.Radio調査竣工令和.AutoSize = True
        Me.Radio調査竣工令和.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査竣工令和.Location = New System.Drawing.Point(64, 40)
        Me.Radio調査竣工令和.Name = "Radio調査竣工令和"
        Me.Radio調査竣工令和.Size = New System.Drawing.Size(47, 16)
        Me.Radio調査竣工令和.TabIndex = 12
        Me.Radio調査竣工令和.TabStop = True
        Me.Radio調査竣工令和.Text = "令和"
        Me.Radio調査竣工令和.UseVisualStyleBackColor = False
        '
        'Text調査竣工築年
        '
        Me.Text調査竣工築年.Location = New System.Drawing.Point(301, 38)
        Me.Text調査竣工築年.Name = "Text調査竣工築年"
        Me.Text調査竣工築年.Size = New System.Drawing.Size(47, 19)
        Me.Text調査竣工築年.TabIndex = 11
        Me.Text調査竣工築年.Tag = "23"
        '
        'Label調査竣工西暦年
        '
        Me.Label調査竣工西暦年.BackColor = System.Drawing.Color.White
        Me.Label調査竣工西暦年.Location = New System.Drawing.Point(180, 43)
        Me.Label調査竣工西暦年.Name = "Label調査竣工西暦年"
        Me.Label調査竣工西暦年.Size = New System.Drawing.Size(60, 12)
        Me.Label調査竣工西暦年.TabIndex = 10
        Me.Label調査竣工西暦年.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.SystemColors.Control
        Me.Label44.Location = New System.Drawing.Point(352, 43)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(17, 12)
        Me.Label44.TabIndex = 9
        Me.Label44.Text = "年"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.SystemColors.Control
        Me.Label43.Location = New System.Drawing.Point(257, 43)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(41, 12)
        Me.Label43.TabIndex = 8
        Me.Label43.Text = "築年数"
        '
        'Text調査竣工月
        '
        Me.Text調査竣工月.Location = New System.Drawing.Point(244, 0)
        Me.Text調査竣工月.Name = "Text調査竣工月"
        Me.Text調査竣工月.Size = New System.Drawing.Size(39, 19)
        Me.Text調査竣工月.TabIndex = 7
        Me.Text調査竣工月.Tag = "22"
        Me.Text調査竣工月.Visible = False
        '
        'Text調査竣工年
        '
        Me.Text調査竣工年.Location = New System.Drawing.Point(190, 17)
        Me.Text調査竣工年.Name = "Text調査竣工年"
        Me.Text調査竣工年.Size = New System.Drawing.Size(39, 19)
        Me.Text調査竣工年.TabIndex = 6
        Me.Text調査竣工年.Tag = "21"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.SystemColors.Control
        Me.Label42.Location = New System.Drawing.Point(289, 3)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(17, 12)
        Me.Label42.TabIndex = 5
        Me.Label42.Text = "月"
        Me.Label42.Visible = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.SystemColors.Control
        Me.Label41.Location = New System.Drawing.Point(230, 20)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(17, 12)
        Me.Label41.TabIndex = 4
        Me.Label41.Text = "年"
        '
        'Radio調査竣工平成
        '
        Me.Radio調査竣工平成.AutoSize = True
        Me.Radio調査竣工平成.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査竣工平成.Location = New System.Drawing.Point(11, 39)
        Me.Radio調査竣工平成.Name = "Radio調査竣工平成"
        Me.Radio調査竣工平成.Size = New System.Drawing.Size(47, 16)
        Me.Radio調査竣工平成.TabIndex = 3
        Me.Radio調査竣工平成.TabStop = True
        Me.Radio調査竣工平成.Text = "平成"
        Me.Radio調査竣工平成.UseVisualStyleBackColor = False
        '
        'Radio調査竣工昭和
        '
        Me.Radio調査竣工昭和.AutoSize = True
        Me.Radio調査竣工昭和.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査竣工昭和.Location = New System.Drawing.Point(117, 18)
        Me.Radio調査竣工昭和.Name = "Radio調査竣工昭和"
        Me.Radio調査竣工昭和.Size = New System.Drawing.Size(47, 16)
        Me.Radio調査竣工昭和.TabIndex = 2
        Me.Radio調査竣工昭和.TabStop = True
        Me.Radio調査竣工昭和.Text = "昭和"
        Me.Radio調査竣工昭和.UseVisualStyleBackColor = False
        '
        'Radio調査竣工大正
        '
        Me.Radio調査竣工大正.AutoSize = True
        Me.Radio調査竣工大正.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査竣工大正.Location = New System.Drawing.Point(64, 18)
        Me.Radio調査竣工大正.Name = "Radio調査竣工大正"
        Me.Radio調査竣工大正.Size = New System.Drawing.Size(47, 16)
        Me.Radio調査竣工大正.TabIndex = 1
        Me.Radio調査竣工大正.TabStop = True
        Me.Radio調査竣工大正.Text = "大正"
        Me.Radio調査竣工大正.UseVisualStyleBackColor = False
        '
        'Radio調査竣工明治
        '
        Me.Radio調査竣工明治.AutoSize = True
        Me.Radio調査竣工明治.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査竣工明治.Location = New System.Drawing.Point(11, 18)
        Me.Radio調査竣工明治.Name = "Radio調査竣工明治"
        Me.Radio調査竣工明治.Size = New System.Drawing.Size(47, 16)
        Me.Radio調査竣工明治.TabIndex = 0
        Me.Radio調査竣工明治.TabStop = True
        Me.Radio調査竣工明治.Text = "明治"
        Me.Radio調査竣工明治.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.GroupBox5)
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Controls.Add(Me.Text調査申込所在地)
        Me.GroupBox3.Controls.Add(Me.Text調査申込名称)
        Me.GroupBox3.Controls.Add(Me.Label40)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Text調査申込電話)
        Me.GroupBox3.Controls.Add(Me.Label33)
        Me.GroupBox3.Controls.Add(Me.Text調査申込住所)
        Me.GroupBox3.Controls.Add(Me.Text調査申込氏名)
        Me.GroupBox3.Controls.Add(Me.Text調査申込郵番)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.Label32)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(6, 53)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(760, 125)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "申込者"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox5.Controls.Add(Me.Radio調査申込他)
        Me.GroupBox5.Controls.Add(Me.Radio調査申込併住)
        Me.GroupBox5.Controls.Add(Me.Radio調査申込専住)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(472, 72)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(272, 41)
        Me.GroupBox5.TabIndex = 15
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "所有区分"
        '
        'Radio調査申込他
        '
        Me.Radio調査申込他.AutoSize = True
        Me.Radio調査申込他.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査申込他.Location = New System.Drawing.Point(191, 18)
        Me.Radio調査申込他.Name = "Radio調査申込他"
        Me.Radio調査申込他.Size = New System.Drawing.Size(59, 16)
        Me.Radio調査申込他.TabIndex = 2
        Me.Radio調査申込他.TabStop = True
        Me.Radio調査申込他.Text = "その他"
        Me.Radio調査申込他.UseVisualStyleBackColor = False
        '
        'Radio調査申込併住
        '
        Me.Radio調査申込併住.AutoSize = True
        Me.Radio調査申込併住.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査申込併住.Location = New System.Drawing.Point(108, 18)
        Me.Radio調査申込併住.Name = "Radio調査申込併住"
        Me.Radio調査申込併住.Size = New System.Drawing.Size(71, 16)
        Me.Radio調査申込併住.TabIndex = 1
        Me.Radio調査申込併住.TabStop = True
        Me.Radio調査申込併住.Text = "併用住宅"
        Me.Radio調査申込併住.UseVisualStyleBackColor = False
        '
        'Radio調査申込専住
        '
        Me.Radio調査申込専住.AutoSize = True
        Me.Radio調査申込専住.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査申込専住.Location = New System.Drawing.Point(24, 18)
        Me.Radio調査申込専住.Name = "Radio調査申込専住"
        Me.Radio調査申込専住.Size = New System.Drawing.Size(71, 16)
        Me.Radio調査申込専住.TabIndex = 0
        Me.Radio調査申込専住.TabStop = True
        Me.Radio調査申込専住.Text = "専用住宅"
        Me.Radio調査申込専住.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.Radio調査申込借家)
        Me.GroupBox4.Controls.Add(Me.Radio調査申込持家)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(280, 72)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(179, 41)
        Me.GroupBox4.TabIndex = 14
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "所有区分"
        '
        'Radio調査申込借家
        '
        Me.Radio調査申込借家.AutoSize = True
        Me.Radio調査申込借家.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査申込借家.Location = New System.Drawing.Point(99, 18)
        Me.Radio調査申込借家.Name = "Radio調査申込借家"
        Me.Radio調査申込借家.Size = New System.Drawing.Size(47, 16)
        Me.Radio調査申込借家.TabIndex = 1
        Me.Radio調査申込借家.TabStop = True
        Me.Radio調査申込借家.Text = "借家"
        Me.Radio調査申込借家.UseVisualStyleBackColor = False
        '
        'Radio調査申込持家
        '
        Me.Radio調査申込持家.AutoSize = True
        Me.Radio調査申込持家.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査申込持家.Location = New System.Drawing.Point(32, 18)
        Me.Radio調査申込持家.Name = "Radio調査申込持家"
        Me.Radio調査申込持家.Size = New System.Drawing.Size(47, 16)
        Me.Radio調査申込持家.TabIndex = 0
        Me.Radio調査申込持家.TabStop = True
        Me.Radio調査申込持家.Text = "持家"
        Me.Radio調査申込持家.UseVisualStyleBackColor = False
        '
        'Text調査申込所在地
        '
        Me.Text調査申込所在地.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text調査申込所在地.Location = New System.Drawing.Point(437, 44)
        Me.Text調査申込所在地.Name = "Text調査申込所在地"
        Me.Text調査申込所在地.Size = New System.Drawing.Size(307, 19)
        Me.Text調査申込所在地.TabIndex = 13
        Me.Text調査申込所在地.Tag = "13"
        '
        'Text調査申込名称
        '
        Me.Text調査申込名称.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text調査申込名称.Location = New System.Drawing.Point(481, 19)
        Me.Text調査申込名称.Name = "Text調査申込名称"
        Me.Text調査申込名称.Size = New System.Drawing.Size(263, 19)
        Me.Text調査申込名称.TabIndex = 12
        Me.Text調査申込名称.Tag = "11"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.SystemColors.Control
        Me.Label40.Location = New System.Drawing.Point(391, 47)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(41, 12)
        Me.Label40.TabIndex = 11
        Me.Label40.Text = "所在地"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Location = New System.Drawing.Point(391, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(89, 12)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "名称（建築主）"
        '
        'Text調査申込電話
        '
        Me.Text調査申込電話.Location = New System.Drawing.Point(66, 94)
        Me.Text調査申込電話.Name = "Text調査申込電話"
        Me.Text調査申込電話.Size = New System.Drawing.Size(128, 19)
        Me.Text調査申込電話.TabIndex = 9
        Me.Text調査申込電話.Tag = "15"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Location = New System.Drawing.Point(9, 97)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(53, 12)
        Me.Label33.TabIndex = 8
        Me.Label33.Text = "電　　話"
        '
        'Text調査申込住所
        '
        Me.Text調査申込住所.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text調査申込住所.Location = New System.Drawing.Point(66, 44)
        Me.Text調査申込住所.Name = "Text調査申込住所"
        Me.Text調査申込住所.Size = New System.Drawing.Size(307, 19)
        Me.Text調査申込住所.TabIndex = 6
        Me.Text調査申込住所.Tag = "12"
        '
        'Text調査申込氏名
        '
        Me.Text調査申込氏名.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text調査申込氏名.Location = New System.Drawing.Point(66, 19)
        Me.Text調査申込氏名.Name = "Text調査申込氏名"
        Me.Text調査申込氏名.Size = New System.Drawing.Size(307, 19)
        Me.Text調査申込氏名.TabIndex = 5
        Me.Text調査申込氏名.Tag = "10"
        '
        'Text調査申込郵番
        '
        Me.Text調査申込郵番.Location = New System.Drawing.Point(66, 69)
        Me.Text調査申込郵番.Name = "Text調査申込郵番"
        Me.Text調査申込郵番.Size = New System.Drawing.Size(128, 19)
        Me.Text調査申込郵番.TabIndex = 4
        Me.Text調査申込郵番.Tag = "14"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Location = New System.Drawing.Point(9, 72)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(53, 12)
        Me.Label29.TabIndex = 3
        Me.Label29.Text = "郵便番号"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Location = New System.Drawing.Point(160, 20)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(0, 12)
        Me.Label30.TabIndex = 2
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Location = New System.Drawing.Point(9, 47)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(53, 12)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "住　　所"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.Location = New System.Drawing.Point(9, 22)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(53, 12)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "氏　　名"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.Combo報告年1)
        Me.GroupBox2.Controls.Add(Me.Combo報告年2)
        Me.GroupBox2.Controls.Add(Me.Text報告日2)
        Me.GroupBox2.Controls.Add(Me.Label203)
        Me.GroupBox2.Controls.Add(Me.Text報告日)
        Me.GroupBox2.Controls.Add(Me.Text報告月2)
        Me.GroupBox2.Controls.Add(Me.Label208)
        Me.GroupBox2.Controls.Add(Me.Text報告月)
        Me.GroupBox2.Controls.Add(Me.Text報告年)
        Me.GroupBox2.Controls.Add(Me.Label209)
        Me.GroupBox2.Controls.Add(Me.Text報告年2)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(342, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(424, 43)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "報告年月日"
        '
        'Combo報告年1
        '
        Me.Combo報告年1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo報告年1.FormattingEnabled = True
        Me.Combo報告年1.Location = New System.Drawing.Point(18, 16)
        Me.Combo報告年1.Name = "Combo報告年1"
        Me.Combo報告年1.Size = New System.Drawing.Size(50, 20)
        Me.Combo報告年1.TabIndex = 20
        '
        'Combo報告年2
        '
        Me.Combo報告年2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo報告年2.FormattingEnabled = True
        Me.Combo報告年2.Location = New System.Drawing.Point(229, 15)
        Me.Combo報告年2.Name = "Combo報告年2"
        Me.Combo報告年2.Size = New System.Drawing.Size(50, 20)
        Me.Combo報告年2.TabIndex = 19
        Me.Combo報告年2.Visible = False
        '
        'Text報告日2
        '
        Me.Text報告日2.Location = New System.Drawing.Point(373, 15)
        Me.Text報告日2.Name = "Text報告日2"
        Me.Text報告日2.Size = New System.Drawing.Size(30, 19)
        Me.Text報告日2.TabIndex = 18
        Me.Text報告日2.Tag = "9"
        Me.Text報告日2.Visible = False
        '
        'Label203
        '
        Me.Label203.AutoSize = True
        Me.Label203.BackColor = System.Drawing.SystemColors.Control
        Me.Label203.Location = New System.Drawing.Point(404, 20)
        Me.Label203.Name = "Label203"
        Me.Label203.Size = New System.Drawing.Size(17, 12)
        Me.Label203.TabIndex = 15
        Me.Label203.Text = "日"
        Me.Label203.Visible = False
        '
        'Text報告日
        '
        Me.Text報告日.Location = New System.Drawing.Point(162, 16)
        Me.Text報告日.Name = "Text報告日"
        Me.Text報告日.Size = New System.Drawing.Size(30, 19)
        Me.Text報告日.TabIndex = 6
        Me.Text報告日.Tag = "6"
        '
        'Text報告月2
        '
        Me.Text報告月2.Location = New System.Drawing.Point(330, 16)
        Me.Text報告月2.Name = "Text報告月2"
        Me.Text報告月2.Size = New System.Drawing.Size(30, 19)
        Me.Text報告月2.TabIndex = 17
        Me.Text報告月2.Tag = "8"
        Me.Text報告月2.Visible = False
        '
        'Label208
        '
        Me.Label208.AutoSize = True
        Me.Label208.BackColor = System.Drawing.SystemColors.Control
        Me.Label208.Location = New System.Drawing.Point(359, 20)
        Me.Label208.Name = "Label208"
        Me.Label208.Size = New System.Drawing.Size(17, 12)
        Me.Label208.TabIndex = 14
        Me.Label208.Text = "月"
        Me.Label208.Visible = False
        '
        'Text報告月
        '
        Me.Text報告月.Location = New System.Drawing.Point(116, 16)
        Me.Text報告月.Name = "Text報告月"
        Me.Text報告月.Size = New System.Drawing.Size(30, 19)
        Me.Text報告月.TabIndex = 5
        Me.Text報告月.Tag = "5"
        '
        'Text報告年
        '
        Me.Text報告年.Location = New System.Drawing.Point(70, 16)
        Me.Text報告年.Name = "Text報告年"
        Me.Text報告年.Size = New System.Drawing.Size(30, 19)
        Me.Text報告年.TabIndex = 4
        Me.Text報告年.Tag = "4"
        '
        'Label209
        '
        Me.Label209.AutoSize = True
        Me.Label209.BackColor = System.Drawing.SystemColors.Control
        Me.Label209.Location = New System.Drawing.Point(315, 20)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New System.Drawing.Size(17, 12)
        Me.Label209.TabIndex = 13
        Me.Label209.Text = "年"
        Me.Label209.Visible = False
        '
        'Text報告年2
        '
        Me.Text報告年2.Location = New System.Drawing.Point(282, 16)
        Me.Text報告年2.Name = "Text報告年2"
        Me.Text報告年2.Size = New System.Drawing.Size(30, 19)
        Me.Text報告年2.TabIndex = 16
        Me.Text報告年2.Tag = "7"
        Me.Text報告年2.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Location = New System.Drawing.Point(195, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(17, 12)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "日"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Location = New System.Drawing.Point(148, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(17, 12)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "月"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Location = New System.Drawing.Point(103, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(17, 12)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "年"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.Combo調査年)
        Me.GroupBox1.Controls.Add(Me.Label調査西暦年)
        Me.GroupBox1.Controls.Add(Me.Text調査日)
        Me.GroupBox1.Controls.Add(Me.Text調査月)
        Me.GroupBox1.Controls.Add(Me.Text調査年)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(6, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(330, 43)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "調査年月日"
        '
        'Combo調査年
        '
        Me.Combo調査年.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo調査年.FormattingEnabled = True
        Me.Combo調査年.Location = New System.Drawing.Point(25, 16)
        Me.Combo調査年.Name = "Combo調査年"
        Me.Combo調査年.Size = New System.Drawing.Size(50, 20)
        Me.Combo調査年.TabIndex = 21
        '
        'Label調査西暦年
        '
        Me.Label調査西暦年.BackColor = System.Drawing.Color.White
        Me.Label調査西暦年.Location = New System.Drawing.Point(248, 19)
        Me.Label調査西暦年.Name = "Label調査西暦年"
        Me.Label調査西暦年.Size = New System.Drawing.Size(70, 12)
        Me.Label調査西暦年.TabIndex = 7
        Me.Label調査西暦年.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text調査日
        '
        Me.Text調査日.Location = New System.Drawing.Point(188, 16)
        Me.Text調査日.Name = "Text調査日"
        Me.Text調査日.Size = New System.Drawing.Size(30, 19)
        Me.Text調査日.TabIndex = 6
        Me.Text調査日.Tag = "3"
        '
        'Text調査月
        '
        Me.Text調査月.Location = New System.Drawing.Point(133, 16)
        Me.Text調査月.Name = "Text調査月"
        Me.Text調査月.Size = New System.Drawing.Size(30, 19)
        Me.Text調査月.TabIndex = 5
        Me.Text調査月.Tag = "2"
        '
        'Text調査年
        '
        Me.Text調査年.Location = New System.Drawing.Point(81, 16)
        Me.Text調査年.Name = "Text調査年"
        Me.Text調査年.Size = New System.Drawing.Size(30, 19)
        Me.Text調査年.TabIndex = 4
        Me.Text調査年.Tag = "1"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Location = New System.Drawing.Point(221, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 12)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "日"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Location = New System.Drawing.Point(166, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(17, 12)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "月"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Location = New System.Drawing.Point(114, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(17, 12)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "年"
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(802, 753)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "建物概要調査表Ｂ"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.Text調査備考)
        Me.Panel2.Controls.Add(Me.GroupBox39)
        Me.Panel2.Controls.Add(Me.GroupBox38)
        Me.Panel2.Controls.Add(Me.Label98)
        Me.Panel2.Controls.Add(Me.Label97)
        Me.Panel2.Controls.Add(Me.Label96)
        Me.Panel2.Controls.Add(Me.Label95)
        Me.Panel2.Controls.Add(Me.Label94)
        Me.Panel2.Controls.Add(Me.Label93)
        Me.Panel2.Controls.Add(Me.GroupBox36)
        Me.Panel2.Controls.Add(Me.GroupBox37)
        Me.Panel2.Controls.Add(Me.GroupBox35)
        Me.Panel2.Controls.Add(Me.GroupBox33)
        Me.Panel2.Controls.Add(Me.GroupBox32)
        Me.Panel2.Controls.Add(Me.Label88)
        Me.Panel2.Controls.Add(Me.Label87)
        Me.Panel2.Controls.Add(Me.Label86)
        Me.Panel2.Controls.Add(Me.Label85)
        Me.Panel2.Controls.Add(Me.Label84)
        Me.Panel2.Controls.Add(Me.Label83)
        Me.Panel2.Controls.Add(Me.Label82)
        Me.Panel2.Controls.Add(Me.Label81)
        Me.Panel2.Controls.Add(Me.GroupBox31)
        Me.Panel2.Controls.Add(Me.GroupBox30)
        Me.Panel2.Controls.Add(Me.Label80)
        Me.Panel2.Controls.Add(Me.Label79)
        Me.Panel2.Controls.Add(Me.Label78)
        Me.Panel2.Controls.Add(Me.Label77)
        Me.Panel2.Controls.Add(Me.GroupBox28)
        Me.Panel2.Controls.Add(Me.GroupBox27)
        Me.Panel2.Controls.Add(Me.GroupBox26)
        Me.Panel2.Controls.Add(Me.Label76)
        Me.Panel2.Controls.Add(Me.Label75)
        Me.Panel2.Controls.Add(Me.Label74)
        Me.Panel2.Controls.Add(Me.Label73)
        Me.Panel2.Controls.Add(Me.Label72)
        Me.Panel2.Controls.Add(Me.Label71)
        Me.Panel2.Controls.Add(Me.Label70)
        Me.Panel2.Controls.Add(Me.Label69)
        Me.Panel2.Controls.Add(Me.Label68)
        Me.Panel2.Controls.Add(Me.Label67)
        Me.Panel2.Controls.Add(Me.ShapeContainer3)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(780, 920)
        Me.Panel2.TabIndex = 0
        '
        'Text調査備考
        '
        Me.Text調査備考.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text調査備考.Location = New System.Drawing.Point(135, 855)
        Me.Text調査備考.Multiline = True
        Me.Text調査備考.Name = "Text調査備考"
        Me.Text調査備考.Size = New System.Drawing.Size(510, 42)
        Me.Text調査備考.TabIndex = 43
        Me.Text調査備考.Tag = "73"
        Me.Text調査備考.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１" & _
            "２３４５６７８９０" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "３" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "４" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "５" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "６"
        '
        'GroupBox39
        '
        Me.GroupBox39.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox39.Controls.Add(Me.Check調査がけ４)
        Me.GroupBox39.Controls.Add(Me.Check調査がけ３)
        Me.GroupBox39.Controls.Add(Me.Check調査がけ２)
        Me.GroupBox39.Controls.Add(Me.Check調査がけ１)
        Me.GroupBox39.ForeColor = System.Drawing.Color.Black
        Me.GroupBox39.Location = New System.Drawing.Point(559, 764)
        Me.GroupBox39.Name = "GroupBox39"
        Me.GroupBox39.Size = New System.Drawing.Size(169, 85)
        Me.GroupBox39.TabIndex = 42
        Me.GroupBox39.TabStop = False
        '
        'Check調査がけ４
        '
        Me.Check調査がけ４.AutoSize = True
        Me.Check調査がけ４.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査がけ４.Location = New System.Drawing.Point(18, 64)
        Me.Check調査がけ４.Name = "Check調査がけ４"
        Me.Check調査がけ４.Size = New System.Drawing.Size(108, 16)
        Me.Check調査がけ４.TabIndex = 29
        Me.Check調査がけ４.Text = "がけ壁ハラミ有"
        Me.Check調査がけ４.UseVisualStyleBackColor = False
        '
        'Check調査がけ３
        '
        Me.Check調査がけ３.AutoSize = True
        Me.Check調査がけ３.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査がけ３.Location = New System.Drawing.Point(18, 46)
        Me.Check調査がけ３.Name = "Check調査がけ３"
        Me.Check調査がけ３.Size = New System.Drawing.Size(96, 16)
        Me.Check調査がけ３.TabIndex = 28
        Me.Check調査がけ３.Text = "がけ壁亀裂有"
        Me.Check調査がけ３.UseVisualStyleBackColor = False
        '
        'Check調査がけ２
        '
        Me.Check調査がけ２.AutoSize = True
        Me.Check調査がけ２.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査がけ２.Location = New System.Drawing.Point(18, 28)
        Me.Check調査がけ２.Name = "Check調査がけ２"
        Me.Check調査がけ２.Size = New System.Drawing.Size(96, 16)
        Me.Check調査がけ２.TabIndex = 27
        Me.Check調査がけ２.Text = "がけ壁傾斜有"
        Me.Check調査がけ２.UseVisualStyleBackColor = False
        '
        'Check調査がけ１
        '
        Me.Check調査がけ１.AutoSize = True
        Me.Check調査がけ１.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査がけ１.Location = New System.Drawing.Point(18, 10)
        Me.Check調査がけ１.Name = "Check調査がけ１"
        Me.Check調査がけ１.Size = New System.Drawing.Size(144, 16)
        Me.Check調査がけ１.TabIndex = 26
        Me.Check調査がけ１.Text = "がけ無・がけ支障なし"
        Me.Check調査がけ１.UseVisualStyleBackColor = False
        '
        'GroupBox38
        '
        Me.GroupBox38.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox38.Controls.Add(Me.Check調査擁壁４)
        Me.GroupBox38.Controls.Add(Me.Check調査擁壁３)
        Me.GroupBox38.Controls.Add(Me.Check調査擁壁２)
        Me.GroupBox38.Controls.Add(Me.Check調査擁壁１)
        Me.GroupBox38.ForeColor = System.Drawing.Color.Black
        Me.GroupBox38.Location = New System.Drawing.Point(374, 764)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Size = New System.Drawing.Size(169, 85)
        Me.GroupBox38.TabIndex = 41
        Me.GroupBox38.TabStop = False
        '
        'Check調査擁壁４
        '
        Me.Check調査擁壁４.AutoSize = True
        Me.Check調査擁壁４.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査擁壁４.Location = New System.Drawing.Point(18, 64)
        Me.Check調査擁壁４.Name = "Check調査擁壁４"
        Me.Check調査擁壁４.Size = New System.Drawing.Size(96, 16)
        Me.Check調査擁壁４.TabIndex = 29
        Me.Check調査擁壁４.Text = "擁壁ハラミ有"
        Me.Check調査擁壁４.UseVisualStyleBackColor = False
        '
        'Check調査擁壁３
        '
        Me.Check調査擁壁３.AutoSize = True
        Me.Check調査擁壁３.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査擁壁３.Location = New System.Drawing.Point(18, 46)
        Me.Check調査擁壁３.Name = "Check調査擁壁３"
        Me.Check調査擁壁３.Size = New System.Drawing.Size(84, 16)
        Me.Check調査擁壁３.TabIndex = 28
        Me.Check調査擁壁３.Text = "擁壁亀裂有"
        Me.Check調査擁壁３.UseVisualStyleBackColor = False
        '
        'Check調査擁壁２
        '
        Me.Check調査擁壁２.AutoSize = True
        Me.Check調査擁壁２.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査擁壁２.Location = New System.Drawing.Point(18, 28)
        Me.Check調査擁壁２.Name = "Check調査擁壁２"
        Me.Check調査擁壁２.Size = New System.Drawing.Size(84, 16)
        Me.Check調査擁壁２.TabIndex = 27
        Me.Check調査擁壁２.Text = "擁壁傾斜有"
        Me.Check調査擁壁２.UseVisualStyleBackColor = False
        '
        'Check調査擁壁１
        '
        Me.Check調査擁壁１.AutoSize = True
        Me.Check調査擁壁１.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査擁壁１.Location = New System.Drawing.Point(18, 10)
        Me.Check調査擁壁１.Name = "Check調査擁壁１"
        Me.Check調査擁壁１.Size = New System.Drawing.Size(144, 16)
        Me.Check調査擁壁１.TabIndex = 26
        Me.Check調査擁壁１.Text = "擁壁無・擁壁支障なし"
        Me.Check調査擁壁１.UseVisualStyleBackColor = False
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.BackColor = System.Drawing.SystemColors.Control
        Me.Label98.Location = New System.Drawing.Point(135, 793)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(149, 12)
        Me.Label98.TabIndex = 40
        Me.Label98.Text = "傾斜、亀裂、ハラミの有無"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.BackColor = System.Drawing.SystemColors.Control
        Me.Label97.Location = New System.Drawing.Point(135, 725)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(173, 12)
        Me.Label97.TabIndex = 39
        Me.Label97.Text = "1.2mを超えるブロック塀の有無"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.SystemColors.Control
        Me.Label96.Location = New System.Drawing.Point(19, 860)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(41, 12)
        Me.Label96.TabIndex = 38
        Me.Label96.Text = "備　考"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.BackColor = System.Drawing.SystemColors.Control
        Me.Label95.Location = New System.Drawing.Point(19, 793)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(101, 12)
        Me.Label95.TabIndex = 37
        Me.Label95.Text = "擁壁・がけの状況"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.BackColor = System.Drawing.SystemColors.Control
        Me.Label94.Location = New System.Drawing.Point(19, 725)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(65, 12)
        Me.Label94.TabIndex = 36
        Me.Label94.Text = "ブロック塀"
        '
        'Label93
        '
        Me.Label93.BackColor = System.Drawing.SystemColors.Control
        Me.Label93.Location = New System.Drawing.Point(135, 650)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(225, 28)
        Me.Label93.TabIndex = 35
        Me.Label93.Text = "母屋との接合部分で金物が充分使用されている"
        '
        'GroupBox36
        '
        Me.GroupBox36.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox36.Controls.Add(Me.Radio調査下屋金３)
        Me.GroupBox36.Controls.Add(Me.Radio調査下屋金２)
        Me.GroupBox36.Controls.Add(Me.Radio調査下屋金１)
        Me.GroupBox36.ForeColor = System.Drawing.Color.Black
        Me.GroupBox36.Location = New System.Drawing.Point(374, 625)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(126, 65)
        Me.GroupBox36.TabIndex = 34
        Me.GroupBox36.TabStop = False
        '
        'Radio調査下屋金３
        '
        Me.Radio調査下屋金３.AutoSize = True
        Me.Radio調査下屋金３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査下屋金３.Location = New System.Drawing.Point(18, 46)
        Me.Radio調査下屋金３.Name = "Radio調査下屋金３"
        Me.Radio調査下屋金３.Size = New System.Drawing.Size(71, 16)
        Me.Radio調査下屋金３.TabIndex = 3
        Me.Radio調査下屋金３.TabStop = True
        Me.Radio調査下屋金３.Text = "調査不可"
        Me.Radio調査下屋金３.UseVisualStyleBackColor = False
        '
        'Radio調査下屋金２
        '
        Me.Radio調査下屋金２.AutoSize = True
        Me.Radio調査下屋金２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査下屋金２.Location = New System.Drawing.Point(18, 28)
        Me.Radio調査下屋金２.Name = "Radio調査下屋金２"
        Me.Radio調査下屋金２.Size = New System.Drawing.Size(59, 16)
        Me.Radio調査下屋金２.TabIndex = 2
        Me.Radio調査下屋金２.TabStop = True
        Me.Radio調査下屋金２.Text = "金物無"
        Me.Radio調査下屋金２.UseVisualStyleBackColor = False
        '
        'Radio調査下屋金１
        '
        Me.Radio調査下屋金１.AutoSize = True
        Me.Radio調査下屋金１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査下屋金１.Location = New System.Drawing.Point(18, 10)
        Me.Radio調査下屋金１.Name = "Radio調査下屋金１"
        Me.Radio調査下屋金１.Size = New System.Drawing.Size(59, 16)
        Me.Radio調査下屋金１.TabIndex = 1
        Me.Radio調査下屋金１.TabStop = True
        Me.Radio調査下屋金１.Text = "金物有"
        Me.Radio調査下屋金１.UseVisualStyleBackColor = False
        '
        'GroupBox37
        '
        Me.GroupBox37.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox37.Controls.Add(Me.Radio調査ＣＢ塀３)
        Me.GroupBox37.Controls.Add(Me.Radio調査ＣＢ塀２)
        Me.GroupBox37.Controls.Add(Me.Radio調査ＣＢ塀１)
        Me.GroupBox37.ForeColor = System.Drawing.Color.Black
        Me.GroupBox37.Location = New System.Drawing.Point(374, 695)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Size = New System.Drawing.Size(256, 65)
        Me.GroupBox37.TabIndex = 33
        Me.GroupBox37.TabStop = False
        '
        'Radio調査ＣＢ塀３
        '
        Me.Radio調査ＣＢ塀３.AutoSize = True
        Me.Radio調査ＣＢ塀３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査ＣＢ塀３.Location = New System.Drawing.Point(18, 46)
        Me.Radio調査ＣＢ塀３.Name = "Radio調査ＣＢ塀３"
        Me.Radio調査ＣＢ塀３.Size = New System.Drawing.Size(215, 16)
        Me.Radio調査ＣＢ塀３.TabIndex = 3
        Me.Radio調査ＣＢ塀３.TabStop = True
        Me.Radio調査ＣＢ塀３.Text = "1.2mを超えるブロック塀に控え壁無"
        Me.Radio調査ＣＢ塀３.UseVisualStyleBackColor = False
        '
        'Radio調査ＣＢ塀２
        '
        Me.Radio調査ＣＢ塀２.AutoSize = True
        Me.Radio調査ＣＢ塀２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査ＣＢ塀２.Location = New System.Drawing.Point(18, 28)
        Me.Radio調査ＣＢ塀２.Name = "Radio調査ＣＢ塀２"
        Me.Radio調査ＣＢ塀２.Size = New System.Drawing.Size(215, 16)
        Me.Radio調査ＣＢ塀２.TabIndex = 2
        Me.Radio調査ＣＢ塀２.TabStop = True
        Me.Radio調査ＣＢ塀２.Text = "1.2mを超えるブロック塀に控え壁有"
        Me.Radio調査ＣＢ塀２.UseVisualStyleBackColor = False
        '
        'Radio調査ＣＢ塀１
        '
        Me.Radio調査ＣＢ塀１.AutoSize = True
        Me.Radio調査ＣＢ塀１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査ＣＢ塀１.Location = New System.Drawing.Point(18, 10)
        Me.Radio調査ＣＢ塀１.Name = "Radio調査ＣＢ塀１"
        Me.Radio調査ＣＢ塀１.Size = New System.Drawing.Size(167, 16)
        Me.Radio調査ＣＢ塀１.TabIndex = 1
        Me.Radio調査ＣＢ塀１.TabStop = True
        Me.Radio調査ＣＢ塀１.Text = "1.2mを超えるブロック塀無"
        Me.Radio調査ＣＢ塀１.UseVisualStyleBackColor = False
        '
        'GroupBox35
        '
        Me.GroupBox35.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox35.Controls.Add(Me.Label92)
        Me.GroupBox35.Controls.Add(Me.Label91)
        Me.GroupBox35.Controls.Add(Me.Label90)
        Me.GroupBox35.Controls.Add(Me.Label89)
        Me.GroupBox35.Controls.Add(Me.Text調査吹抜横)
        Me.GroupBox35.Controls.Add(Me.Text調査吹抜縦)
        Me.GroupBox35.Controls.Add(Me.Radio調査吹抜２)
        Me.GroupBox35.Controls.Add(Me.Radio調査吹抜１)
        Me.GroupBox35.ForeColor = System.Drawing.Color.Black
        Me.GroupBox35.Location = New System.Drawing.Point(374, 552)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(256, 65)
        Me.GroupBox35.TabIndex = 31
        Me.GroupBox35.TabStop = False
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.BackColor = System.Drawing.SystemColors.Control
        Me.Label92.Location = New System.Drawing.Point(231, 34)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(11, 12)
        Me.Label92.TabIndex = 37
        Me.Label92.Text = "m"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.BackColor = System.Drawing.SystemColors.Control
        Me.Label91.Location = New System.Drawing.Point(231, 13)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(11, 12)
        Me.Label91.TabIndex = 36
        Me.Label91.Text = "m"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.BackColor = System.Drawing.SystemColors.Control
        Me.Label90.Location = New System.Drawing.Point(146, 34)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(17, 12)
        Me.Label90.TabIndex = 35
        Me.Label90.Text = "横"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.BackColor = System.Drawing.SystemColors.Control
        Me.Label89.Location = New System.Drawing.Point(146, 12)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(17, 12)
        Me.Label89.TabIndex = 34
        Me.Label89.Text = "縦"
        '
        'Text調査吹抜横
        '
        Me.Text調査吹抜横.Location = New System.Drawing.Point(166, 31)
        Me.Text調査吹抜横.Name = "Text調査吹抜横"
        Me.Text調査吹抜横.Size = New System.Drawing.Size(63, 19)
        Me.Text調査吹抜横.TabIndex = 33
        Me.Text調査吹抜横.Tag = "72"
        '
        'Text調査吹抜縦
        '
        Me.Text調査吹抜縦.Location = New System.Drawing.Point(166, 10)
        Me.Text調査吹抜縦.Name = "Text調査吹抜縦"
        Me.Text調査吹抜縦.Size = New System.Drawing.Size(63, 19)
        Me.Text調査吹抜縦.TabIndex = 32
        Me.Text調査吹抜縦.Tag = "71"
        '
        'Radio調査吹抜２
        '
        Me.Radio調査吹抜２.AutoSize = True
        Me.Radio調査吹抜２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査吹抜２.Location = New System.Drawing.Point(18, 45)
        Me.Radio調査吹抜２.Name = "Radio調査吹抜２"
        Me.Radio調査吹抜２.Size = New System.Drawing.Size(83, 16)
        Me.Radio調査吹抜２.TabIndex = 2
        Me.Radio調査吹抜２.TabStop = True
        Me.Radio調査吹抜２.Text = "吹き抜け無"
        Me.Radio調査吹抜２.UseVisualStyleBackColor = False
        '
        'Radio調査吹抜１
        '
        Me.Radio調査吹抜１.AutoSize = True
        Me.Radio調査吹抜１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査吹抜１.Location = New System.Drawing.Point(18, 10)
        Me.Radio調査吹抜１.Name = "Radio調査吹抜１"
        Me.Radio調査吹抜１.Size = New System.Drawing.Size(83, 16)
        Me.Radio調査吹抜１.TabIndex = 1
        Me.Radio調査吹抜１.TabStop = True
        Me.Radio調査吹抜１.Text = "吹き抜け有"
        Me.Radio調査吹抜１.UseVisualStyleBackColor = False
        '
        'GroupBox33
        '
        Me.GroupBox33.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox33.Controls.Add(Me.Radio調査火合板３)
        Me.GroupBox33.Controls.Add(Me.Radio調査火合板２)
        Me.GroupBox33.Controls.Add(Me.Radio調査火合板１)
        Me.GroupBox33.ForeColor = System.Drawing.Color.Black
        Me.GroupBox33.Location = New System.Drawing.Point(374, 481)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(126, 65)
        Me.GroupBox33.TabIndex = 30
        Me.GroupBox33.TabStop = False
        '
        'Radio調査火合板３
        '
        Me.Radio調査火合板３.AutoSize = True
        Me.Radio調査火合板３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査火合板３.Location = New System.Drawing.Point(18, 46)
        Me.Radio調査火合板３.Name = "Radio調査火合板３"
    End Sub
End Class
