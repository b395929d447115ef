Partial Class maincad
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart18()
        Me.Radio基礎良い１.Location = New System.Drawing.Point(168, 70)
        Me.Radio基礎良い１.Name = "Radio基礎良い１"
        Me.Radio基礎良い１.Size = New System.Drawing.Size(95, 16)
        Me.Radio基礎良い１.TabIndex = 55
        Me.Radio基礎良い１.TabStop = True
        Me.Radio基礎良い１.Text = "安全である。"
        Me.Radio基礎良い１.UseVisualStyleBackColor = False
        '
        'Label214
        '
        Me.Label214.BackColor = System.Drawing.SystemColors.Control
        Me.Label214.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label214.Location = New System.Drawing.Point(85, 148)
        Me.Label214.Name = "Label214"
        Me.Label214.Size = New System.Drawing.Size(70, 25)
        Me.Label214.TabIndex = 54
        Me.Label214.Text = "非常に悪い地盤"
        Me.Label214.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label213
        '
        Me.Label213.AutoSize = True
        Me.Label213.BackColor = System.Drawing.SystemColors.Control
        Me.Label213.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label213.Location = New System.Drawing.Point(82, 109)
        Me.Label213.Name = "Label213"
        Me.Label213.Size = New System.Drawing.Size(77, 12)
        Me.Label213.TabIndex = 53
        Me.Label213.Text = "やや悪い地盤"
        '
        'Label212
        '
        Me.Label212.BackColor = System.Drawing.SystemColors.Control
        Me.Label212.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label212.Location = New System.Drawing.Point(85, 65)
        Me.Label212.Name = "Label212"
        Me.Label212.Size = New System.Drawing.Size(69, 25)
        Me.Label212.TabIndex = 52
        Me.Label212.Text = "良い・普通の地盤"
        Me.Label212.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label211
        '
        Me.Label211.AutoSize = True
        Me.Label211.BackColor = System.Drawing.SystemColors.Control
        Me.Label211.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label211.Location = New System.Drawing.Point(10, 155)
        Me.Label211.Name = "Label211"
        Me.Label211.Size = New System.Drawing.Size(65, 12)
        Me.Label211.TabIndex = 51
        Me.Label211.Text = "第３種地盤"
        '
        'Label210
        '
        Me.Label210.AutoSize = True
        Me.Label210.BackColor = System.Drawing.SystemColors.Control
        Me.Label210.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label210.Location = New System.Drawing.Point(10, 100)
        Me.Label210.Name = "Label210"
        Me.Label210.Size = New System.Drawing.Size(65, 12)
        Me.Label210.TabIndex = 50
        Me.Label210.Text = "第２種地盤"
        '
        'Label209
        '
        Me.Label209.AutoSize = True
        Me.Label209.BackColor = System.Drawing.SystemColors.Control
        Me.Label209.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label209.Location = New System.Drawing.Point(10, 65)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New System.Drawing.Size(65, 12)
        Me.Label209.TabIndex = 49
        Me.Label209.Text = "第１種地盤"
        '
        'Label208
        '
        Me.Label208.AutoSize = True
        Me.Label208.BackColor = System.Drawing.SystemColors.Control
        Me.Label208.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label208.Location = New System.Drawing.Point(565, 36)
        Me.Label208.Name = "Label208"
        Me.Label208.Size = New System.Drawing.Size(173, 12)
        Me.Label208.TabIndex = 48
        Me.Label208.Text = "玉石、石積みブロック基礎など"
        '
        'Label206
        '
        Me.Label206.AutoSize = True
        Me.Label206.BackColor = System.Drawing.SystemColors.Control
        Me.Label206.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label206.Location = New System.Drawing.Point(385, 44)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(113, 12)
        Me.Label206.TabIndex = 46
        Me.Label206.Text = "鉄筋が入っていない"
        '
        'Label205
        '
        Me.Label205.AutoSize = True
        Me.Label205.BackColor = System.Drawing.SystemColors.Control
        Me.Label205.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label205.Location = New System.Drawing.Point(200, 44)
        Me.Label205.Name = "Label205"
        Me.Label205.Size = New System.Drawing.Size(101, 12)
        Me.Label205.TabIndex = 45
        Me.Label205.Text = "鉄筋が入っている"
        '
        'Label204
        '
        Me.Label204.AutoSize = True
        Me.Label204.BackColor = System.Drawing.SystemColors.Control
        Me.Label204.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label204.Location = New System.Drawing.Point(280, 25)
        Me.Label204.Name = "Label204"
        Me.Label204.Size = New System.Drawing.Size(149, 12)
        Me.Label204.TabIndex = 44
        Me.Label204.Text = "杭基礎、布基礎、ベタ基礎"
        '
        'Label203
        '
        Me.Label203.AutoSize = True
        Me.Label203.BackColor = System.Drawing.SystemColors.Control
        Me.Label203.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label203.Location = New System.Drawing.Point(10, 36)
        Me.Label203.Name = "Label203"
        Me.Label203.Size = New System.Drawing.Size(65, 12)
        Me.Label203.TabIndex = 43
        Me.Label203.Text = "告示1793号"
        '
        'Label202
        '
        Me.Label202.AutoSize = True
        Me.Label202.BackColor = System.Drawing.SystemColors.Control
        Me.Label202.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label202.Location = New System.Drawing.Point(87, 36)
        Me.Label202.Name = "Label202"
        Me.Label202.Size = New System.Drawing.Size(65, 12)
        Me.Label202.TabIndex = 42
        Me.Label202.Text = "地盤の種類"
        '
        'ShapeContainer11
        '
        Me.ShapeContainer11.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer11.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer11.Name = "ShapeContainer11"
        Me.ShapeContainer11.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape184, Me.LineShape183, Me.LineShape182, Me.LineShape181, Me.LineShape180, Me.LineShape179, Me.LineShape178, Me.LineShape177, Me.LineShape176, Me.LineShape175, Me.LineShape174, Me.LineShape173, Me.LineShape172})
        Me.ShapeContainer11.Size = New System.Drawing.Size(787, 182)
        Me.ShapeContainer11.TabIndex = 0
        Me.ShapeContainer11.TabStop = False
        '
        'LineShape184
        '
        Me.LineShape184.Name = "LineShape184"
        Me.LineShape184.X1 = 75
        Me.LineShape184.X2 = 778
        Me.LineShape184.Y1 = 83
        Me.LineShape184.Y2 = 83
        '
        'LineShape183
        '
        Me.LineShape183.Name = "LineShape183"
        Me.LineShape183.X1 = 3
        Me.LineShape183.X2 = 778
        Me.LineShape183.Y1 = 121
        Me.LineShape183.Y2 = 121
        '
        'LineShape182
        '
        Me.LineShape182.Name = "LineShape182"
        Me.LineShape182.X1 = 3
        Me.LineShape182.X2 = 75
        Me.LineShape182.Y1 = 65
        Me.LineShape182.Y2 = 65
        '
        'LineShape181
        '
        Me.LineShape181.Name = "LineShape181"
        Me.LineShape181.X1 = 160
        Me.LineShape181.X2 = 534
        Me.LineShape181.Y1 = 25
        Me.LineShape181.Y2 = 25
        '
        'LineShape180
        '
        Me.LineShape180.Name = "LineShape180"
        Me.LineShape180.X1 = 3
        Me.LineShape180.X2 = 778
        Me.LineShape180.Y1 = 45
        Me.LineShape180.Y2 = 45
        '
        'LineShape179
        '
        Me.LineShape179.Name = "LineShape179"
        Me.LineShape179.X1 = 3
        Me.LineShape179.X2 = 778
        Me.LineShape179.Y1 = 173
        Me.LineShape179.Y2 = 173
        '
        'LineShape178
        '
        Me.LineShape178.Name = "LineShape178"
        Me.LineShape178.X1 = 3
        Me.LineShape178.X2 = 778
        Me.LineShape178.Y1 = 5
        Me.LineShape178.Y2 = 5
        '
        'LineShape177
        '
        Me.LineShape177.Name = "LineShape177"
        Me.LineShape177.X1 = 778
        Me.LineShape177.X2 = 778
        Me.LineShape177.Y1 = 6
        Me.LineShape177.Y2 = 173
        '
        'LineShape176
        '
        Me.LineShape176.Name = "LineShape176"
        Me.LineShape176.X1 = 534
        Me.LineShape176.X2 = 534
        Me.LineShape176.Y1 = 5
        Me.LineShape176.Y2 = 173
        '
        'LineShape175
        '
        Me.LineShape175.Name = "LineShape175"
        Me.LineShape175.X1 = 347
        Me.LineShape175.X2 = 347
        Me.LineShape175.Y1 = 25
        Me.LineShape175.Y2 = 173
        '
        'LineShape174
        '
        Me.LineShape174.Name = "LineShape174"
        Me.LineShape174.X1 = 160
        Me.LineShape174.X2 = 160
        Me.LineShape174.Y1 = 5
        Me.LineShape174.Y2 = 173
        '
        'LineShape173
        '
        Me.LineShape173.Name = "LineShape173"
        Me.LineShape173.X1 = 75
        Me.LineShape173.X2 = 75
        Me.LineShape173.Y1 = 5
        Me.LineShape173.Y2 = 173
        '
        'LineShape172
        '
        Me.LineShape172.Name = "LineShape172"
        Me.LineShape172.X1 = 3
        Me.LineShape172.X2 = 3
        Me.LineShape172.Y1 = 5
        Me.LineShape172.Y2 = 173
        '
        'GroupBox26
        '
        Me.GroupBox26.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox26.Controls.Add(Me.Text精密地盤所見)
        Me.GroupBox26.Controls.Add(Me.Check精密地盤７)
        Me.GroupBox26.Controls.Add(Me.Check精密地盤６)
        Me.GroupBox26.Controls.Add(Me.Check精密地盤５)
        Me.GroupBox26.Controls.Add(Me.Check精密地盤４)
        Me.GroupBox26.Controls.Add(Me.Check精密地盤３)
        Me.GroupBox26.Controls.Add(Me.Check精密地盤２)
        Me.GroupBox26.Controls.Add(Me.Check精密地盤１)
        Me.GroupBox26.ForeColor = System.Drawing.Color.Black
        Me.GroupBox26.Location = New System.Drawing.Point(5, 10)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(793, 198)
        Me.GroupBox26.TabIndex = 0
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "地盤"
        '
        'Text精密地盤所見
        '
        Me.Text精密地盤所見.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text精密地盤所見.Location = New System.Drawing.Point(115, 150)
        Me.Text精密地盤所見.Multiline = True
        Me.Text精密地盤所見.Name = "Text精密地盤所見"
        Me.Text精密地盤所見.Size = New System.Drawing.Size(428, 32)
        Me.Text精密地盤所見.TabIndex = 8
        Me.Text精密地盤所見.Tag = "51"
        Me.Text精密地盤所見.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０"
        '
        'Check精密地盤７
        '
        Me.Check精密地盤７.AutoSize = True
        Me.Check精密地盤７.BackColor = System.Drawing.SystemColors.Control
        Me.Check精密地盤７.Location = New System.Drawing.Point(13, 150)
        Me.Check精密地盤７.Name = "Check精密地盤７"
        Me.Check精密地盤７.Size = New System.Drawing.Size(96, 16)
        Me.Check精密地盤７.TabIndex = 7
        Me.Check精密地盤７.Text = "その他の所見"
        Me.Check精密地盤７.UseVisualStyleBackColor = False
        '
        'Check精密地盤６
        '
        Me.Check精密地盤６.AutoSize = True
        Me.Check精密地盤６.BackColor = System.Drawing.SystemColors.Control
        Me.Check精密地盤６.Location = New System.Drawing.Point(13, 128)
        Me.Check精密地盤６.Name = "Check精密地盤６"
        Me.Check精密地盤６.Size = New System.Drawing.Size(402, 16)
        Me.Check精密地盤６.TabIndex = 6
        Me.Check精密地盤６.Text = "ｽｳｪｰﾃﾞﾝ式ｻｳﾝﾃﾞｨﾝｸﾞ試験等で、地耐力30kN/m2以下の層が3m以上ある。"
        Me.Check精密地盤６.UseVisualStyleBackColor = False
        '
        'Check精密地盤５
        '
        Me.Check精密地盤５.AutoSize = True
        Me.Check精密地盤５.BackColor = System.Drawing.SystemColors.Control
        Me.Check精密地盤５.Location = New System.Drawing.Point(13, 106)
        Me.Check精密地盤５.Name = "Check精密地盤５"
        Me.Check精密地盤５.Size = New System.Drawing.Size(228, 16)
        Me.Check精密地盤５.TabIndex = 5
        Me.Check精密地盤５.Text = "河川・湖沼・池などの埋立地である。"
        Me.Check精密地盤５.UseVisualStyleBackColor = False
        '
        'Check精密地盤４
        '
        Me.Check精密地盤４.AutoSize = True
        Me.Check精密地盤４.BackColor = System.Drawing.SystemColors.Control
        Me.Check精密地盤４.Location = New System.Drawing.Point(13, 84)
        Me.Check精密地盤４.Name = "Check精密地盤４"
        Me.Check精密地盤４.Size = New System.Drawing.Size(252, 16)
        Me.Check精密地盤４.TabIndex = 4
        Me.Check精密地盤４.Text = "田畑の造成地で、造成後５年以内である。"
        Me.Check精密地盤４.UseVisualStyleBackColor = False
        '
        'Check精密地盤３
        '
        Me.Check精密地盤３.AutoSize = True
        Me.Check精密地盤３.BackColor = System.Drawing.SystemColors.Control
        Me.Check精密地盤３.Location = New System.Drawing.Point(13, 62)
        Me.Check精密地盤３.Name = "Check精密地盤３"
        Me.Check精密地盤３.Size = New System.Drawing.Size(336, 16)
        Me.Check精密地盤３.TabIndex = 3
        Me.Check精密地盤３.Text = "付近は液状化の可能性があると言われている地域である。"
        Me.Check精密地盤３.UseVisualStyleBackColor = False
        '
        'Check精密地盤２
        '
        Me.Check精密地盤２.AutoSize = True
        Me.Check精密地盤２.BackColor = System.Drawing.SystemColors.Control
        Me.Check精密地盤２.Location = New System.Drawing.Point(13, 40)
        Me.Check精密地盤２.Name = "Check精密地盤２"
        Me.Check精密地盤２.Size = New System.Drawing.Size(228, 16)
        Me.Check精密地盤２.TabIndex = 1
        Me.Check精密地盤２.Text = "建物周囲に、1.5m以上の擁壁がある。"
        Me.Check精密地盤２.UseVisualStyleBackColor = False
        '
        'Check精密地盤１
        '
        Me.Check精密地盤１.AutoSize = True
        Me.Check精密地盤１.BackColor = System.Drawing.SystemColors.Control
        Me.Check精密地盤１.Location = New System.Drawing.Point(13, 18)
        Me.Check精密地盤１.Name = "Check精密地盤１"
        Me.Check精密地盤１.Size = New System.Drawing.Size(324, 16)
        Me.Check精密地盤１.TabIndex = 0
        Me.Check精密地盤１.Text = "敷地が傾斜地で、敷地内に盛り土、切り土部分がある。"
        Me.Check精密地盤１.UseVisualStyleBackColor = False
        '
        'TabPage7
        '
        Me.TabPage7.AutoScroll = True
        Me.TabPage7.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage7.Controls.Add(Me.Panel床面積)
        Me.TabPage7.Location = New System.Drawing.Point(4, 21)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(824, 575)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "　床面積内訳　"
        '
        'Panel床面積
        '
        Me.Panel床面積.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel床面積.Controls.Add(Me.Group壁率比面積)
        Me.Panel床面積.Controls.Add(Me.GroupBox49)
        Me.Panel床面積.Location = New System.Drawing.Point(0, 0)
        Me.Panel床面積.Name = "Panel床面積"
        Me.Panel床面積.Size = New System.Drawing.Size(800, 730)
        Me.Panel床面積.TabIndex = 3
        '
        'Group壁率比面積
        '
        Me.Group壁率比面積.BackColor = System.Drawing.SystemColors.Control
        Me.Group壁率比面積.Controls.Add(Me.CheckＤＦ壁率比面積)
        Me.Group壁率比面積.Controls.Add(Me.ButtonＤＦ壁率比面積元)
        Me.Group壁率比面積.Controls.Add(Me.Group壁率比面積３階)
        Me.Group壁率比面積.Controls.Add(Me.Group壁率比面積２階)
        Me.Group壁率比面積.Controls.Add(Me.Group壁率比面積１階)
        Me.Group壁率比面積.Location = New System.Drawing.Point(10, 495)
        Me.Group壁率比面積.Name = "Group壁率比面積"
        Me.Group壁率比面積.Size = New System.Drawing.Size(787, 208)
        Me.Group壁率比面積.TabIndex = 2
        Me.Group壁率比面積.TabStop = False
        Me.Group壁率比面積.Text = "充足率用1/4床面積（バルコニー・小屋裏物置含む）"
        '
        'Group壁率比面積３階
        '
        Me.Group壁率比面積３階.Controls.Add(Me.Label３階壁率面積右)
        Me.Group壁率比面積３階.Controls.Add(Me.Label３階壁率面積左)
        Me.Group壁率比面積３階.Controls.Add(Me.Label351)
        Me.Group壁率比面積３階.Controls.Add(Me.Label352)
        Me.Group壁率比面積３階.Controls.Add(Me.Numeric３階壁率面積右)
        Me.Group壁率比面積３階.Controls.Add(Me.Numeric３階壁率面積左)
        Me.Group壁率比面積３階.Controls.Add(Me.Label３階壁率面積下)
        Me.Group壁率比面積３階.Controls.Add(Me.Label３階壁率面積上)
        Me.Group壁率比面積３階.Controls.Add(Me.Label353)
        Me.Group壁率比面積３階.Controls.Add(Me.Label354)
        Me.Group壁率比面積３階.Controls.Add(Me.Numeric３階壁率面積下)
        Me.Group壁率比面積３階.Controls.Add(Me.Numeric３階壁率面積上)
        Me.Group壁率比面積３階.Location = New System.Drawing.Point(6, 111)
        Me.Group壁率比面積３階.Name = "Group壁率比面積３階"
        Me.Group壁率比面積３階.Size = New System.Drawing.Size(384, 84)
        Me.Group壁率比面積３階.TabIndex = 2
        Me.Group壁率比面積３階.TabStop = False
        Me.Group壁率比面積３階.Text = "３階"
        '
        'Label３階壁率面積右
        '
        Me.Label３階壁率面積右.BackColor = System.Drawing.SystemColors.Control
        Me.Label３階壁率面積右.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label３階壁率面積右.Location = New System.Drawing.Point(301, 52)
        Me.Label３階壁率面積右.Name = "Label３階壁率面積右"
        Me.Label３階壁率面積右.Size = New System.Drawing.Size(74, 19)
        Me.Label３階壁率面積右.TabIndex = 39
        Me.Label３階壁率面積右.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label３階壁率面積左
        '
        Me.Label３階壁率面積左.BackColor = System.Drawing.SystemColors.Control
        Me.Label３階壁率面積左.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label３階壁率面積左.Location = New System.Drawing.Point(301, 22)
        Me.Label３階壁率面積左.Name = "Label３階壁率面積左"
        Me.Label３階壁率面積左.Size = New System.Drawing.Size(74, 19)
        Me.Label３階壁率面積左.TabIndex = 38
        Me.Label３階壁率面積左.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label351
        '
        Me.Label351.AutoSize = True
        Me.Label351.BackColor = System.Drawing.SystemColors.Control
        Me.Label351.Location = New System.Drawing.Point(200, 53)
        Me.Label351.Name = "Label351"
        Me.Label351.Size = New System.Drawing.Size(17, 12)
        Me.Label351.TabIndex = 37
        Me.Label351.Text = "右"
        '
        'Label352
        '
        Me.Label352.AutoSize = True
        Me.Label352.BackColor = System.Drawing.SystemColors.Control
        Me.Label352.Location = New System.Drawing.Point(200, 23)
        Me.Label352.Name = "Label352"
        Me.Label352.Size = New System.Drawing.Size(17, 12)
        Me.Label352.TabIndex = 36
        Me.Label352.Text = "左"
        '
        'Numeric３階壁率面積右
        '
        Me.Numeric３階壁率面積右.DecimalPlaces = 2
        Me.Numeric３階壁率面積右.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric３階壁率面積右.Location = New System.Drawing.Point(223, 52)
        Me.Numeric３階壁率面積右.Name = "Numeric３階壁率面積右"
        Me.Numeric３階壁率面積右.ReadOnly = True
        Me.Numeric３階壁率面積右.Size = New System.Drawing.Size(70, 19)
        Me.Numeric３階壁率面積右.TabIndex = 35
        Me.Numeric３階壁率面積右.Tag = "12"
        Me.Numeric３階壁率面積右.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric３階壁率面積左
        '
        Me.Numeric３階壁率面積左.DecimalPlaces = 2
        Me.Numeric３階壁率面積左.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric３階壁率面積左.Location = New System.Drawing.Point(223, 22)
        Me.Numeric３階壁率面積左.Name = "Numeric３階壁率面積左"
        Me.Numeric３階壁率面積左.ReadOnly = True
        Me.Numeric３階壁率面積左.Size = New System.Drawing.Size(70, 19)
        Me.Numeric３階壁率面積左.TabIndex = 34
        Me.Numeric３階壁率面積左.Tag = "11"
        Me.Numeric３階壁率面積左.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label３階壁率面積下
        '
        Me.Label３階壁率面積下.BackColor = System.Drawing.SystemColors.Control
        Me.Label３階壁率面積下.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label３階壁率面積下.Location = New System.Drawing.Point(111, 52)
        Me.Label３階壁率面積下.Name = "Label３階壁率面積下"
        Me.Label３階壁率面積下.Size = New System.Drawing.Size(74, 19)
        Me.Label３階壁率面積下.TabIndex = 33
        Me.Label３階壁率面積下.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label３階壁率面積上
        '
        Me.Label３階壁率面積上.BackColor = System.Drawing.SystemColors.Control
        Me.Label３階壁率面積上.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label３階壁率面積上.Location = New System.Drawing.Point(111, 22)
        Me.Label３階壁率面積上.Name = "Label３階壁率面積上"
        Me.Label３階壁率面積上.Size = New System.Drawing.Size(74, 19)
        Me.Label３階壁率面積上.TabIndex = 32
        Me.Label３階壁率面積上.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label353
        '
        Me.Label353.AutoSize = True
        Me.Label353.BackColor = System.Drawing.SystemColors.Control
        Me.Label353.Location = New System.Drawing.Point(10, 53)
        Me.Label353.Name = "Label353"
        Me.Label353.Size = New System.Drawing.Size(17, 12)
        Me.Label353.TabIndex = 31
        Me.Label353.Text = "下"
        '
        'Label354
        '
        Me.Label354.AutoSize = True
        Me.Label354.BackColor = System.Drawing.SystemColors.Control
        Me.Label354.Location = New System.Drawing.Point(10, 23)
        Me.Label354.Name = "Label354"
        Me.Label354.Size = New System.Drawing.Size(17, 12)
        Me.Label354.TabIndex = 30
        Me.Label354.Text = "上"
        '
        'Numeric３階壁率面積下
        '
        Me.Numeric３階壁率面積下.DecimalPlaces = 2
        Me.Numeric３階壁率面積下.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric３階壁率面積下.Location = New System.Drawing.Point(33, 52)
        Me.Numeric３階壁率面積下.Name = "Numeric３階壁率面積下"
        Me.Numeric３階壁率面積下.ReadOnly = True
        Me.Numeric３階壁率面積下.Size = New System.Drawing.Size(70, 19)
        Me.Numeric３階壁率面積下.TabIndex = 29
        Me.Numeric３階壁率面積下.Tag = "10"
        Me.Numeric３階壁率面積下.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric３階壁率面積上
        '
        Me.Numeric３階壁率面積上.DecimalPlaces = 2
        Me.Numeric３階壁率面積上.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric３階壁率面積上.Location = New System.Drawing.Point(33, 22)
        Me.Numeric３階壁率面積上.Name = "Numeric３階壁率面積上"
        Me.Numeric３階壁率面積上.ReadOnly = True
        Me.Numeric３階壁率面積上.Size = New System.Drawing.Size(70, 19)
        Me.Numeric３階壁率面積上.TabIndex = 28
        Me.Numeric３階壁率面積上.Tag = "9"
        Me.Numeric３階壁率面積上.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Group壁率比面積２階
        '
        Me.Group壁率比面積２階.Controls.Add(Me.Label２階壁率面積右)
        Me.Group壁率比面積２階.Controls.Add(Me.Label２階壁率面積左)
        Me.Group壁率比面積２階.Controls.Add(Me.Label355)
        Me.Group壁率比面積２階.Controls.Add(Me.Label356)
        Me.Group壁率比面積２階.Controls.Add(Me.Numeric２階壁率面積右)
        Me.Group壁率比面積２階.Controls.Add(Me.Numeric２階壁率面積左)
        Me.Group壁率比面積２階.Controls.Add(Me.Label２階壁率面積下)
        Me.Group壁率比面積２階.Controls.Add(Me.Label２階壁率面積上)
        Me.Group壁率比面積２階.Controls.Add(Me.Label357)
        Me.Group壁率比面積２階.Controls.Add(Me.Label361)
        Me.Group壁率比面積２階.Controls.Add(Me.Numeric２階壁率面積下)
        Me.Group壁率比面積２階.Controls.Add(Me.Numeric２階壁率面積上)
        Me.Group壁率比面積２階.Location = New System.Drawing.Point(396, 21)
        Me.Group壁率比面積２階.Name = "Group壁率比面積２階"
        Me.Group壁率比面積２階.Size = New System.Drawing.Size(384, 84)
        Me.Group壁率比面積２階.TabIndex = 1
        Me.Group壁率比面積２階.TabStop = False
        Me.Group壁率比面積２階.Text = "２階"
        '
        'Label２階壁率面積右
        '
        Me.Label２階壁率面積右.BackColor = System.Drawing.SystemColors.Control
        Me.Label２階壁率面積右.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label２階壁率面積右.Location = New System.Drawing.Point(301, 52)
        Me.Label２階壁率面積右.Name = "Label２階壁率面積右"
        Me.Label２階壁率面積右.Size = New System.Drawing.Size(74, 19)
        Me.Label２階壁率面積右.TabIndex = 39
        Me.Label２階壁率面積右.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label２階壁率面積左
        '
        Me.Label２階壁率面積左.BackColor = System.Drawing.SystemColors.Control
        Me.Label２階壁率面積左.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label２階壁率面積左.Location = New System.Drawing.Point(301, 22)
        Me.Label２階壁率面積左.Name = "Label２階壁率面積左"
        Me.Label２階壁率面積左.Size = New System.Drawing.Size(74, 19)
        Me.Label２階壁率面積左.TabIndex = 38
        Me.Label２階壁率面積左.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label355
        '
        Me.Label355.AutoSize = True
        Me.Label355.BackColor = System.Drawing.SystemColors.Control
        Me.Label355.Location = New System.Drawing.Point(200, 53)
        Me.Label355.Name = "Label355"
        Me.Label355.Size = New System.Drawing.Size(17, 12)
        Me.Label355.TabIndex = 37
        Me.Label355.Text = "右"
        '
        'Label356
        '
        Me.Label356.AutoSize = True
        Me.Label356.BackColor = System.Drawing.SystemColors.Control
        Me.Label356.Location = New System.Drawing.Point(200, 23)
        Me.Label356.Name = "Label356"
        Me.Label356.Size = New System.Drawing.Size(17, 12)
        Me.Label356.TabIndex = 36
        Me.Label356.Text = "左"
        '
        'Numeric２階壁率面積右
        '
        Me.Numeric２階壁率面積右.DecimalPlaces = 2
        Me.Numeric２階壁率面積右.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric２階壁率面積右.Location = New System.Drawing.Point(223, 52)
        Me.Numeric２階壁率面積右.Name = "Numeric２階壁率面積右"
        Me.Numeric２階壁率面積右.ReadOnly = True
        Me.Numeric２階壁率面積右.Size = New System.Drawing.Size(70, 19)
        Me.Numeric２階壁率面積右.TabIndex = 35
        Me.Numeric２階壁率面積右.Tag = "8"
        Me.Numeric２階壁率面積右.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric２階壁率面積左
        '
        Me.Numeric２階壁率面積左.DecimalPlaces = 2
        Me.Numeric２階壁率面積左.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric２階壁率面積左.Location = New System.Drawing.Point(223, 22)
        Me.Numeric２階壁率面積左.Name = "Numeric２階壁率面積左"
        Me.Numeric２階壁率面積左.ReadOnly = True
        Me.Numeric２階壁率面積左.Size = New System.Drawing.Size(70, 19)
        Me.Numeric２階壁率面積左.TabIndex = 34
        Me.Numeric２階壁率面積左.Tag = "7"
        Me.Numeric２階壁率面積左.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label２階壁率面積下
        '
        Me.Label２階壁率面積下.BackColor = System.Drawing.SystemColors.Control
        Me.Label２階壁率面積下.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label２階壁率面積下.Location = New System.Drawing.Point(111, 52)
        Me.Label２階壁率面積下.Name = "Label２階壁率面積下"
        Me.Label２階壁率面積下.Size = New System.Drawing.Size(74, 19)
        Me.Label２階壁率面積下.TabIndex = 33
        Me.Label２階壁率面積下.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label２階壁率面積上
        '
        Me.Label２階壁率面積上.BackColor = System.Drawing.SystemColors.Control
        Me.Label２階壁率面積上.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label２階壁率面積上.Location = New System.Drawing.Point(111, 22)
        Me.Label２階壁率面積上.Name = "Label２階壁率面積上"
        Me.Label２階壁率面積上.Size = New System.Drawing.Size(74, 19)
        Me.Label２階壁率面積上.TabIndex = 32
        Me.Label２階壁率面積上.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label357
        '
        Me.Label357.AutoSize = True
        Me.Label357.BackColor = System.Drawing.SystemColors.Control
        Me.Label357.Location = New System.Drawing.Point(10, 53)
        Me.Label357.Name = "Label357"
        Me.Label357.Size = New System.Drawing.Size(17, 12)
        Me.Label357.TabIndex = 31
        Me.Label357.Text = "下"
        '
        'Label361
        '
        Me.Label361.AutoSize = True
        Me.Label361.BackColor = System.Drawing.SystemColors.Control
        Me.Label361.Location = New System.Drawing.Point(10, 23)
        Me.Label361.Name = "Label361"
        Me.Label361.Size = New System.Drawing.Size(17, 12)
        Me.Label361.TabIndex = 30
        Me.Label361.Text = "上"
        '
        'Numeric２階壁率面積下
        '
        Me.Numeric２階壁率面積下.DecimalPlaces = 2
        Me.Numeric２階壁率面積下.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric２階壁率面積下.Location = New System.Drawing.Point(33, 52)
        Me.Numeric２階壁率面積下.Name = "Numeric２階壁率面積下"
        Me.Numeric２階壁率面積下.ReadOnly = True
        Me.Numeric２階壁率面積下.Size = New System.Drawing.Size(70, 19)
        Me.Numeric２階壁率面積下.TabIndex = 29
        Me.Numeric２階壁率面積下.Tag = "6"
        Me.Numeric２階壁率面積下.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric２階壁率面積上
        '
        Me.Numeric２階壁率面積上.DecimalPlaces = 2
        Me.Numeric２階壁率面積上.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric２階壁率面積上.Location = New System.Drawing.Point(33, 22)
        Me.Numeric２階壁率面積上.Name = "Numeric２階壁率面積上"
        Me.Numeric２階壁率面積上.ReadOnly = True
        Me.Numeric２階壁率面積上.Size = New System.Drawing.Size(70, 19)
        Me.Numeric２階壁率面積上.TabIndex = 28
        Me.Numeric２階壁率面積上.Tag = "5"
        Me.Numeric２階壁率面積上.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Group壁率比面積１階
        '
        Me.Group壁率比面積１階.Controls.Add(Me.Label１階壁率面積右)
        Me.Group壁率比面積１階.Controls.Add(Me.Label１階壁率面積左)
        Me.Group壁率比面積１階.Controls.Add(Me.Label362)
        Me.Group壁率比面積１階.Controls.Add(Me.Label363)
        Me.Group壁率比面積１階.Controls.Add(Me.Numeric１階壁率面積右)
        Me.Group壁率比面積１階.Controls.Add(Me.Numeric１階壁率面積左)
        Me.Group壁率比面積１階.Controls.Add(Me.Label１階壁率面積下)
        Me.Group壁率比面積１階.Controls.Add(Me.Label１階壁率面積上)
        Me.Group壁率比面積１階.Controls.Add(Me.Label364)
        Me.Group壁率比面積１階.Controls.Add(Me.Label365)
        Me.Group壁率比面積１階.Controls.Add(Me.Numeric１階壁率面積下)
        Me.Group壁率比面積１階.Controls.Add(Me.Numeric１階壁率面積上)
        Me.Group壁率比面積１階.Location = New System.Drawing.Point(6, 21)
        Me.Group壁率比面積１階.Name = "Group壁率比面積１階"
        Me.Group壁率比面積１階.Size = New System.Drawing.Size(384, 84)
        Me.Group壁率比面積１階.TabIndex = 0
        Me.Group壁率比面積１階.TabStop = False
        Me.Group壁率比面積１階.Text = "１階"
        '
        'Label１階壁率面積右
        '
        Me.Label１階壁率面積右.BackColor = System.Drawing.SystemColors.Control
        Me.Label１階壁率面積右.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label１階壁率面積右.Location = New System.Drawing.Point(301, 52)
        Me.Label１階壁率面積右.Name = "Label１階壁率面積右"
        Me.Label１階壁率面積右.Size = New System.Drawing.Size(74, 19)
        Me.Label１階壁率面積右.TabIndex = 39
        Me.Label１階壁率面積右.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label１階壁率面積左
        '
        Me.Label１階壁率面積左.BackColor = System.Drawing.SystemColors.Control
        Me.Label１階壁率面積左.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label１階壁率面積左.Location = New System.Drawing.Point(301, 22)
        Me.Label１階壁率面積左.Name = "Label１階壁率面積左"
        Me.Label１階壁率面積左.Size = New System.Drawing.Size(74, 19)
        Me.Label１階壁率面積左.TabIndex = 38
        Me.Label１階壁率面積左.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label362
        '
        Me.Label362.AutoSize = True
        Me.Label362.BackColor = System.Drawing.SystemColors.Control
        Me.Label362.Location = New System.Drawing.Point(200, 53)
        Me.Label362.Name = "Label362"
        Me.Label362.Size = New System.Drawing.Size(17, 12)
        Me.Label362.TabIndex = 37
        Me.Label362.Text = "右"
        '
        'Label363
        '
        Me.Label363.AutoSize = True
        Me.Label363.BackColor = System.Drawing.SystemColors.Control
        Me.Label363.Location = New System.Drawing.Point(200, 23)
        Me.Label363.Name = "Label363"
        Me.Label363.Size = New System.Drawing.Size(17, 12)
        Me.Label363.TabIndex = 36
        Me.Label363.Text = "左"
        '
        'Numeric１階壁率面積右
        '
        Me.Numeric１階壁率面積右.DecimalPlaces = 2
        Me.Numeric１階壁率面積右.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric１階壁率面積右.Location = New System.Drawing.Point(223, 52)
        Me.Numeric１階壁率面積右.Name = "Numeric１階壁率面積右"
        Me.Numeric１階壁率面積右.ReadOnly = True
        Me.Numeric１階壁率面積右.Size = New System.Drawing.Size(70, 19)
        Me.Numeric１階壁率面積右.TabIndex = 35
        Me.Numeric１階壁率面積右.Tag = "4"
        Me.Numeric１階壁率面積右.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric１階壁率面積左
        '
        Me.Numeric１階壁率面積左.DecimalPlaces = 2
        Me.Numeric１階壁率面積左.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric１階壁率面積左.Location = New System.Drawing.Point(223, 22)
        Me.Numeric１階壁率面積左.Name = "Numeric１階壁率面積左"
        Me.Numeric１階壁率面積左.ReadOnly = True
        Me.Numeric１階壁率面積左.Size = New System.Drawing.Size(70, 19)
        Me.Numeric１階壁率面積左.TabIndex = 34
        Me.Numeric１階壁率面積左.Tag = "3"
        Me.Numeric１階壁率面積左.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label１階壁率面積下
        '
        Me.Label１階壁率面積下.BackColor = System.Drawing.SystemColors.Control
        Me.Label１階壁率面積下.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label１階壁率面積下.Location = New System.Drawing.Point(111, 52)
        Me.Label１階壁率面積下.Name = "Label１階壁率面積下"
        Me.Label１階壁率面積下.Size = New System.Drawing.Size(74, 19)
        Me.Label１階壁率面積下.TabIndex = 33
        Me.Label１階壁率面積下.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label１階壁率面積上
        '
        Me.Label１階壁率面積上.BackColor = System.Drawing.SystemColors.Control
        Me.Label１階壁率面積上.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label１階壁率面積上.Location = New System.Drawing.Point(111, 22)
        Me.Label１階壁率面積上.Name = "Label１階壁率面積上"
        Me.Label１階壁率面積上.Size = New System.Drawing.Size(74, 19)
        Me.Label１階壁率面積上.TabIndex = 32
        Me.Label１階壁率面積上.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label364
        '
        Me.Label364.AutoSize = True
        Me.Label364.BackColor = System.Drawing.SystemColors.Control
        Me.Label364.Location = New System.Drawing.Point(10, 53)
        Me.Label364.Name = "Label364"
        Me.Label364.Size = New System.Drawing.Size(17, 12)
        Me.Label364.TabIndex = 31
        Me.Label364.Text = "下"
        '
        'Label365
        '
        Me.Label365.AutoSize = True
        Me.Label365.BackColor = System.Drawing.SystemColors.Control
        Me.Label365.Location = New System.Drawing.Point(10, 23)
        Me.Label365.Name = "Label365"
        Me.Label365.Size = New System.Drawing.Size(17, 12)
        Me.Label365.TabIndex = 30
        Me.Label365.Text = "上"
        '
        'Numeric１階壁率面積下
        '
        Me.Numeric１階壁率面積下.BackColor = System.Drawing.SystemColors.Control
        Me.Numeric１階壁率面積下.DecimalPlaces = 2
        Me.Numeric１階壁率面積下.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric１階壁率面積下.Location = New System.Drawing.Point(33, 52)
        Me.Numeric１階壁率面積下.Name = "Numeric１階壁率面積下"
        Me.Numeric１階壁率面積下.ReadOnly = True
        Me.Numeric１階壁率面積下.Size = New System.Drawing.Size(70, 19)
        Me.Numeric１階壁率面積下.TabIndex = 29
        Me.Numeric１階壁率面積下.Tag = "2"
        Me.Numeric１階壁率面積下.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric１階壁率面積上
        '
        Me.Numeric１階壁率面積上.BackColor = System.Drawing.SystemColors.Control
        Me.Numeric１階壁率面積上.DecimalPlaces = 2
        Me.Numeric１階壁率面積上.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric１階壁率面積上.Location = New System.Drawing.Point(33, 22)
        Me.Numeric１階壁率面積上.Name = "Numeric１階壁率面積上"
        Me.Numeric１階壁率面積上.ReadOnly = True
        Me.Numeric１階壁率面積上.Size = New System.Drawing.Size(70, 19)
        Me.Numeric１階壁率面積上.TabIndex = 28
        Me.Numeric１階壁率面積上.Tag = "1"
        Me.Numeric１階壁率面積上.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox49
        '
        Me.GroupBox49.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox49.Controls.Add(Me.Group支持重量計算)
        Me.GroupBox49.Controls.Add(Me.CheckＤＦ床面積)
        Me.GroupBox49.Controls.Add(Me.Label算定方法５)
        Me.GroupBox49.Controls.Add(Me.Label算定方法４)
        Me.GroupBox49.Controls.Add(Me.Label算定方法３)
        Me.GroupBox49.Controls.Add(Me.Label算定方法２)
        Me.GroupBox49.Controls.Add(Me.Label算定方法１)
        Me.GroupBox49.Controls.Add(Me.ButtonＤＦ元)
        Me.GroupBox49.Controls.Add(Me.Check考慮無床面有)
        Me.GroupBox49.Controls.Add(Me.Label120)
        Me.GroupBox49.Controls.Add(Me.Label119)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ３階申請床)
        Me.GroupBox49.Controls.Add(Me.Label117)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ３階考無床)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ３階吹抜)
        Me.GroupBox49.Controls.Add(Me.Label114)
        Me.GroupBox49.Controls.Add(Me.Label113)
        Me.GroupBox49.Controls.Add(Me.Label112)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ３階小屋裏)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ３階床面積)
        Me.GroupBox49.Controls.Add(Me.Label３階申請床)
        Me.GroupBox49.Controls.Add(Me.Label108)
        Me.GroupBox49.Controls.Add(Me.Label107)
        Me.GroupBox49.Controls.Add(Me.Label106)
        Me.GroupBox49.Controls.Add(Me.Label105)
        Me.GroupBox49.Controls.Add(Me.Numeric３階考無床)
        Me.GroupBox49.Controls.Add(Me.Numeric３階吹抜)
        Me.GroupBox49.Controls.Add(Me.Numeric３階小屋裏)
        Me.GroupBox49.Controls.Add(Me.Numeric３階床面積)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ２階申請床)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ２階考無置換床)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ２階考無床)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ２階吹抜)
        Me.GroupBox49.Controls.Add(Me.Label96)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ２階ＯＨ)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ２階ＢＡＬ)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ２階小屋裏)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ２階床面積)
        Me.GroupBox49.Controls.Add(Me.Label２階申請床)
        Me.GroupBox49.Controls.Add(Me.Label90)
        Me.GroupBox49.Controls.Add(Me.Numeric２階考無置換床)
        Me.GroupBox49.Controls.Add(Me.Numeric２階考無床)
        Me.GroupBox49.Controls.Add(Me.Numeric２階吹抜)
        Me.GroupBox49.Controls.Add(Me.Numeric２階ＯＨ)
        Me.GroupBox49.Controls.Add(Me.Numeric２階ＢＡＬ)
        Me.GroupBox49.Controls.Add(Me.Numeric２階小屋裏)
        Me.GroupBox49.Controls.Add(Me.Numeric２階床面積)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ１階申請床)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ１階考無置換床)
        Me.GroupBox49.Controls.Add(Me.Label87)
        Me.GroupBox49.Controls.Add(Me.Label86)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ１階ポーチ)
        Me.GroupBox49.Controls.Add(Me.Label84)
        Me.GroupBox49.Controls.Add(Me.Label83)
        Me.GroupBox49.Controls.Add(Me.Label１階申請床)
        Me.GroupBox49.Controls.Add(Me.Label81)
        Me.GroupBox49.Controls.Add(Me.Label80)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ１階ＢＡＬ)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ１階ＯＨ)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ１階小屋裏)
        Me.GroupBox49.Controls.Add(Me.Label76)
        Me.GroupBox49.Controls.Add(Me.Label75)
        Me.GroupBox49.Controls.Add(Me.Label74)
        Me.GroupBox49.Controls.Add(Me.Label73)
        Me.GroupBox49.Controls.Add(Me.Label72)
        Me.GroupBox49.Controls.Add(Me.Label71)
        Me.GroupBox49.Controls.Add(Me.Label70)
        Me.GroupBox49.Controls.Add(Me.Label69)
        Me.GroupBox49.Controls.Add(Me.Label68)
        Me.GroupBox49.Controls.Add(Me.Label67)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ１階床面積)
        Me.GroupBox49.Controls.Add(Me.Numeric１階考無置換床)
        Me.GroupBox49.Controls.Add(Me.Numeric１階ポーチ)
        Me.GroupBox49.Controls.Add(Me.Numeric１階ＯＨ)
        Me.GroupBox49.Controls.Add(Me.Numeric１階ＢＡＬ)
        Me.GroupBox49.Controls.Add(Me.Numeric１階小屋裏)
        Me.GroupBox49.Controls.Add(Me.Numeric１階床面積)
        Me.GroupBox49.ForeColor = System.Drawing.Color.Black
        Me.GroupBox49.Location = New System.Drawing.Point(10, 6)
        Me.GroupBox49.Name = "GroupBox49"
        Me.GroupBox49.Size = New System.Drawing.Size(787, 483)
        Me.GroupBox49.TabIndex = 0
        Me.GroupBox49.TabStop = False
        '
        'Group支持重量計算
        '
        Me.Group支持重量計算.BackColor = System.Drawing.SystemColors.Control
        Me.Group支持重量計算.Controls.Add(Me.Label290)
        Me.Group支持重量計算.Controls.Add(Me.Label289)
        Me.Group支持重量計算.Controls.Add(Me.Label支持１階面4)
        Me.Group支持重量計算.Controls.Add(Me.Label支持１層面4)
        Me.Group支持重量計算.Controls.Add(Me.Label支持２層面4)
        Me.Group支持重量計算.Controls.Add(Me.Label支持３層面4)
        Me.Group支持重量計算.Controls.Add(Me.Label支持１階面3)
        Me.Group支持重量計算.Controls.Add(Me.Label支持１層面3)
        Me.Group支持重量計算.Controls.Add(Me.Label支持２層面3)
        Me.Group支持重量計算.Controls.Add(Me.Label支持３層面3)
        Me.Group支持重量計算.Controls.Add(Me.Label支持１階面2)
        Me.Group支持重量計算.Controls.Add(Me.Label支持１層面2)
        Me.Group支持重量計算.Controls.Add(Me.Label支持２層面2)
        Me.Group支持重量計算.Controls.Add(Me.Label支持３層面2)
        Me.Group支持重量計算.Controls.Add(Me.Label支持１階面1)
        Me.Group支持重量計算.Controls.Add(Me.Label支持１層面1)
        Me.Group支持重量計算.Controls.Add(Me.Label支持２層面1)
        Me.Group支持重量計算.Controls.Add(Me.Label支持３層面1)
        Me.Group支持重量計算.Controls.Add(Me.Label95)
        Me.Group支持重量計算.Controls.Add(Me.Label94)
        Me.Group支持重量計算.Controls.Add(Me.Label93)
        Me.Group支持重量計算.Controls.Add(Me.Label92)
        Me.Group支持重量計算.Controls.Add(Me.Label91)
        Me.Group支持重量計算.Controls.Add(Me.Label5)
        Me.Group支持重量計算.Controls.Add(Me.Label4)
        Me.Group支持重量計算.Controls.Add(Me.Label3)
        Me.Group支持重量計算.ForeColor = System.Drawing.Color.Black
        Me.Group支持重量計算.Location = New System.Drawing.Point(216, 374)
        Me.Group支持重量計算.Name = "Group支持重量計算"
        Me.Group支持重量計算.Size = New System.Drawing.Size(552, 95)
        Me.Group支持重量計算.TabIndex = 79
        Me.Group支持重量計算.TabStop = False
        Me.Group支持重量計算.Text = "支持重量の計算で使用する床面積内訳"
        Me.Group支持重量計算.Visible = False
        '
        'Label290
        '
        Me.Label290.AutoSize = True
        Me.Label290.BackColor = System.Drawing.SystemColors.Control
        Me.Label290.Location = New System.Drawing.Point(356, 60)
        Me.Label290.Name = "Label290"
        Me.Label290.Size = New System.Drawing.Size(137, 12)
        Me.Label290.TabIndex = 99
        Me.Label290.Text = "補正しない実面積を表示"
        '
        'Label289
        '
        Me.Label289.AutoSize = True
        Me.Label289.BackColor = System.Drawing.SystemColors.Control
        Me.Label289.Location = New System.Drawing.Point(356, 45)
        Me.Label289.Name = "Label289"
        Me.Label289.Size = New System.Drawing.Size(149, 12)
        Me.Label289.TabIndex = 98
        Me.Label289.Text = "ﾊﾞﾙｺﾆｰ・小屋裏物置面積は"
        '
        'Label支持１階面4
        '
        Me.Label支持１階面4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label支持１階面4.Location = New System.Drawing.Point(261, 75)
        Me.Label支持１階面4.Name = "Label支持１階面4"
        Me.Label支持１階面4.Size = New System.Drawing.Size(55, 12)
        Me.Label支持１階面4.TabIndex = 97
        Me.Label支持１階面4.Text = "床"
        Me.Label支持１階面4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label支持１層面4
        '
        Me.Label支持１層面4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label支持１層面4.Location = New System.Drawing.Point(261, 60)
        Me.Label支持１層面4.Name = "Label支持１層面4"
        Me.Label支持１層面4.Size = New System.Drawing.Size(55, 12)
        Me.Label支持１層面4.TabIndex = 96
    End Sub
End Class
