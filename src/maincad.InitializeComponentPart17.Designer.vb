Partial Class maincad
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart17()
        Me.Label175.Location = New System.Drawing.Point(460, 22)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(53, 12)
        Me.Label175.TabIndex = 47
        Me.Label175.Text = "注意事項"
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.BackColor = System.Drawing.SystemColors.Control
        Me.Label174.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label174.Location = New System.Drawing.Point(200, 123)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(149, 12)
        Me.Label174.TabIndex = 46
        Me.Label174.Text = "特別な対策を行っていない"
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.BackColor = System.Drawing.SystemColors.Control
        Me.Label173.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label173.Location = New System.Drawing.Point(200, 103)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(77, 12)
        Me.Label173.TabIndex = 45
        Me.Label173.Text = "杭基礎である"
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.BackColor = System.Drawing.SystemColors.Control
        Me.Label170.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label170.Location = New System.Drawing.Point(17, 110)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(173, 12)
        Me.Label170.TabIndex = 42
        Me.Label170.Text = "（埋立地、盛り土、軟弱地盤）"
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.BackColor = System.Drawing.SystemColors.Control
        Me.Label161.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label161.Location = New System.Drawing.Point(53, 92)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(89, 12)
        Me.Label161.TabIndex = 41
        Me.Label161.Text = "非常に悪い地盤"
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.BackColor = System.Drawing.SystemColors.Control
        Me.Label160.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label160.Location = New System.Drawing.Point(72, 63)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(53, 12)
        Me.Label160.TabIndex = 40
        Me.Label160.Text = "悪い地盤"
        '
        'Text地盤注意事項
        '
        Me.Text地盤注意事項.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text地盤注意事項.Location = New System.Drawing.Point(458, 38)
        Me.Text地盤注意事項.Multiline = True
        Me.Text地盤注意事項.Name = "Text地盤注意事項"
        Me.Text地盤注意事項.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Text地盤注意事項.Size = New System.Drawing.Size(266, 81)
        Me.Text地盤注意事項.TabIndex = 0
        Me.Text地盤注意事項.Tag = "41"
        Me.Text地盤注意事項.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "３" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "４" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "５" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "６"
        '
        'ShapeContainer7
        '
        Me.ShapeContainer7.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer7.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer7.Name = "ShapeContainer7"
        Me.ShapeContainer7.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape148, Me.LineShape147, Me.LineShape146, Me.LineShape145, Me.LineShape144, Me.LineShape143, Me.LineShape142, Me.LineShape140, Me.LineShape139, Me.LineShape138, Me.LineShape137})
        Me.ShapeContainer7.Size = New System.Drawing.Size(751, 132)
        Me.ShapeContainer7.TabIndex = 1
        Me.ShapeContainer7.TabStop = False
        '
        'LineShape148
        '
        Me.LineShape148.Name = "LineShape148"
        Me.LineShape148.X1 = 8
        Me.LineShape148.X2 = 443
        Me.LineShape148.Y1 = 123
        Me.LineShape148.Y2 = 123
        '
        'LineShape147
        '
        Me.LineShape147.Name = "LineShape147"
        Me.LineShape147.X1 = 191
        Me.LineShape147.X2 = 443
        Me.LineShape147.Y1 = 103
        Me.LineShape147.Y2 = 103
        '
        'LineShape146
        '
        Me.LineShape146.Name = "LineShape146"
        Me.LineShape146.X1 = 191
        Me.LineShape146.X2 = 443
        Me.LineShape146.Y1 = 83
        Me.LineShape146.Y2 = 83
        '
        'LineShape145
        '
        Me.LineShape145.Name = "LineShape145"
        Me.LineShape145.X1 = 8
        Me.LineShape145.X2 = 443
        Me.LineShape145.Y1 = 63
        Me.LineShape145.Y2 = 63
        '
        'LineShape144
        '
        Me.LineShape144.Name = "LineShape144"
        Me.LineShape144.X1 = 8
        Me.LineShape144.X2 = 443
        Me.LineShape144.Y1 = 43
        Me.LineShape144.Y2 = 43
        '
        'LineShape143
        '
        Me.LineShape143.Name = "LineShape143"
        Me.LineShape143.X1 = 8
        Me.LineShape143.X2 = 443
        Me.LineShape143.Y1 = 23
        Me.LineShape143.Y2 = 23
        '
        'LineShape142
        '
        Me.LineShape142.Name = "LineShape142"
        Me.LineShape142.X1 = 8
        Me.LineShape142.X2 = 443
        Me.LineShape142.Y1 = 3
        Me.LineShape142.Y2 = 3
        '
        'LineShape140
        '
        Me.LineShape140.Name = "LineShape140"
        Me.LineShape140.X1 = 443
        Me.LineShape140.X2 = 443
        Me.LineShape140.Y1 = 3
        Me.LineShape140.Y2 = 123
        '
        'LineShape139
        '
        Me.LineShape139.Name = "LineShape139"
        Me.LineShape139.X1 = 366
        Me.LineShape139.X2 = 366
        Me.LineShape139.Y1 = 3
        Me.LineShape139.Y2 = 123
        '
        'LineShape138
        '
        Me.LineShape138.Name = "LineShape138"
        Me.LineShape138.X1 = 191
        Me.LineShape138.X2 = 191
        Me.LineShape138.Y1 = 3
        Me.LineShape138.Y2 = 123
        '
        'LineShape137
        '
        Me.LineShape137.Name = "LineShape137"
        Me.LineShape137.X1 = 8
        Me.LineShape137.X2 = 8
        Me.LineShape137.Y1 = 3
        Me.LineShape137.Y2 = 123
        '
        'TabPage5
        '
        Me.TabPage5.AutoScroll = True
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage5.Controls.Add(Me.Panel4)
        Me.TabPage5.Location = New System.Drawing.Point(4, 21)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(824, 575)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = " 精密診断各部検討 "
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.Controls.Add(Me.GroupBox30)
        Me.Panel4.Controls.Add(Me.GroupBox31)
        Me.Panel4.Controls.Add(Me.GroupBox29)
        Me.Panel4.Controls.Add(Me.GroupBox28)
        Me.Panel4.Controls.Add(Me.GroupBox27)
        Me.Panel4.Controls.Add(Me.GroupBox26)
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(803, 1300)
        Me.Panel4.TabIndex = 0
        '
        'GroupBox30
        '
        Me.GroupBox30.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox30.Controls.Add(Me.Check屋根落下平瓦３)
        Me.GroupBox30.Controls.Add(Me.Check屋根落下平瓦２)
        Me.GroupBox30.Controls.Add(Me.Check屋根落下平瓦１)
        Me.GroupBox30.Controls.Add(Me.Check屋根落下棟瓦２)
        Me.GroupBox30.Controls.Add(Me.Check屋根落下棟瓦１)
        Me.GroupBox30.Controls.Add(Me.Radio屋根落下該当無)
        Me.GroupBox30.Controls.Add(Me.Radio屋根落下金属)
        Me.GroupBox30.Controls.Add(Me.Radio屋根落下瓦)
        Me.GroupBox30.Controls.Add(Me.Label215)
        Me.GroupBox30.Controls.Add(Me.Label216)
        Me.GroupBox30.Controls.Add(Me.Label217)
        Me.GroupBox30.Controls.Add(Me.Label218)
        Me.GroupBox30.Controls.Add(Me.Label219)
        Me.GroupBox30.Controls.Add(Me.Label220)
        Me.GroupBox30.Controls.Add(Me.Label221)
        Me.GroupBox30.Controls.Add(Me.Label222)
        Me.GroupBox30.Controls.Add(Me.Label223)
        Me.GroupBox30.Controls.Add(Me.Label224)
        Me.GroupBox30.Controls.Add(Me.ShapeContainer12)
        Me.GroupBox30.ForeColor = System.Drawing.Color.Black
        Me.GroupBox30.Location = New System.Drawing.Point(5, 737)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(793, 175)
        Me.GroupBox30.TabIndex = 4
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "屋根葺き材の落下の可能性"
        '
        'Check屋根落下平瓦３
        '
        Me.Check屋根落下平瓦３.AutoSize = True
        Me.Check屋根落下平瓦３.BackColor = System.Drawing.SystemColors.Control
        Me.Check屋根落下平瓦３.Location = New System.Drawing.Point(174, 123)
        Me.Check屋根落下平瓦３.Name = "Check屋根落下平瓦３"
        Me.Check屋根落下平瓦３.Size = New System.Drawing.Size(96, 16)
        Me.Check屋根落下平瓦３.TabIndex = 69
        Me.Check屋根落下平瓦３.Text = "留めつけなし"
        Me.Check屋根落下平瓦３.UseVisualStyleBackColor = False
        '
        'Check屋根落下平瓦２
        '
        Me.Check屋根落下平瓦２.AutoSize = True
        Me.Check屋根落下平瓦２.BackColor = System.Drawing.SystemColors.Control
        Me.Check屋根落下平瓦２.Location = New System.Drawing.Point(174, 103)
        Me.Check屋根落下平瓦２.Name = "Check屋根落下平瓦２"
        Me.Check屋根落下平瓦２.Size = New System.Drawing.Size(144, 16)
        Me.Check屋根落下平瓦２.TabIndex = 68
        Me.Check屋根落下平瓦２.Text = "３～４段毎の留めつけ"
        Me.Check屋根落下平瓦２.UseVisualStyleBackColor = False
        '
        'Check屋根落下平瓦１
        '
        Me.Check屋根落下平瓦１.AutoSize = True
        Me.Check屋根落下平瓦１.BackColor = System.Drawing.SystemColors.Control
        Me.Check屋根落下平瓦１.Location = New System.Drawing.Point(174, 83)
        Me.Check屋根落下平瓦１.Name = "Check屋根落下平瓦１"
        Me.Check屋根落下平瓦１.Size = New System.Drawing.Size(108, 16)
        Me.Check屋根落下平瓦１.TabIndex = 67
        Me.Check屋根落下平瓦１.Text = "全てを留めつけ"
        Me.Check屋根落下平瓦１.UseVisualStyleBackColor = False
        '
        'Check屋根落下棟瓦２
        '
        Me.Check屋根落下棟瓦２.AutoSize = True
        Me.Check屋根落下棟瓦２.BackColor = System.Drawing.SystemColors.Control
        Me.Check屋根落下棟瓦２.Location = New System.Drawing.Point(174, 63)
        Me.Check屋根落下棟瓦２.Name = "Check屋根落下棟瓦２"
        Me.Check屋根落下棟瓦２.Size = New System.Drawing.Size(72, 16)
        Me.Check屋根落下棟瓦２.TabIndex = 66
        Me.Check屋根落下棟瓦２.Text = "それ以外"
        Me.Check屋根落下棟瓦２.UseVisualStyleBackColor = False
        '
        'Check屋根落下棟瓦１
        '
        Me.Check屋根落下棟瓦１.AutoSize = True
        Me.Check屋根落下棟瓦１.BackColor = System.Drawing.SystemColors.Control
        Me.Check屋根落下棟瓦１.Location = New System.Drawing.Point(174, 43)
        Me.Check屋根落下棟瓦１.Name = "Check屋根落下棟瓦１"
        Me.Check屋根落下棟瓦１.Size = New System.Drawing.Size(60, 16)
        Me.Check屋根落下棟瓦１.TabIndex = 65
        Me.Check屋根落下棟瓦１.Text = "補強棟"
        Me.Check屋根落下棟瓦１.UseVisualStyleBackColor = False
        '
        'Radio屋根落下該当無
        '
        Me.Radio屋根落下該当無.BackColor = System.Drawing.Color.White
        Me.Radio屋根落下該当無.Location = New System.Drawing.Point(550, 83)
        Me.Radio屋根落下該当無.Name = "Radio屋根落下該当無"
        Me.Radio屋根落下該当無.Size = New System.Drawing.Size(90, 16)
        Me.Radio屋根落下該当無.TabIndex = 57
        Me.Radio屋根落下該当無.TabStop = True
        Me.Radio屋根落下該当無.Text = "該当しない"
        Me.Radio屋根落下該当無.UseVisualStyleBackColor = False
        '
        'Radio屋根落下金属
        '
        Me.Radio屋根落下金属.AutoSize = True
        Me.Radio屋根落下金属.BackColor = System.Drawing.SystemColors.Control
        Me.Radio屋根落下金属.Location = New System.Drawing.Point(21, 143)
        Me.Radio屋根落下金属.Name = "Radio屋根落下金属"
        Me.Radio屋根落下金属.Size = New System.Drawing.Size(83, 16)
        Me.Radio屋根落下金属.TabIndex = 56
        Me.Radio屋根落下金属.TabStop = True
        Me.Radio屋根落下金属.Text = "金属板葺き"
        Me.Radio屋根落下金属.UseVisualStyleBackColor = False
        '
        'Radio屋根落下瓦
        '
        Me.Radio屋根落下瓦.AutoSize = True
        Me.Radio屋根落下瓦.BackColor = System.Drawing.SystemColors.Control
        Me.Radio屋根落下瓦.Location = New System.Drawing.Point(21, 83)
        Me.Radio屋根落下瓦.Name = "Radio屋根落下瓦"
        Me.Radio屋根落下瓦.Size = New System.Drawing.Size(47, 16)
        Me.Radio屋根落下瓦.TabIndex = 55
        Me.Radio屋根落下瓦.TabStop = True
        Me.Radio屋根落下瓦.Text = "瓦等"
        Me.Radio屋根落下瓦.UseVisualStyleBackColor = False
        '
        'Label215
        '
        Me.Label215.AutoSize = True
        Me.Label215.BackColor = System.Drawing.SystemColors.Control
        Me.Label215.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label215.Location = New System.Drawing.Point(360, 145)
        Me.Label215.Name = "Label215"
        Me.Label215.Size = New System.Drawing.Size(53, 12)
        Me.Label215.TabIndex = 53
        Me.Label215.Text = "安全です"
        '
        'Label216
        '
        Me.Label216.AutoSize = True
        Me.Label216.BackColor = System.Drawing.SystemColors.Control
        Me.Label216.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label216.Location = New System.Drawing.Point(360, 125)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(113, 12)
        Me.Label216.TabIndex = 52
        Me.Label216.Text = "脱落の可能性がある"
        Me.Label216.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label217
        '
        Me.Label217.AutoSize = True
        Me.Label217.BackColor = System.Drawing.SystemColors.Control
        Me.Label217.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label217.Location = New System.Drawing.Point(360, 25)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New System.Drawing.Size(77, 12)
        Me.Label217.TabIndex = 51
        Me.Label217.Text = "損傷の可能性"
        '
        'Label218
        '
        Me.Label218.AutoSize = True
        Me.Label218.BackColor = System.Drawing.SystemColors.Control
        Me.Label218.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label218.Location = New System.Drawing.Point(114, 105)
        Me.Label218.Name = "Label218"
        Me.Label218.Size = New System.Drawing.Size(29, 12)
        Me.Label218.TabIndex = 50
        Me.Label218.Text = "平瓦"
        '
        'Label219
        '
        Me.Label219.AutoSize = True
        Me.Label219.BackColor = System.Drawing.SystemColors.Control
        Me.Label219.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label219.Location = New System.Drawing.Point(114, 55)
        Me.Label219.Name = "Label219"
        Me.Label219.Size = New System.Drawing.Size(29, 12)
        Me.Label219.TabIndex = 49
        Me.Label219.Text = "棟瓦"
        '
        'Label220
        '
        Me.Label220.AutoSize = True
        Me.Label220.BackColor = System.Drawing.SystemColors.Control
        Me.Label220.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label220.Location = New System.Drawing.Point(360, 105)
        Me.Label220.Name = "Label220"
        Me.Label220.Size = New System.Drawing.Size(77, 12)
        Me.Label220.TabIndex = 48
        Me.Label220.Text = "一応安全です"
        '
        'Label221
        '
        Me.Label221.AutoSize = True
        Me.Label221.BackColor = System.Drawing.SystemColors.Control
        Me.Label221.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label221.Location = New System.Drawing.Point(360, 65)
        Me.Label221.Name = "Label221"
        Me.Label221.Size = New System.Drawing.Size(125, 12)
        Me.Label221.TabIndex = 46
        Me.Label221.Text = "脱落の可能性は大きい"
        '
        'Label222
        '
        Me.Label222.AutoSize = True
        Me.Label222.BackColor = System.Drawing.SystemColors.Control
        Me.Label222.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label222.Location = New System.Drawing.Point(360, 45)
        Me.Label222.Name = "Label222"
        Me.Label222.Size = New System.Drawing.Size(125, 12)
        Me.Label222.TabIndex = 45
        Me.Label222.Text = "脱落の可能性は小さい"
        '
        'Label223
        '
        Me.Label223.AutoSize = True
        Me.Label223.BackColor = System.Drawing.SystemColors.Control
        Me.Label223.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label223.Location = New System.Drawing.Point(360, 85)
        Me.Label223.Name = "Label223"
        Me.Label223.Size = New System.Drawing.Size(53, 12)
        Me.Label223.TabIndex = 44
        Me.Label223.Text = "安全です"
        '
        'Label224
        '
        Me.Label224.AutoSize = True
        Me.Label224.BackColor = System.Drawing.SystemColors.Control
        Me.Label224.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label224.Location = New System.Drawing.Point(80, 25)
        Me.Label224.Name = "Label224"
        Me.Label224.Size = New System.Drawing.Size(101, 12)
        Me.Label224.TabIndex = 43
        Me.Label224.Text = "屋根葺き材の仕様"
        '
        'ShapeContainer12
        '
        Me.ShapeContainer12.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer12.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer12.Name = "ShapeContainer12"
        Me.ShapeContainer12.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape198, Me.LineShape185, Me.LineShape186, Me.LineShape187, Me.LineShape188, Me.LineShape189, Me.LineShape190, Me.LineShape191, Me.LineShape193, Me.LineShape194, Me.LineShape195, Me.LineShape196, Me.LineShape197})
        Me.ShapeContainer12.Size = New System.Drawing.Size(787, 157)
        Me.ShapeContainer12.TabIndex = 0
        Me.ShapeContainer12.TabStop = False
        '
        'LineShape198
        '
        Me.LineShape198.Name = "LineShape198"
        Me.LineShape198.X1 = 3
        Me.LineShape198.X2 = 538
        Me.LineShape198.Y1 = 145
        Me.LineShape198.Y2 = 145
        '
        'LineShape185
        '
        Me.LineShape185.Name = "LineShape184"
        Me.LineShape185.X1 = 160
        Me.LineShape185.X2 = 538
        Me.LineShape185.Y1 = 85
        Me.LineShape185.Y2 = 85
        '
        'LineShape186
        '
        Me.LineShape186.Name = "LineShape183"
        Me.LineShape186.X1 = 160
        Me.LineShape186.X2 = 538
        Me.LineShape186.Y1 = 105
        Me.LineShape186.Y2 = 105
        '
        'LineShape187
        '
        Me.LineShape187.Name = "LineShape182"
        Me.LineShape187.X1 = 90
        Me.LineShape187.X2 = 538
        Me.LineShape187.Y1 = 65
        Me.LineShape187.Y2 = 65
        '
        'LineShape188
        '
        Me.LineShape188.Name = "LineShape181"
        Me.LineShape188.X1 = 3
        Me.LineShape188.X2 = 538
        Me.LineShape188.Y1 = 25
        Me.LineShape188.Y2 = 25
        '
        'LineShape189
        '
        Me.LineShape189.Name = "LineShape180"
        Me.LineShape189.X1 = 160
        Me.LineShape189.X2 = 538
        Me.LineShape189.Y1 = 45
        Me.LineShape189.Y2 = 45
        '
        'LineShape190
        '
        Me.LineShape190.Name = "LineShape179"
        Me.LineShape190.X1 = 3
        Me.LineShape190.X2 = 538
        Me.LineShape190.Y1 = 125
        Me.LineShape190.Y2 = 125
        '
        'LineShape191
        '
        Me.LineShape191.Name = "LineShape178"
        Me.LineShape191.X1 = 3
        Me.LineShape191.X2 = 538
        Me.LineShape191.Y1 = 5
        Me.LineShape191.Y2 = 5
        '
        'LineShape193
        '
        Me.LineShape193.Name = "LineShape176"
        Me.LineShape193.X1 = 538
        Me.LineShape193.X2 = 538
        Me.LineShape193.Y1 = 5
        Me.LineShape193.Y2 = 145
        '
        'LineShape194
        '
        Me.LineShape194.Name = "LineShape175"
        Me.LineShape194.X1 = 347
        Me.LineShape194.X2 = 347
        Me.LineShape194.Y1 = 5
        Me.LineShape194.Y2 = 145
        '
        'LineShape195
        '
        Me.LineShape195.Name = "LineShape174"
        Me.LineShape195.X1 = 160
        Me.LineShape195.X2 = 160
        Me.LineShape195.Y1 = 25
        Me.LineShape195.Y2 = 125
        '
        'LineShape196
        '
        Me.LineShape196.Name = "LineShape173"
        Me.LineShape196.X1 = 90
        Me.LineShape196.X2 = 90
        Me.LineShape196.Y1 = 25
        Me.LineShape196.Y2 = 125
        '
        'LineShape197
        '
        Me.LineShape197.Name = "LineShape172"
        Me.LineShape197.X1 = 3
        Me.LineShape197.X2 = 3
        Me.LineShape197.Y1 = 5
        Me.LineShape197.Y2 = 145
        '
        'GroupBox31
        '
        Me.GroupBox31.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox31.Controls.Add(Me.Label精密独立柱総本数)
        Me.GroupBox31.Controls.Add(Me.Label精密独立柱損傷)
        Me.GroupBox31.Controls.Add(Me.Label225)
        Me.GroupBox31.Controls.Add(Me.Label207)
        Me.GroupBox31.Controls.Add(Me.Button精密独立柱算定)
        Me.GroupBox31.Controls.Add(Me.Check精密部位６)
        Me.GroupBox31.Controls.Add(Me.Check精密部位５)
        Me.GroupBox31.Controls.Add(Me.Check精密部位４)
        Me.GroupBox31.Controls.Add(Me.Check精密部位３)
        Me.GroupBox31.Controls.Add(Me.Check精密部位２)
        Me.GroupBox31.Controls.Add(Me.Check精密部位１)
        Me.GroupBox31.Controls.Add(Me.Text精密部位所見６)
        Me.GroupBox31.Controls.Add(Me.Text精密部位所見５)
        Me.GroupBox31.Controls.Add(Me.Text精密部位所見４)
        Me.GroupBox31.Controls.Add(Me.Text精密部位所見３)
        Me.GroupBox31.Controls.Add(Me.Text精密部位所見２)
        Me.GroupBox31.Controls.Add(Me.Text精密部位所見１)
        Me.GroupBox31.Controls.Add(Me.ShapeContainer13)
        Me.GroupBox31.ForeColor = System.Drawing.Color.Black
        Me.GroupBox31.Location = New System.Drawing.Point(5, 918)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(792, 360)
        Me.GroupBox31.TabIndex = 5
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "大きく壊れる可能性のある部位"
        '
        'Label精密独立柱総本数
        '
        Me.Label精密独立柱総本数.BackColor = System.Drawing.Color.White
        Me.Label精密独立柱総本数.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精密独立柱総本数.Location = New System.Drawing.Point(119, 329)
        Me.Label精密独立柱総本数.Name = "Label精密独立柱総本数"
        Me.Label精密独立柱総本数.Size = New System.Drawing.Size(70, 12)
        Me.Label精密独立柱総本数.TabIndex = 69
        Me.Label精密独立柱総本数.Text = "総　本　数"
        Me.Label精密独立柱総本数.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精密独立柱損傷
        '
        Me.Label精密独立柱損傷.BackColor = System.Drawing.Color.White
        Me.Label精密独立柱損傷.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精密独立柱損傷.Location = New System.Drawing.Point(119, 314)
        Me.Label精密独立柱損傷.Name = "Label精密独立柱損傷"
        Me.Label精密独立柱損傷.Size = New System.Drawing.Size(70, 12)
        Me.Label精密独立柱損傷.TabIndex = 68
        Me.Label精密独立柱損傷.Text = "総　本　数"
        Me.Label精密独立柱損傷.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label225
        '
        Me.Label225.AutoSize = True
        Me.Label225.BackColor = System.Drawing.SystemColors.Control
        Me.Label225.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label225.Location = New System.Drawing.Point(35, 329)
        Me.Label225.Name = "Label225"
        Me.Label225.Size = New System.Drawing.Size(65, 12)
        Me.Label225.TabIndex = 67
        Me.Label225.Text = "総　本　数"
        Me.Label225.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label207
        '
        Me.Label207.AutoSize = True
        Me.Label207.BackColor = System.Drawing.SystemColors.Control
        Me.Label207.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label207.Location = New System.Drawing.Point(35, 314)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(77, 12)
        Me.Label207.TabIndex = 66
        Me.Label207.Text = "損傷可能性有"
        Me.Label207.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button精密独立柱算定
        '
        Me.Button精密独立柱算定.BackColor = System.Drawing.SystemColors.Control
        Me.Button精密独立柱算定.Location = New System.Drawing.Point(31, 291)
        Me.Button精密独立柱算定.Name = "Button精密独立柱算定"
        Me.Button精密独立柱算定.Size = New System.Drawing.Size(163, 20)
        Me.Button精密独立柱算定.TabIndex = 65
        Me.Button精密独立柱算定.Text = "独立柱算定"
        Me.Button精密独立柱算定.UseVisualStyleBackColor = False
        '
        'Check精密部位６
        '
        Me.Check精密部位６.AutoSize = True
        Me.Check精密部位６.BackColor = System.Drawing.SystemColors.Control
        Me.Check精密部位６.Location = New System.Drawing.Point(14, 273)
        Me.Check精密部位６.Name = "Check精密部位６"
        Me.Check精密部位６.Size = New System.Drawing.Size(84, 16)
        Me.Check精密部位６.TabIndex = 64
        Me.Check精密部位６.Text = "⑥柱の折損"
        Me.Check精密部位６.UseVisualStyleBackColor = False
        '
        'Check精密部位５
        '
        Me.Check精密部位５.AutoSize = True
        Me.Check精密部位５.BackColor = System.Drawing.SystemColors.Control
        Me.Check精密部位５.Location = New System.Drawing.Point(14, 235)
        Me.Check精密部位５.Name = "Check精密部位５"
        Me.Check精密部位５.Size = New System.Drawing.Size(132, 16)
        Me.Check精密部位５.TabIndex = 63
        Me.Check精密部位５.Text = "⑤屋根葺き材の落下"
        Me.Check精密部位５.UseVisualStyleBackColor = False
        '
        'Check精密部位４
        '
        Me.Check精密部位４.AutoSize = True
        Me.Check精密部位４.BackColor = System.Drawing.SystemColors.Control
        Me.Check精密部位４.Location = New System.Drawing.Point(14, 185)
        Me.Check精密部位４.Name = "Check精密部位４"
        Me.Check精密部位４.Size = New System.Drawing.Size(144, 16)
        Me.Check精密部位４.TabIndex = 62
        Me.Check精密部位４.Text = "④横架材接合部の外れ"
        Me.Check精密部位４.UseVisualStyleBackColor = False
        '
        'Check精密部位３
        '
        Me.Check精密部位３.AutoSize = True
        Me.Check精密部位３.BackColor = System.Drawing.SystemColors.Control
        Me.Check精密部位３.Location = New System.Drawing.Point(14, 135)
        Me.Check精密部位３.Name = "Check精密部位３"
        Me.Check精密部位３.Size = New System.Drawing.Size(192, 16)
        Me.Check精密部位３.TabIndex = 61
        Me.Check精密部位３.Text = "③水平構面（床や屋根）の損傷"
        Me.Check精密部位３.UseVisualStyleBackColor = False
        '
        'Check精密部位２
        '
        Me.Check精密部位２.AutoSize = True
        Me.Check精密部位２.BackColor = System.Drawing.SystemColors.Control
        Me.Check精密部位２.Location = New System.Drawing.Point(14, 85)
        Me.Check精密部位２.Name = "Check精密部位２"
        Me.Check精密部位２.Size = New System.Drawing.Size(144, 16)
        Me.Check精密部位２.TabIndex = 60
        Me.Check精密部位２.Text = "②基礎の破損・亀裂等"
        Me.Check精密部位２.UseVisualStyleBackColor = False
        '
        'Check精密部位１
        '
        Me.Check精密部位１.AutoSize = True
        Me.Check精密部位１.BackColor = System.Drawing.SystemColors.Control
        Me.Check精密部位１.Location = New System.Drawing.Point(14, 35)
        Me.Check精密部位１.Name = "Check精密部位１"
        Me.Check精密部位１.Size = New System.Drawing.Size(108, 16)
        Me.Check精密部位１.TabIndex = 59
        Me.Check精密部位１.Text = "①地盤の崩壊等"
        Me.Check精密部位１.UseVisualStyleBackColor = False
        '
        'Text精密部位所見６
        '
        Me.Text精密部位所見６.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text精密部位所見６.Location = New System.Drawing.Point(220, 275)
        Me.Text精密部位所見６.Multiline = True
        Me.Text精密部位所見６.Name = "Text精密部位所見６"
        Me.Text精密部位所見６.Size = New System.Drawing.Size(428, 43)
        Me.Text精密部位所見６.TabIndex = 14
        Me.Text精密部位所見６.Tag = "59"
        Me.Text精密部位所見６.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "２" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "３" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ""
        '
        'Text精密部位所見５
        '
        Me.Text精密部位所見５.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text精密部位所見５.Location = New System.Drawing.Point(220, 225)
        Me.Text精密部位所見５.Multiline = True
        Me.Text精密部位所見５.Name = "Text精密部位所見５"
        Me.Text精密部位所見５.Size = New System.Drawing.Size(428, 43)
        Me.Text精密部位所見５.TabIndex = 13
        Me.Text精密部位所見５.Tag = "58"
        Me.Text精密部位所見５.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "２" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "３" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ""
        '
        'Text精密部位所見４
        '
        Me.Text精密部位所見４.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text精密部位所見４.Location = New System.Drawing.Point(220, 175)
        Me.Text精密部位所見４.Multiline = True
        Me.Text精密部位所見４.Name = "Text精密部位所見４"
        Me.Text精密部位所見４.Size = New System.Drawing.Size(428, 43)
        Me.Text精密部位所見４.TabIndex = 12
        Me.Text精密部位所見４.Tag = "57"
        Me.Text精密部位所見４.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "２" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "３" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ""
        '
        'Text精密部位所見３
        '
        Me.Text精密部位所見３.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text精密部位所見３.Location = New System.Drawing.Point(220, 125)
        Me.Text精密部位所見３.Multiline = True
        Me.Text精密部位所見３.Name = "Text精密部位所見３"
        Me.Text精密部位所見３.Size = New System.Drawing.Size(428, 43)
        Me.Text精密部位所見３.TabIndex = 11
        Me.Text精密部位所見３.Tag = "56"
        Me.Text精密部位所見３.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "２" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "３" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ""
        '
        'Text精密部位所見２
        '
        Me.Text精密部位所見２.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text精密部位所見２.Location = New System.Drawing.Point(220, 75)
        Me.Text精密部位所見２.Multiline = True
        Me.Text精密部位所見２.Name = "Text精密部位所見２"
        Me.Text精密部位所見２.Size = New System.Drawing.Size(428, 43)
        Me.Text精密部位所見２.TabIndex = 10
        Me.Text精密部位所見２.Tag = "55"
        Me.Text精密部位所見２.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "２" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "３" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ""
        '
        'Text精密部位所見１
        '
        Me.Text精密部位所見１.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text精密部位所見１.Location = New System.Drawing.Point(220, 25)
        Me.Text精密部位所見１.Multiline = True
        Me.Text精密部位所見１.Name = "Text精密部位所見１"
        Me.Text精密部位所見１.Size = New System.Drawing.Size(428, 43)
        Me.Text精密部位所見１.TabIndex = 9
        Me.Text精密部位所見１.Tag = "54"
        Me.Text精密部位所見１.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "２" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "３" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ""
        '
        'ShapeContainer13
        '
        Me.ShapeContainer13.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer13.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer13.Name = "ShapeContainer13"
        Me.ShapeContainer13.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape207, Me.LineShape206, Me.LineShape205, Me.LineShape204, Me.LineShape203, Me.LineShape202, Me.LineShape201, Me.LineShape200, Me.LineShape199, Me.LineShape192})
        Me.ShapeContainer13.Size = New System.Drawing.Size(786, 342)
        Me.ShapeContainer13.TabIndex = 0
        Me.ShapeContainer13.TabStop = False
        '
        'LineShape207
        '
        Me.LineShape207.Name = "LineShape207"
        Me.LineShape207.X1 = 3
        Me.LineShape207.X2 = 650
        Me.LineShape207.Y1 = 330
        Me.LineShape207.Y2 = 330
        '
        'LineShape206
        '
        Me.LineShape206.Name = "LineShape206"
        Me.LineShape206.X1 = 3
        Me.LineShape206.X2 = 650
        Me.LineShape206.Y1 = 255
        Me.LineShape206.Y2 = 255
        '
        'LineShape205
        '
        Me.LineShape205.Name = "LineShape205"
        Me.LineShape205.X1 = 3
        Me.LineShape205.X2 = 650
        Me.LineShape205.Y1 = 205
        Me.LineShape205.Y2 = 205
        '
        'LineShape204
        '
        Me.LineShape204.Name = "LineShape204"
        Me.LineShape204.X1 = 3
        Me.LineShape204.X2 = 650
        Me.LineShape204.Y1 = 155
        Me.LineShape204.Y2 = 155
        '
        'LineShape203
        '
        Me.LineShape203.Name = "LineShape203"
        Me.LineShape203.X1 = 3
        Me.LineShape203.X2 = 650
        Me.LineShape203.Y1 = 105
        Me.LineShape203.Y2 = 105
        '
        'LineShape202
        '
        Me.LineShape202.Name = "LineShape202"
        Me.LineShape202.X1 = 3
        Me.LineShape202.X2 = 650
        Me.LineShape202.Y1 = 55
        Me.LineShape202.Y2 = 55
        '
        'LineShape201
        '
        Me.LineShape201.Name = "LineShape201"
        Me.LineShape201.X1 = 650
        Me.LineShape201.X2 = 650
        Me.LineShape201.Y1 = 5
        Me.LineShape201.Y2 = 330
        '
        'LineShape200
        '
        Me.LineShape200.Name = "LineShape200"
        Me.LineShape200.X1 = 210
        Me.LineShape200.X2 = 210
        Me.LineShape200.Y1 = 5
        Me.LineShape200.Y2 = 330
        '
        'LineShape199
        '
        Me.LineShape199.Name = "LineShape199"
        Me.LineShape199.X1 = 3
        Me.LineShape199.X2 = 3
        Me.LineShape199.Y1 = 5
        Me.LineShape199.Y2 = 330
        '
        'LineShape192
        '
        Me.LineShape192.Name = "LineShape192"
        Me.LineShape192.X1 = 3
        Me.LineShape192.X2 = 650
        Me.LineShape192.Y1 = 5
        Me.LineShape192.Y2 = 5
        '
        'GroupBox29
        '
        Me.GroupBox29.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox29.Controls.Add(Me.Text精密横架材所見)
        Me.GroupBox29.Controls.Add(Me.Check精密横架材４)
        Me.GroupBox29.Controls.Add(Me.Check精密横架材３)
        Me.GroupBox29.Controls.Add(Me.Check精密横架材２)
        Me.GroupBox29.Controls.Add(Me.Check精密横架材１)
        Me.GroupBox29.ForeColor = System.Drawing.Color.Black
        Me.GroupBox29.Location = New System.Drawing.Point(5, 601)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(793, 130)
        Me.GroupBox29.TabIndex = 3
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = "横架材接合部の外れ"
        '
        'Text精密横架材所見
        '
        Me.Text精密横架材所見.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text精密横架材所見.Location = New System.Drawing.Point(115, 84)
        Me.Text精密横架材所見.Multiline = True
        Me.Text精密横架材所見.Name = "Text精密横架材所見"
        Me.Text精密横架材所見.Size = New System.Drawing.Size(428, 32)
        Me.Text精密横架材所見.TabIndex = 8
        Me.Text精密横架材所見.Tag = "53"
        Me.Text精密横架材所見.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０"
        '
        'Check精密横架材４
        '
        Me.Check精密横架材４.AutoSize = True
        Me.Check精密横架材４.BackColor = System.Drawing.SystemColors.Control
        Me.Check精密横架材４.Location = New System.Drawing.Point(13, 84)
        Me.Check精密横架材４.Name = "Check精密横架材４"
        Me.Check精密横架材４.Size = New System.Drawing.Size(96, 16)
        Me.Check精密横架材４.TabIndex = 7
        Me.Check精密横架材４.Text = "その他の所見"
        Me.Check精密横架材４.UseVisualStyleBackColor = False
        '
        'Check精密横架材３
        '
        Me.Check精密横架材３.AutoSize = True
        Me.Check精密横架材３.BackColor = System.Drawing.SystemColors.Control
        Me.Check精密横架材３.Location = New System.Drawing.Point(13, 62)
        Me.Check精密横架材３.Name = "Check精密横架材３"
        Me.Check精密横架材３.Size = New System.Drawing.Size(312, 16)
        Me.Check精密横架材３.TabIndex = 3
        Me.Check精密横架材３.Text = "羽子板ボルトなどの横架材接合部に補強金物がない。"
        Me.Check精密横架材３.UseVisualStyleBackColor = False
        '
        'Check精密横架材２
        '
        Me.Check精密横架材２.AutoSize = True
        Me.Check精密横架材２.BackColor = System.Drawing.SystemColors.Control
        Me.Check精密横架材２.Location = New System.Drawing.Point(13, 40)
        Me.Check精密横架材２.Name = "Check精密横架材２"
        Me.Check精密横架材２.Size = New System.Drawing.Size(228, 16)
        Me.Check精密横架材２.TabIndex = 1
        Me.Check精密横架材２.Text = "母屋部分より、下屋部分に壁が多い。"
        Me.Check精密横架材２.UseVisualStyleBackColor = False
        '
        'Check精密横架材１
        '
        Me.Check精密横架材１.AutoSize = True
        Me.Check精密横架材１.BackColor = System.Drawing.SystemColors.Control
        Me.Check精密横架材１.Location = New System.Drawing.Point(13, 18)
        Me.Check精密横架材１.Name = "Check精密横架材１"
        Me.Check精密横架材１.Size = New System.Drawing.Size(204, 16)
        Me.Check精密横架材１.TabIndex = 0
        Me.Check精密横架材１.Text = "１２畳以上の大きな部屋がある。"
        Me.Check精密横架材１.UseVisualStyleBackColor = False
        '
        'GroupBox28
        '
        Me.GroupBox28.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox28.Controls.Add(Me.Text精密構面所見)
        Me.GroupBox28.Controls.Add(Me.Check精密構面６)
        Me.GroupBox28.Controls.Add(Me.Check精密構面５)
        Me.GroupBox28.Controls.Add(Me.Check精密構面４)
        Me.GroupBox28.Controls.Add(Me.Check精密構面３)
        Me.GroupBox28.Controls.Add(Me.Check精密構面２)
        Me.GroupBox28.Controls.Add(Me.Check精密構面１)
        Me.GroupBox28.ForeColor = System.Drawing.Color.Black
        Me.GroupBox28.Location = New System.Drawing.Point(5, 420)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(793, 175)
        Me.GroupBox28.TabIndex = 2
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "水平構面の損傷"
        '
        'Text精密構面所見
        '
        Me.Text精密構面所見.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text精密構面所見.Location = New System.Drawing.Point(115, 128)
        Me.Text精密構面所見.Multiline = True
        Me.Text精密構面所見.Name = "Text精密構面所見"
        Me.Text精密構面所見.Size = New System.Drawing.Size(428, 32)
        Me.Text精密構面所見.TabIndex = 8
        Me.Text精密構面所見.Tag = "52"
        Me.Text精密構面所見.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０"
        '
        'Check精密構面６
        '
        Me.Check精密構面６.AutoSize = True
        Me.Check精密構面６.BackColor = System.Drawing.SystemColors.Control
        Me.Check精密構面６.Location = New System.Drawing.Point(13, 128)
        Me.Check精密構面６.Name = "Check精密構面６"
        Me.Check精密構面６.Size = New System.Drawing.Size(96, 16)
        Me.Check精密構面６.TabIndex = 7
        Me.Check精密構面６.Text = "その他の所見"
        Me.Check精密構面６.UseVisualStyleBackColor = False
        '
        'Check精密構面５
        '
        Me.Check精密構面５.AutoSize = True
        Me.Check精密構面５.BackColor = System.Drawing.SystemColors.Control
        Me.Check精密構面５.Location = New System.Drawing.Point(13, 106)
        Me.Check精密構面５.Name = "Check精密構面５"
        Me.Check精密構面５.Size = New System.Drawing.Size(288, 16)
        Me.Check精密構面５.TabIndex = 5
        Me.Check精密構面５.Text = "部分２階建てで、２階の直下部分に壁が少ない。"
        Me.Check精密構面５.UseVisualStyleBackColor = False
        '
        'Check精密構面４
        '
        Me.Check精密構面４.AutoSize = True
        Me.Check精密構面４.BackColor = System.Drawing.SystemColors.Control
        Me.Check精密構面４.Location = New System.Drawing.Point(13, 84)
        Me.Check精密構面４.Name = "Check精密構面４"
        Me.Check精密構面４.Size = New System.Drawing.Size(480, 16)
        Me.Check精密構面４.TabIndex = 4
        Me.Check精密構面４.Text = "２階の直下に壁がない外周壁が２面以上ある。（ただし、枠組壁工法の場合を除く）"
        Me.Check精密構面４.UseVisualStyleBackColor = False
        '
        'Check精密構面３
        '
        Me.Check精密構面３.AutoSize = True
        Me.Check精密構面３.BackColor = System.Drawing.SystemColors.Control
        Me.Check精密構面３.Location = New System.Drawing.Point(13, 62)
        Me.Check精密構面３.Name = "Check精密構面３"
        Me.Check精密構面３.Size = New System.Drawing.Size(252, 16)
        Me.Check精密構面３.TabIndex = 3
        Me.Check精密構面３.Text = "短辺が4mを超える大きな吹き抜けがある。"
        Me.Check精密構面３.UseVisualStyleBackColor = False
        '
        'Check精密構面２
        '
        Me.Check精密構面２.AutoSize = True
        Me.Check精密構面２.BackColor = System.Drawing.SystemColors.Control
        Me.Check精密構面２.Location = New System.Drawing.Point(13, 40)
        Me.Check精密構面２.Name = "Check精密構面２"
        Me.Check精密構面２.Size = New System.Drawing.Size(450, 16)
        Me.Check精密構面２.TabIndex = 1
        Me.Check精密構面２.Text = "２階又は３階が荒板などの床で、住宅幅の1/2以上の大きさの吹き抜けがある。"
        Me.Check精密構面２.UseVisualStyleBackColor = False
        '
        'Check精密構面１
        '
        Me.Check精密構面１.AutoSize = True
        Me.Check精密構面１.BackColor = System.Drawing.SystemColors.Control
        Me.Check精密構面１.Location = New System.Drawing.Point(13, 18)
        Me.Check精密構面１.Name = "Check精密構面１"
        Me.Check精密構面１.Size = New System.Drawing.Size(132, 16)
        Me.Check精密構面１.TabIndex = 0
        Me.Check精密構面１.Text = "平面に凸凹が多い。"
        Me.Check精密構面１.UseVisualStyleBackColor = False
        '
        'GroupBox27
        '
        Me.GroupBox27.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox27.Controls.Add(Me.Radio基礎非常悪３)
        Me.GroupBox27.Controls.Add(Me.Radio基礎やや悪３)
        Me.GroupBox27.Controls.Add(Me.Radio基礎良い３)
        Me.GroupBox27.Controls.Add(Me.Radio基礎非常悪２)
        Me.GroupBox27.Controls.Add(Me.Radio基礎やや悪２)
        Me.GroupBox27.Controls.Add(Me.Radio基礎良い２)
        Me.GroupBox27.Controls.Add(Me.Radio基礎非常悪１)
        Me.GroupBox27.Controls.Add(Me.Radio基礎やや悪１)
        Me.GroupBox27.Controls.Add(Me.Radio基礎良い１)
        Me.GroupBox27.Controls.Add(Me.Label214)
        Me.GroupBox27.Controls.Add(Me.Label213)
        Me.GroupBox27.Controls.Add(Me.Label212)
        Me.GroupBox27.Controls.Add(Me.Label211)
        Me.GroupBox27.Controls.Add(Me.Label210)
        Me.GroupBox27.Controls.Add(Me.Label209)
        Me.GroupBox27.Controls.Add(Me.Label208)
        Me.GroupBox27.Controls.Add(Me.Label206)
        Me.GroupBox27.Controls.Add(Me.Label205)
        Me.GroupBox27.Controls.Add(Me.Label204)
        Me.GroupBox27.Controls.Add(Me.Label203)
        Me.GroupBox27.Controls.Add(Me.Label202)
        Me.GroupBox27.Controls.Add(Me.ShapeContainer11)
        Me.GroupBox27.ForeColor = System.Drawing.Color.Black
        Me.GroupBox27.Location = New System.Drawing.Point(5, 214)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(793, 200)
        Me.GroupBox27.TabIndex = 1
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "基礎"
        '
        'Radio基礎非常悪３
        '
        Me.Radio基礎非常悪３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基礎非常悪３.Location = New System.Drawing.Point(542, 149)
        Me.Radio基礎非常悪３.Name = "Radio基礎非常悪３"
        Me.Radio基礎非常悪３.Size = New System.Drawing.Size(235, 28)
        Me.Radio基礎非常悪３.TabIndex = 63
        Me.Radio基礎非常悪３.TabStop = True
        Me.Radio基礎非常悪３.Text = "玉石などが移動したり、不陸が生じる住宅が傾く可能性が高い。"
        Me.Radio基礎非常悪３.UseVisualStyleBackColor = False
        '
        'Radio基礎やや悪３
        '
        Me.Radio基礎やや悪３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基礎やや悪３.Location = New System.Drawing.Point(542, 103)
        Me.Radio基礎やや悪３.Name = "Radio基礎やや悪３"
        Me.Radio基礎やや悪３.Size = New System.Drawing.Size(235, 28)
        Me.Radio基礎やや悪３.TabIndex = 62
        Me.Radio基礎やや悪３.TabStop = True
        Me.Radio基礎やや悪３.Text = "玉石などが移動したり、傾く可能性がある。"
        Me.Radio基礎やや悪３.UseVisualStyleBackColor = False
        '
        'Radio基礎良い３
        '
        Me.Radio基礎良い３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基礎良い３.Location = New System.Drawing.Point(542, 65)
        Me.Radio基礎良い３.Name = "Radio基礎良い３"
        Me.Radio基礎良い３.Size = New System.Drawing.Size(233, 28)
        Me.Radio基礎良い３.TabIndex = 61
        Me.Radio基礎良い３.TabStop = True
        Me.Radio基礎良い３.Text = "玉石などが移動したり、傾く可能性がある。"
        Me.Radio基礎良い３.UseVisualStyleBackColor = False
        '
        'Radio基礎非常悪２
        '
        Me.Radio基礎非常悪２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基礎非常悪２.Location = New System.Drawing.Point(355, 148)
        Me.Radio基礎非常悪２.Name = "Radio基礎非常悪２"
        Me.Radio基礎非常悪２.Size = New System.Drawing.Size(180, 28)
        Me.Radio基礎非常悪２.TabIndex = 60
        Me.Radio基礎非常悪２.TabStop = True
        Me.Radio基礎非常悪２.Text = "大きな亀裂が入る恐れがある住宅が傾く可能性が高い。"
        Me.Radio基礎非常悪２.UseVisualStyleBackColor = False
        '
        'Radio基礎やや悪２
        '
        Me.Radio基礎やや悪２.AutoSize = True
        Me.Radio基礎やや悪２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基礎やや悪２.Location = New System.Drawing.Point(355, 109)
        Me.Radio基礎やや悪２.Name = "Radio基礎やや悪２"
        Me.Radio基礎やや悪２.Size = New System.Drawing.Size(155, 16)
        Me.Radio基礎やや悪２.TabIndex = 59
        Me.Radio基礎やや悪２.TabStop = True
        Me.Radio基礎やや悪２.Text = "亀裂が入る恐れがある。"
        Me.Radio基礎やや悪２.UseVisualStyleBackColor = False
        '
        'Radio基礎良い２
        '
        Me.Radio基礎良い２.AutoSize = True
        Me.Radio基礎良い２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基礎良い２.Location = New System.Drawing.Point(355, 70)
        Me.Radio基礎良い２.Name = "Radio基礎良い２"
        Me.Radio基礎良い２.Size = New System.Drawing.Size(179, 16)
        Me.Radio基礎良い２.TabIndex = 58
        Me.Radio基礎良い２.TabStop = True
        Me.Radio基礎良い２.Text = "ひび割れが入る恐れがある。"
        Me.Radio基礎良い２.UseVisualStyleBackColor = False
        '
        'Radio基礎非常悪１
        '
        Me.Radio基礎非常悪１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基礎非常悪１.Location = New System.Drawing.Point(168, 148)
        Me.Radio基礎非常悪１.Name = "Radio基礎非常悪１"
        Me.Radio基礎非常悪１.Size = New System.Drawing.Size(180, 28)
        Me.Radio基礎非常悪１.TabIndex = 57
        Me.Radio基礎非常悪１.TabStop = True
        Me.Radio基礎非常悪１.Text = "ひび割れが入る恐れがある。住宅が傾く可能性がある。"
        Me.Radio基礎非常悪１.UseVisualStyleBackColor = False
        '
        'Radio基礎やや悪１
        '
        Me.Radio基礎やや悪１.AutoSize = True
        Me.Radio基礎やや悪１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基礎やや悪１.Location = New System.Drawing.Point(168, 109)
        Me.Radio基礎やや悪１.Name = "Radio基礎やや悪１"
        Me.Radio基礎やや悪１.Size = New System.Drawing.Size(179, 16)
        Me.Radio基礎やや悪１.TabIndex = 56
        Me.Radio基礎やや悪１.TabStop = True
        Me.Radio基礎やや悪１.Text = "ひび割れが入る恐れがある。"
        Me.Radio基礎やや悪１.UseVisualStyleBackColor = False
        '
        'Radio基礎良い１
        '
        Me.Radio基礎良い１.AutoSize = True
        Me.Radio基礎良い１.BackColor = System.Drawing.SystemColors.Control
    End Sub

End Class
