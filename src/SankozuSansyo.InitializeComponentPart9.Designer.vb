Partial Class SankozuSansyo
    Inherits System.Windows.Forms.Form

    '注意: 以下のプロシージャは、Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart9()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SankozuSansyo))
        '
        'Text診断技術者１０
        '
        Me.Text診断技術者１０.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text診断技術者１０.Location = New System.Drawing.Point(210, 111)
        Me.Text診断技術者１０.Name = "Text診断技術者１０"
        Me.Text診断技術者１０.Size = New System.Drawing.Size(377, 19)
        Me.Text診断技術者１０.TabIndex = 39
        Me.Text診断技術者１０.Tag = "110"
        '
        'Text診断技術者１
        '
        Me.Text診断技術者１.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text診断技術者１.Location = New System.Drawing.Point(210, 18)
        Me.Text診断技術者１.Name = "Text診断技術者１"
        Me.Text診断技術者１.Size = New System.Drawing.Size(377, 19)
        Me.Text診断技術者１.TabIndex = 38
        Me.Text診断技術者１.Tag = "101"
        '
        'Radio建築士３
        '
        Me.Radio建築士３.AutoSize = True
        Me.Radio建築士３.BackColor = System.Drawing.Color.White
        Me.Radio建築士３.Location = New System.Drawing.Point(468, 43)
        Me.Radio建築士３.Name = "Radio建築士３"
        Me.Radio建築士３.Size = New System.Drawing.Size(119, 16)
        Me.Radio建築士３.TabIndex = 3
        Me.Radio建築士３.TabStop = True
        Me.Radio建築士３.Text = "木造建築士事務所"
        Me.Radio建築士３.UseVisualStyleBackColor = False
        '
        'Radio建築士２
        '
        Me.Radio建築士２.AutoSize = True
        Me.Radio建築士２.BackColor = System.Drawing.Color.White
        Me.Radio建築士２.Location = New System.Drawing.Point(339, 43)
        Me.Radio建築士２.Name = "Radio建築士２"
        Me.Radio建築士２.Size = New System.Drawing.Size(119, 16)
        Me.Radio建築士２.TabIndex = 2
        Me.Radio建築士２.TabStop = True
        Me.Radio建築士２.Text = "二級建築士事務所"
        Me.Radio建築士２.UseVisualStyleBackColor = False
        '
        'Radio建築士１
        '
        Me.Radio建築士１.AutoSize = True
        Me.Radio建築士１.BackColor = System.Drawing.Color.White
        Me.Radio建築士１.Location = New System.Drawing.Point(210, 43)
        Me.Radio建築士１.Name = "Radio建築士１"
        Me.Radio建築士１.Size = New System.Drawing.Size(119, 16)
        Me.Radio建築士１.TabIndex = 1
        Me.Radio建築士１.TabStop = True
        Me.Radio建築士１.Text = "一級建築士事務所"
        Me.Radio建築士１.UseVisualStyleBackColor = False
        '
        'Panel設定ボタン
        '
        Me.Panel設定ボタン.BackColor = System.Drawing.SystemColors.Control
        Me.Panel設定ボタン.Controls.Add(Me.Button終了)
        Me.Panel設定ボタン.Controls.Add(Me.Button上書保存)
        Me.Panel設定ボタン.Location = New System.Drawing.Point(410, 230)
        Me.Panel設定ボタン.Name = "Panel設定ボタン"
        Me.Panel設定ボタン.Size = New System.Drawing.Size(314, 28)
        Me.Panel設定ボタン.TabIndex = 19
        Me.Panel設定ボタン.Visible = False
        '
        'Button終了
        '
        Me.Button終了.Location = New System.Drawing.Point(191, 3)
        Me.Button終了.Name = "Button終了"
        Me.Button終了.Size = New System.Drawing.Size(120, 22)
        Me.Button終了.TabIndex = 2
        Me.Button終了.Text = "終　　了"
        Me.Button終了.UseVisualStyleBackColor = True
        '
        'Button上書保存
        '
        Me.Button上書保存.Location = New System.Drawing.Point(3, 3)
        Me.Button上書保存.Name = "Button上書保存"
        Me.Button上書保存.Size = New System.Drawing.Size(120, 22)
        Me.Button上書保存.TabIndex = 0
        Me.Button上書保存.Tag = ""
        Me.Button上書保存.Text = "設　　定"
        Me.Button上書保存.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Teal
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Controls.Add(Me.Label194)
        Me.Panel7.Controls.Add(Me.Label193)
        Me.Panel7.Controls.Add(Me.Label192)
        Me.Panel7.Controls.Add(Me.Label191)
        Me.Panel7.Controls.Add(Me.Label190)
        Me.Panel7.Controls.Add(Me.Label189)
        Me.Panel7.Controls.Add(Me.Label188)
        Me.Panel7.Controls.Add(Me.Label187)
        Me.Panel7.Controls.Add(Me.Label186)
        Me.Panel7.Controls.Add(Me.Label185)
        Me.Panel7.Controls.Add(Me.Label45)
        Me.Panel7.Controls.Add(Me.Label14)
        Me.Panel7.Controls.Add(Me.Button短辺割増２)
        Me.Panel7.Location = New System.Drawing.Point(841, 350)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(415, 245)
        Me.Panel7.TabIndex = 20
        '
        'Label194
        '
        Me.Label194.AutoSize = True
        Me.Label194.BackColor = System.Drawing.Color.Teal
        Me.Label194.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label194.ForeColor = System.Drawing.Color.White
        Me.Label194.Location = New System.Drawing.Point(114, 210)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(149, 12)
        Me.Label194.TabIndex = 24
        Me.Label194.Text = "３階建は、１階または２階"
        Me.Label194.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label193
        '
        Me.Label193.AutoSize = True
        Me.Label193.BackColor = System.Drawing.Color.Teal
        Me.Label193.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label193.ForeColor = System.Drawing.Color.White
        Me.Label193.Location = New System.Drawing.Point(114, 190)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(89, 12)
        Me.Label193.TabIndex = 23
        Me.Label193.Text = "２階建は、１階"
        Me.Label193.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label192
        '
        Me.Label192.AutoSize = True
        Me.Label192.BackColor = System.Drawing.Color.Teal
        Me.Label192.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label192.ForeColor = System.Drawing.Color.White
        Me.Label192.Location = New System.Drawing.Point(114, 170)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(173, 12)
        Me.Label192.TabIndex = 22
        Me.Label192.Text = "平家建は無いので、１階と記入"
        Me.Label192.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label191
        '
        Me.Label191.AutoSize = True
        Me.Label191.BackColor = System.Drawing.Color.Teal
        Me.Label191.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label191.ForeColor = System.Drawing.Color.White
        Me.Label191.Location = New System.Drawing.Point(59, 170)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(41, 12)
        Me.Label191.TabIndex = 21
        Me.Label191.Text = "対象階"
        Me.Label191.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label190
        '
        Me.Label190.AutoSize = True
        Me.Label190.BackColor = System.Drawing.Color.Teal
        Me.Label190.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label190.ForeColor = System.Drawing.Color.White
        Me.Label190.Location = New System.Drawing.Point(33, 150)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(293, 12)
        Me.Label190.TabIndex = 20
        Me.Label190.Text = "略算必要耐力（充足率）で「必耐１」を選択した場合"
        Me.Label190.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label189
        '
        Me.Label189.AutoSize = True
        Me.Label189.BackColor = System.Drawing.Color.Teal
        Me.Label189.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label189.ForeColor = System.Drawing.Color.Yellow
        Me.Label189.Location = New System.Drawing.Point(20, 130)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New System.Drawing.Size(365, 12)
        Me.Label189.TabIndex = 19
        Me.Label189.Text = "各階の床面積を考慮した必要耐力の算出法「精算法」を用いる場合"
        Me.Label189.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label188
        '
        Me.Label188.AutoSize = True
        Me.Label188.BackColor = System.Drawing.Color.Teal
        Me.Label188.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label188.ForeColor = System.Drawing.Color.White
        Me.Label188.Location = New System.Drawing.Point(114, 94)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(149, 12)
        Me.Label188.TabIndex = 18
        Me.Label188.Text = "３階建は、１階または２階"
        Me.Label188.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label187
        '
        Me.Label187.AutoSize = True
        Me.Label187.BackColor = System.Drawing.Color.Teal
        Me.Label187.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label187.ForeColor = System.Drawing.Color.White
        Me.Label187.Location = New System.Drawing.Point(114, 74)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(89, 12)
        Me.Label187.TabIndex = 17
        Me.Label187.Text = "２階建は、１階"
        Me.Label187.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.BackColor = System.Drawing.Color.Teal
        Me.Label186.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label186.ForeColor = System.Drawing.Color.White
        Me.Label186.Location = New System.Drawing.Point(114, 54)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(173, 12)
        Me.Label186.TabIndex = 16
        Me.Label186.Text = "平家建は無いので、１階と記入"
        Me.Label186.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.BackColor = System.Drawing.Color.Teal
        Me.Label185.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label185.ForeColor = System.Drawing.Color.White
        Me.Label185.Location = New System.Drawing.Point(59, 54)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(41, 12)
        Me.Label185.TabIndex = 15
        Me.Label185.Text = "対象階"
        Me.Label185.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Teal
        Me.Label45.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.White
        Me.Label45.Location = New System.Drawing.Point(33, 34)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(293, 12)
        Me.Label45.TabIndex = 14
        Me.Label45.Text = "略算必要耐力（充足率）で「必耐１」を選択した場合"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Teal
        Me.Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Yellow
        Me.Label14.Location = New System.Drawing.Point(20, 14)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(377, 12)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "各階の床面積を考慮した必要耐力の算出法「精算法」を用いない場合"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button短辺割増２
        '
        Me.Button短辺割増２.Location = New System.Drawing.Point(311, 204)
        Me.Button短辺割増２.Name = "Button短辺割増２"
        Me.Button短辺割増２.Size = New System.Drawing.Size(91, 22)
        Me.Button短辺割増２.TabIndex = 1
        Me.Button短辺割増２.Tag = "2"
        Me.Button短辺割増２.Text = "戻　　る"
        Me.Button短辺割増２.UseVisualStyleBackColor = True
        '
        'Group任意文字Ｙ
        '
        Me.Group任意文字Ｙ.BackColor = System.Drawing.SystemColors.Control
        Me.Group任意文字Ｙ.Controls.Add(Me.DataGridView任意Ｙ)
        Me.Group任意文字Ｙ.ForeColor = System.Drawing.Color.Black
        Me.Group任意文字Ｙ.Location = New System.Drawing.Point(27, 260)
        Me.Group任意文字Ｙ.Name = "Group任意文字Ｙ"
        Me.Group任意文字Ｙ.Size = New System.Drawing.Size(294, 150)
        Me.Group任意文字Ｙ.TabIndex = 24
        Me.Group任意文字Ｙ.TabStop = False
        Me.Group任意文字Ｙ.Text = "Ｙ通り任意文字に変更"
        Me.Group任意文字Ｙ.Visible = False
        '
        'DataGridView任意Ｙ
        '
        Me.DataGridView任意Ｙ.AllowUserToAddRows = False
        Me.DataGridView任意Ｙ.AllowUserToDeleteRows = False
        Me.DataGridView任意Ｙ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView任意Ｙ.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.DataGridView任意Ｙ.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView任意Ｙ.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DataGridView任意Ｙ.Location = New System.Drawing.Point(10, 18)
        Me.DataGridView任意Ｙ.MultiSelect = False
        Me.DataGridView任意Ｙ.Name = "DataGridView任意Ｙ"
        Me.DataGridView任意Ｙ.RowTemplate.Height = 21
        Me.DataGridView任意Ｙ.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView任意Ｙ.Size = New System.Drawing.Size(275, 125)
        Me.DataGridView任意Ｙ.TabIndex = 0
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "ＤＦ通芯名"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.ToolTipText = "デフォルトを示す"
        Me.DataGridViewTextBoxColumn1.Width = 107
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "任意通芯名"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 107
        '
        'Button戻る
        '
        Me.Button戻る.Location = New System.Drawing.Point(95, 216)
        Me.Button戻る.Name = "Button戻る"
        Me.Button戻る.Size = New System.Drawing.Size(79, 21)
        Me.Button戻る.TabIndex = 23
        Me.Button戻る.Tag = "2"
        Me.Button戻る.Text = "戻　る"
        Me.Button戻る.UseVisualStyleBackColor = True
        Me.Button戻る.Visible = False
        '
        'Group任意文字Ｘ
        '
        Me.Group任意文字Ｘ.BackColor = System.Drawing.SystemColors.Control
        Me.Group任意文字Ｘ.Controls.Add(Me.DataGridView任意Ｘ)
        Me.Group任意文字Ｘ.ForeColor = System.Drawing.Color.Black
        Me.Group任意文字Ｘ.Location = New System.Drawing.Point(482, 268)
        Me.Group任意文字Ｘ.Name = "Group任意文字Ｘ"
        Me.Group任意文字Ｘ.Size = New System.Drawing.Size(294, 150)
        Me.Group任意文字Ｘ.TabIndex = 22
        Me.Group任意文字Ｘ.TabStop = False
        Me.Group任意文字Ｘ.Text = "Ｘ通り任意文字に変更"
        Me.Group任意文字Ｘ.Visible = False
        '
        'DataGridView任意Ｘ
        '
        Me.DataGridView任意Ｘ.AllowUserToAddRows = False
        Me.DataGridView任意Ｘ.AllowUserToDeleteRows = False
        Me.DataGridView任意Ｘ.AllowUserToResizeColumns = False
        Me.DataGridView任意Ｘ.AllowUserToResizeRows = False
        Me.DataGridView任意Ｘ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView任意Ｘ.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.DataGridView任意Ｘ.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView任意Ｘ.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DataGridView任意Ｘ.Location = New System.Drawing.Point(10, 18)
        Me.DataGridView任意Ｘ.MultiSelect = False
        Me.DataGridView任意Ｘ.Name = "DataGridView任意Ｘ"
        Me.DataGridView任意Ｘ.RowTemplate.Height = 21
        Me.DataGridView任意Ｘ.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView任意Ｘ.Size = New System.Drawing.Size(275, 125)
        Me.DataGridView任意Ｘ.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.HeaderText = "ＤＦ通芯名"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.ToolTipText = "デフォルトを示す"
        Me.Column1.Width = 107
        '
        'Column2
        '
        Me.Column2.HeaderText = "任意通芯名"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 107
        '
        'Button設定
        '
        Me.Button設定.Location = New System.Drawing.Point(12, 216)
        Me.Button設定.Name = "Button設定"
        Me.Button設定.Size = New System.Drawing.Size(79, 21)
        Me.Button設定.TabIndex = 25
        Me.Button設定.Tag = "1"
        Me.Button設定.Text = "設　定"
        Me.Button設定.UseVisualStyleBackColor = True
        Me.Button設定.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(393, 384)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(78, 16)
        Me.ListBox1.TabIndex = 26
        Me.ListBox1.Visible = False
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 12
        Me.ListBox2.Location = New System.Drawing.Point(393, 406)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(78, 16)
        Me.ListBox2.TabIndex = 27
        Me.ListBox2.Visible = False
        '
        'Group水平構面仕様
        '
        Me.Group水平構面仕様.BackColor = System.Drawing.SystemColors.Control
        Me.Group水平構面仕様.Controls.Add(Me.Label仕様番号)
        Me.Group水平構面仕様.Controls.Add(Me.Check最前面)
        Me.Group水平構面仕様.Controls.Add(Me.Label25)
        Me.Group水平構面仕様.Controls.Add(Me.ListView3)
        Me.Group水平構面仕様.ForeColor = System.Drawing.Color.Black
        Me.Group水平構面仕様.Location = New System.Drawing.Point(76, 275)
        Me.Group水平構面仕様.Name = "Group水平構面仕様"
        Me.Group水平構面仕様.Size = New System.Drawing.Size(768, 250)
        Me.Group水平構面仕様.TabIndex = 28
        Me.Group水平構面仕様.TabStop = False
        Me.Group水平構面仕様.Visible = False
        '
        'Label仕様番号
        '
        Me.Label仕様番号.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label仕様番号.BackColor = System.Drawing.Color.White
        Me.Label仕様番号.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label仕様番号.ForeColor = System.Drawing.Color.Red
        Me.Label仕様番号.Location = New System.Drawing.Point(180, 219)
        Me.Label仕様番号.Name = "Label仕様番号"
        Me.Label仕様番号.Size = New System.Drawing.Size(40, 20)
        Me.Label仕様番号.TabIndex = 7
        Me.Label仕様番号.Tag = ""
        Me.Label仕様番号.Text = "番号"
        Me.Label仕様番号.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Check最前面
        '
        Me.Check最前面.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Check最前面.AutoSize = True
        Me.Check最前面.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check最前面.Location = New System.Drawing.Point(600, 221)
        Me.Check最前面.Name = "Check最前面"
        Me.Check最前面.Size = New System.Drawing.Size(142, 19)
        Me.Check最前面.TabIndex = 6
        Me.Check最前面.Text = "表示位置を最前面"
        Me.Check最前面.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(78, 221)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(104, 16)
        Me.Label25.TabIndex = 3
        Me.Label25.Text = "水平構面仕様"
        '
        'ListView3
        '
        Me.ListView3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ListView3.AutoArrange = False
        Me.ListView3.BackColor = System.Drawing.Color.White
        Me.ListView3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListView3.FullRowSelect = True
        Me.ListView3.GridLines = True
        Me.ListView3.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView3.Location = New System.Drawing.Point(4, 12)
        Me.ListView3.MultiSelect = False
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(760, 200)
        Me.ListView3.TabIndex = 1
        Me.ListView3.UseCompatibleStateImageBehavior = False
        Me.ListView3.View = System.Windows.Forms.View.Details
        '
        'Radio地盤状況10
        '
        Me.Radio地盤状況10.AutoSize = True
        Me.Radio地盤状況10.BackColor = System.Drawing.SystemColors.Control
        Me.Radio地盤状況10.Location = New System.Drawing.Point(174, 61)
        Me.Radio地盤状況10.Name = "Radio地盤状況10"
        Me.Radio地盤状況10.Size = New System.Drawing.Size(167, 16)
        Me.Radio地盤状況10.TabIndex = 54
        Me.Radio地盤状況10.TabStop = True
        Me.Radio地盤状況10.Text = "長期許容耐力 50kN/㎡以上"
        Me.Radio地盤状況10.UseVisualStyleBackColor = False
        '
        'Radio地盤状況11
        '
        Me.Radio地盤状況11.AutoSize = True
        Me.Radio地盤状況11.BackColor = System.Drawing.SystemColors.Control
        Me.Radio地盤状況11.Location = New System.Drawing.Point(174, 138)
        Me.Radio地盤状況11.Name = "Radio地盤状況11"
        Me.Radio地盤状況11.Size = New System.Drawing.Size(245, 16)
        Me.Radio地盤状況11.TabIndex = 55
        Me.Radio地盤状況11.TabStop = True
        Me.Radio地盤状況11.Text = "長期許容耐力 20kN/㎡以上、50kN/㎡未満"
        Me.Radio地盤状況11.UseVisualStyleBackColor = False
        '
        'SankozuSansyo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(916, 750)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Group水平構面仕様)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Group任意文字Ｙ)
        Me.Controls.Add(Me.Button設定)
        Me.Controls.Add(Me.Button戻る)
        Me.Controls.Add(Me.Group任意文字Ｘ)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Group階数)
        Me.Controls.Add(Me.Group重心剛心)
        Me.Controls.Add(Me.Panel制震金具表)
        Me.Controls.Add(Me.Label隅部注意書)
        Me.Controls.Add(Me.Panel隅部判定表)
        Me.Controls.Add(Me.Group隅部片方向)
        Me.Controls.Add(Me.Group隅部両方向)
        Me.Controls.Add(Me.Group直下率)
        Me.Controls.Add(Me.Panel設定ボタン)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SankozuSansyo"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "　参考図"
        Me.Group階数.ResumeLayout(False)
        Me.Group直下率.ResumeLayout(False)
        Me.Group直下率.PerformLayout()
        Me.Group隅部両方向.ResumeLayout(False)
        Me.Group隅部両方向.PerformLayout()
        Me.Group隅部片方向.ResumeLayout(False)
        Me.Group隅部片方向.PerformLayout()
        Me.Panel隅部判定表.ResumeLayout(False)
        Me.Panel隅部判定表.PerformLayout()
        Me.Panel制震金具表.ResumeLayout(False)
        Me.Panel制震金具表.PerformLayout()
        Me.Group重心剛心.ResumeLayout(False)
        Me.Group重心剛心.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox39.ResumeLayout(False)
        Me.GroupBox39.PerformLayout()
        Me.GroupBox38.ResumeLayout(False)
        Me.GroupBox38.PerformLayout()
        Me.GroupBox36.ResumeLayout(False)
        Me.GroupBox36.PerformLayout()
        Me.GroupBox37.ResumeLayout(False)
        Me.GroupBox37.PerformLayout()
        Me.GroupBox35.ResumeLayout(False)
        Me.GroupBox35.PerformLayout()
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox33.PerformLayout()
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox32.PerformLayout()
        Me.GroupBox34.ResumeLayout(False)
        Me.GroupBox34.PerformLayout()
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox31.PerformLayout()
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox46.ResumeLayout(False)
        Me.GroupBox46.PerformLayout()
        Me.GroupBox45.ResumeLayout(False)
        Me.GroupBox45.PerformLayout()
        Me.GroupBox44.ResumeLayout(False)
        Me.GroupBox44.PerformLayout()
        Me.GroupBox43.ResumeLayout(False)
        Me.GroupBox43.PerformLayout()
        Me.GroupBox42.ResumeLayout(False)
        Me.GroupBox42.PerformLayout()
        Me.GroupBox41.ResumeLayout(False)
        Me.GroupBox41.PerformLayout()
        Me.GroupBox40.ResumeLayout(False)
        Me.GroupBox40.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox48.ResumeLayout(False)
        Me.GroupBox48.PerformLayout()
        Me.GroupBox47.ResumeLayout(False)
        Me.GroupBox47.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.GroupBox50.ResumeLayout(False)
        Me.GroupBox53.ResumeLayout(False)
        Me.GroupBox53.PerformLayout()
        Me.GroupBox52.ResumeLayout(False)
        Me.GroupBox52.PerformLayout()
        Me.GroupBox51.ResumeLayout(False)
        Me.GroupBox51.PerformLayout()
        Me.GroupBox49.ResumeLayout(False)
        Me.GroupBox49.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.GroupBox55.ResumeLayout(False)
        Me.GroupBox55.PerformLayout()
        Me.GroupBox54.ResumeLayout(False)
        Me.GroupBox54.PerformLayout()
        Me.Panel設定ボタン.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Group任意文字Ｙ.ResumeLayout(False)
        CType(Me.DataGridView任意Ｙ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Group任意文字Ｘ.ResumeLayout(False)
        CType(Me.DataGridView任意Ｘ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Group水平構面仕様.ResumeLayout(False)
        Me.Group水平構面仕様.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
