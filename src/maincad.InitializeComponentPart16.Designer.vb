Partial Class maincad
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart16()
        '
        'LineShape126
        '
        Me.LineShape126.Name = "LineShape126"
        Me.LineShape126.X1 = 13
        Me.LineShape126.X2 = 709
        Me.LineShape126.Y1 = 496
        Me.LineShape126.Y2 = 496
        '
        'LineShape125
        '
        Me.LineShape125.Name = "LineShape125"
        Me.LineShape125.X1 = 85
        Me.LineShape125.X2 = 505
        Me.LineShape125.Y1 = 476
        Me.LineShape125.Y2 = 476
        '
        'LineShape124
        '
        Me.LineShape124.Name = "LineShape124"
        Me.LineShape124.X1 = 36
        Me.LineShape124.X2 = 709
        Me.LineShape124.Y1 = 456
        Me.LineShape124.Y2 = 456
        '
        'LineShape123
        '
        Me.LineShape123.Name = "LineShape123"
        Me.LineShape123.X1 = 13
        Me.LineShape123.X2 = 709
        Me.LineShape123.Y1 = 436
        Me.LineShape123.Y2 = 436
        '
        'LineShape122
        '
        Me.LineShape122.Name = "LineShape122"
        Me.LineShape122.X1 = 36
        Me.LineShape122.X2 = 709
        Me.LineShape122.Y1 = 416
        Me.LineShape122.Y2 = 416
        '
        'LineShape121
        '
        Me.LineShape121.Name = "LineShape121"
        Me.LineShape121.X1 = 85
        Me.LineShape121.X2 = 709
        Me.LineShape121.Y1 = 384
        Me.LineShape121.Y2 = 384
        '
        'LineShape120
        '
        Me.LineShape120.Name = "LineShape120"
        Me.LineShape120.X1 = 85
        Me.LineShape120.X2 = 85
        Me.LineShape120.Y1 = 312
        Me.LineShape120.Y2 = 416
        '
        'LineShape119
        '
        Me.LineShape119.Name = "LineShape119"
        Me.LineShape119.X1 = 85
        Me.LineShape119.X2 = 505
        Me.LineShape119.Y1 = 352
        Me.LineShape119.Y2 = 352
        '
        'LineShape118
        '
        Me.LineShape118.Name = "LineShape118"
        Me.LineShape118.X1 = 85
        Me.LineShape118.X2 = 505
        Me.LineShape118.Y1 = 332
        Me.LineShape118.Y2 = 332
        '
        'LineShape117
        '
        Me.LineShape117.Name = "LineShape117"
        Me.LineShape117.X1 = 13
        Me.LineShape117.X2 = 709
        Me.LineShape117.Y1 = 312
        Me.LineShape117.Y2 = 312
        '
        'LineShape116
        '
        Me.LineShape116.Name = "LineShape116"
        Me.LineShape116.X1 = 13
        Me.LineShape116.X2 = 709
        Me.LineShape116.Y1 = 292
        Me.LineShape116.Y2 = 292
        '
        'LineShape115
        '
        Me.LineShape115.Name = "LineShape115"
        Me.LineShape115.X1 = 85
        Me.LineShape115.X2 = 505
        Me.LineShape115.Y1 = 272
        Me.LineShape115.Y2 = 272
        '
        'LineShape114
        '
        Me.LineShape114.Name = "LineShape114"
        Me.LineShape114.X1 = 85
        Me.LineShape114.X2 = 505
        Me.LineShape114.Y1 = 240
        Me.LineShape114.Y2 = 240
        '
        'LineShape113
        '
        Me.LineShape113.Name = "LineShape113"
        Me.LineShape113.X1 = 85
        Me.LineShape113.X2 = 505
        Me.LineShape113.Y1 = 220
        Me.LineShape113.Y2 = 220
        '
        'LineShape112
        '
        Me.LineShape112.Name = "LineShape112"
        Me.LineShape112.X1 = 85
        Me.LineShape112.X2 = 709
        Me.LineShape112.Y1 = 180
        Me.LineShape112.Y2 = 180
        '
        'LineShape111
        '
        Me.LineShape111.Name = "LineShape111"
        Me.LineShape111.X1 = 13
        Me.LineShape111.X2 = 709
        Me.LineShape111.Y1 = 200
        Me.LineShape111.Y2 = 200
        '
        'LineShape110
        '
        Me.LineShape110.Name = "LineShape110"
        Me.LineShape110.X1 = 85
        Me.LineShape110.X2 = 505
        Me.LineShape110.Y1 = 140
        Me.LineShape110.Y2 = 140
        '
        'LineShape109
        '
        Me.LineShape109.Name = "LineShape109"
        Me.LineShape109.X1 = 12
        Me.LineShape109.X2 = 708
        Me.LineShape109.Y1 = 160
        Me.LineShape109.Y2 = 160
        '
        'LineShape108
        '
        Me.LineShape108.BorderWidth = 2
        Me.LineShape108.Name = "LineShape108"
        Me.LineShape108.X1 = 709
        Me.LineShape108.X2 = 709
        Me.LineShape108.Y1 = 61
        Me.LineShape108.Y2 = 580
        '
        'LineShape107
        '
        Me.LineShape107.Name = "LineShape107"
        Me.LineShape107.X1 = 641
        Me.LineShape107.X2 = 641
        Me.LineShape107.Y1 = 61
        Me.LineShape107.Y2 = 580
        '
        'LineShape106
        '
        Me.LineShape106.Name = "LineShape106"
        Me.LineShape106.X1 = 573
        Me.LineShape106.X2 = 573
        Me.LineShape106.Y1 = 102
        Me.LineShape106.Y2 = 580
        '
        'LineShape105
        '
        Me.LineShape105.Name = "LineShape105"
        Me.LineShape105.X1 = 505
        Me.LineShape105.X2 = 505
        Me.LineShape105.Y1 = 61
        Me.LineShape105.Y2 = 580
        '
        'LineShape86
        '
        Me.LineShape86.Name = "LineShape86"
        Me.LineShape86.X1 = 205
        Me.LineShape86.X2 = 205
        Me.LineShape86.Y1 = 61
        Me.LineShape86.Y2 = 556
        '
        'LineShape84
        '
        Me.LineShape84.Name = "LineShape84"
        Me.LineShape84.X1 = 85
        Me.LineShape84.X2 = 85
        Me.LineShape84.Y1 = 61
        Me.LineShape84.Y2 = 292
        '
        'LineShape83
        '
        Me.LineShape83.BorderWidth = 2
        Me.LineShape83.Name = "LineShape83"
        Me.LineShape83.X1 = 13
        Me.LineShape83.X2 = 13
        Me.LineShape83.Y1 = 61
        Me.LineShape83.Y2 = 580
        '
        'LineShape82
        '
        Me.LineShape82.Name = "LineShape82"
        Me.LineShape82.X1 = 505
        Me.LineShape82.X2 = 641
        Me.LineShape82.Y1 = 83
        Me.LineShape82.Y2 = 83
        '
        'LineShape81
        '
        Me.LineShape81.Name = "LineShape81"
        Me.LineShape81.X1 = 13
        Me.LineShape81.X2 = 709
        Me.LineShape81.Y1 = 120
        Me.LineShape81.Y2 = 120
        '
        'LineShape78
        '
        Me.LineShape78.BorderWidth = 2
        Me.LineShape78.Name = "LineShape78"
        Me.LineShape78.X1 = 13
        Me.LineShape78.X2 = 709
        Me.LineShape78.Y1 = 61
        Me.LineShape78.Y2 = 61
        '
        'TabPage4
        '
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage4.Controls.Add(Me.Panel3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 21)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(824, 575)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = " 地盤・基礎の診断 "
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.GroupBox34)
        Me.Panel3.Controls.Add(Me.GroupBox24)
        Me.Panel3.Controls.Add(Me.GroupBox23)
        Me.Panel3.Controls.Add(Me.GroupBox21)
        Me.Panel3.Location = New System.Drawing.Point(15, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(771, 720)
        Me.Panel3.TabIndex = 0
        '
        'GroupBox34
        '
        Me.GroupBox34.Controls.Add(Me.Text地盤基礎サンプル)
        Me.GroupBox34.Controls.Add(Me.Button地盤サンプル保存)
        Me.GroupBox34.Location = New System.Drawing.Point(6, 535)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(757, 170)
        Me.GroupBox34.TabIndex = 3
        Me.GroupBox34.TabStop = False
        Me.GroupBox34.Text = "サンプル"
        '
        'Text地盤基礎サンプル
        '
        Me.Text地盤基礎サンプル.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text地盤基礎サンプル.Location = New System.Drawing.Point(9, 25)
        Me.Text地盤基礎サンプル.Multiline = True
        Me.Text地盤基礎サンプル.Name = "Text地盤基礎サンプル"
        Me.Text地盤基礎サンプル.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Text地盤基礎サンプル.Size = New System.Drawing.Size(739, 137)
        Me.Text地盤基礎サンプル.TabIndex = 71
        Me.Text地盤基礎サンプル.Tag = "44"
        Me.Text地盤基礎サンプル.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "３" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "４" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "５" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "６" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "７" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "８"
        '
        'Button地盤サンプル保存
        '
        Me.Button地盤サンプル保存.BackColor = System.Drawing.SystemColors.Control
        Me.Button地盤サンプル保存.Location = New System.Drawing.Point(575, 0)
        Me.Button地盤サンプル保存.Name = "Button地盤サンプル保存"
        Me.Button地盤サンプル保存.Size = New System.Drawing.Size(135, 20)
        Me.Button地盤サンプル保存.TabIndex = 70
        Me.Button地盤サンプル保存.Text = "サンプルを保存"
        Me.Button地盤サンプル保存.UseVisualStyleBackColor = False
        '
        'GroupBox24
        '
        Me.GroupBox24.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox24.Controls.Add(Me.Label301)
        Me.GroupBox24.Controls.Add(Me.GroupBox25)
        Me.GroupBox24.Controls.Add(Me.Label199)
        Me.GroupBox24.Controls.Add(Me.Label198)
        Me.GroupBox24.Controls.Add(Me.Label197)
        Me.GroupBox24.Controls.Add(Me.Label196)
        Me.GroupBox24.Controls.Add(Me.Radio基礎その他)
        Me.GroupBox24.Controls.Add(Me.Radio基礎玉石２)
        Me.GroupBox24.Controls.Add(Me.Radio基礎玉石１)
        Me.GroupBox24.Controls.Add(Me.Radio基礎無筋２)
        Me.GroupBox24.Controls.Add(Me.Radio基礎無筋１)
        Me.GroupBox24.Controls.Add(Me.Radio基礎鉄筋２)
        Me.GroupBox24.Controls.Add(Me.Radio基礎鉄筋１)
        Me.GroupBox24.Controls.Add(Me.Label183)
        Me.GroupBox24.Controls.Add(Me.Label184)
        Me.GroupBox24.Controls.Add(Me.Label186)
        Me.GroupBox24.Controls.Add(Me.Label187)
        Me.GroupBox24.Controls.Add(Me.Label188)
        Me.GroupBox24.Controls.Add(Me.Label189)
        Me.GroupBox24.Controls.Add(Me.Label190)
        Me.GroupBox24.Controls.Add(Me.Label191)
        Me.GroupBox24.Controls.Add(Me.Label192)
        Me.GroupBox24.Controls.Add(Me.Label193)
        Me.GroupBox24.Controls.Add(Me.Label194)
        Me.GroupBox24.Controls.Add(Me.Label195)
        Me.GroupBox24.Controls.Add(Me.Text基礎注意事項)
        Me.GroupBox24.Controls.Add(Me.ShapeContainer10)
        Me.GroupBox24.ForeColor = System.Drawing.Color.Black
        Me.GroupBox24.Location = New System.Drawing.Point(6, 307)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(757, 220)
        Me.GroupBox24.TabIndex = 2
        Me.GroupBox24.TabStop = False
        '
        'Label301
        '
        Me.Label301.AutoSize = True
        Me.Label301.BackColor = System.Drawing.SystemColors.Control
        Me.Label301.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label301.Location = New System.Drawing.Point(200, 140)
        Me.Label301.Name = "Label301"
        Me.Label301.Size = New System.Drawing.Size(161, 12)
        Me.Label301.TabIndex = 70
        Me.Label301.Text = "底盤に柱脚又は足固等を緊結"
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.Label201)
        Me.GroupBox25.Controls.Add(Me.Label基礎仕様DF)
        Me.GroupBox25.Controls.Add(Me.Button基礎仕様変換)
        Me.GroupBox25.Controls.Add(Me.Label基礎仕様)
        Me.GroupBox25.ForeColor = System.Drawing.Color.Black
        Me.GroupBox25.Location = New System.Drawing.Point(456, 138)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(295, 75)
        Me.GroupBox25.TabIndex = 66
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "基礎仕様による分類" & Global.Microsoft.VisualBasic.ChrW(12288) & "（壁耐力の低減係数に反映）"
        '
        'Label201
        '
        Me.Label201.AutoSize = True
        Me.Label201.BackColor = System.Drawing.SystemColors.Control
        Me.Label201.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label201.Location = New System.Drawing.Point(35, 23)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(125, 12)
        Me.Label201.TabIndex = 54
        Me.Label201.Text = "今までの選択基礎仕様"
        '
        'Label基礎仕様DF
        '
        Me.Label基礎仕様DF.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label基礎仕様DF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label基礎仕様DF.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label基礎仕様DF.Location = New System.Drawing.Point(180, 18)
        Me.Label基礎仕様DF.Name = "Label基礎仕様DF"
        Me.Label基礎仕様DF.Size = New System.Drawing.Size(100, 20)
        Me.Label基礎仕様DF.TabIndex = 53
        Me.Label基礎仕様DF.Text = "６行迄印字"
        Me.Label基礎仕様DF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label基礎仕様
        '
        Me.Label基礎仕様.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label基礎仕様.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label基礎仕様.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label基礎仕様.Location = New System.Drawing.Point(180, 45)
        Me.Label基礎仕様.Name = "Label基礎仕様"
        Me.Label基礎仕様.Size = New System.Drawing.Size(100, 20)
        Me.Label基礎仕様.TabIndex = 51
        Me.Label基礎仕様.Text = "６行迄印字"
        Me.Label基礎仕様.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label199
        '
        Me.Label199.AutoSize = True
        Me.Label199.BackColor = System.Drawing.SystemColors.Control
        Me.Label199.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label199.Location = New System.Drawing.Point(200, 163)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(77, 12)
        Me.Label199.TabIndex = 65
        Me.Label199.Text = "足固めなし等"
        '
        'Label198
        '
        Me.Label198.AutoSize = True
        Me.Label198.BackColor = System.Drawing.SystemColors.Control
        Me.Label198.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label198.Location = New System.Drawing.Point(200, 62)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(125, 12)
        Me.Label198.TabIndex = 64
        Me.Label198.Text = "ひび割れが生じている"
        '
        'Label197
        '
        Me.Label197.AutoSize = True
        Me.Label197.BackColor = System.Drawing.SystemColors.Control
        Me.Label197.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label197.Location = New System.Drawing.Point(200, 43)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(29, 12)
        Me.Label197.TabIndex = 63
        Me.Label197.Text = "健全"
        '
        'Label196
        '
        Me.Label196.AutoSize = True
        Me.Label196.BackColor = System.Drawing.SystemColors.Control
        Me.Label196.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label196.Location = New System.Drawing.Point(40, 195)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(119, 12)
        Me.Label196.TabIndex = 62
        Me.Label196.Text = "(ブロック基礎など）"
        '
        'Radio基礎その他
        '
        Me.Radio基礎その他.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基礎その他.Location = New System.Drawing.Point(387, 185)
        Me.Radio基礎その他.Name = "Radio基礎その他"
        Me.Radio基礎その他.Size = New System.Drawing.Size(40, 19)
        Me.Radio基礎その他.TabIndex = 61
        Me.Radio基礎その他.TabStop = True
        Me.Radio基礎その他.Text = "○"
        Me.Radio基礎その他.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基礎その他.UseVisualStyleBackColor = True
        '
        'Radio基礎玉石２
        '
        Me.Radio基礎玉石２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基礎玉石２.Location = New System.Drawing.Point(387, 159)
        Me.Radio基礎玉石２.Name = "Radio基礎玉石２"
        Me.Radio基礎玉石２.Size = New System.Drawing.Size(40, 19)
        Me.Radio基礎玉石２.TabIndex = 60
        Me.Radio基礎玉石２.TabStop = True
        Me.Radio基礎玉石２.Text = "○"
        Me.Radio基礎玉石２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基礎玉石２.UseVisualStyleBackColor = True
        '
        'Radio基礎玉石１
        '
        Me.Radio基礎玉石１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基礎玉石１.Location = New System.Drawing.Point(387, 129)
        Me.Radio基礎玉石１.Name = "Radio基礎玉石１"
        Me.Radio基礎玉石１.Size = New System.Drawing.Size(40, 19)
        Me.Radio基礎玉石１.TabIndex = 59
        Me.Radio基礎玉石１.TabStop = True
        Me.Radio基礎玉石１.Text = "○"
        Me.Radio基礎玉石１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基礎玉石１.UseVisualStyleBackColor = True
        '
        'Radio基礎無筋２
        '
        Me.Radio基礎無筋２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基礎無筋２.Location = New System.Drawing.Point(387, 99)
        Me.Radio基礎無筋２.Name = "Radio基礎無筋２"
        Me.Radio基礎無筋２.Size = New System.Drawing.Size(40, 19)
        Me.Radio基礎無筋２.TabIndex = 58
        Me.Radio基礎無筋２.TabStop = True
        Me.Radio基礎無筋２.Text = "○"
        Me.Radio基礎無筋２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基礎無筋２.UseVisualStyleBackColor = True
        '
        'Radio基礎無筋１
        '
        Me.Radio基礎無筋１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基礎無筋１.Location = New System.Drawing.Point(387, 79)
        Me.Radio基礎無筋１.Name = "Radio基礎無筋１"
        Me.Radio基礎無筋１.Size = New System.Drawing.Size(40, 19)
        Me.Radio基礎無筋１.TabIndex = 57
        Me.Radio基礎無筋１.TabStop = True
        Me.Radio基礎無筋１.Text = "○"
        Me.Radio基礎無筋１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基礎無筋１.UseVisualStyleBackColor = True
        '
        'Radio基礎鉄筋２
        '
        Me.Radio基礎鉄筋２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基礎鉄筋２.Location = New System.Drawing.Point(387, 59)
        Me.Radio基礎鉄筋２.Name = "Radio基礎鉄筋２"
        Me.Radio基礎鉄筋２.Size = New System.Drawing.Size(40, 19)
        Me.Radio基礎鉄筋２.TabIndex = 56
        Me.Radio基礎鉄筋２.TabStop = True
        Me.Radio基礎鉄筋２.Text = "○"
        Me.Radio基礎鉄筋２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基礎鉄筋２.UseVisualStyleBackColor = True
        '
        'Radio基礎鉄筋１
        '
        Me.Radio基礎鉄筋１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基礎鉄筋１.Location = New System.Drawing.Point(387, 39)
        Me.Radio基礎鉄筋１.Name = "Radio基礎鉄筋１"
        Me.Radio基礎鉄筋１.Size = New System.Drawing.Size(40, 19)
        Me.Radio基礎鉄筋１.TabIndex = 55
        Me.Radio基礎鉄筋１.TabStop = True
        Me.Radio基礎鉄筋１.Text = "○"
        Me.Radio基礎鉄筋１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基礎鉄筋１.UseVisualStyleBackColor = True
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Location = New System.Drawing.Point(80, 22)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(53, 12)
        Me.Label183.TabIndex = 54
        Me.Label183.Text = "基礎形式"
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.BackColor = System.Drawing.SystemColors.Control
        Me.Label184.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label184.Location = New System.Drawing.Point(200, 83)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(161, 12)
        Me.Label184.TabIndex = 53
        Me.Label184.Text = "健全または軽微なひび割れ有"
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.BackColor = System.Drawing.SystemColors.Control
        Me.Label186.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label186.Location = New System.Drawing.Point(210, 23)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(137, 12)
        Me.Label186.TabIndex = 43
        Me.Label186.Text = "施されている対策の程度"
        '
        'Label187
        '
        Me.Label187.AutoSize = True
        Me.Label187.BackColor = System.Drawing.SystemColors.Control
        Me.Label187.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label187.Location = New System.Drawing.Point(642, 2)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(77, 12)
        Me.Label187.TabIndex = 50
        Me.Label187.Text = "１０行迄印字"
        '
        'Label188
        '
        Me.Label188.AutoSize = True
        Me.Label188.BackColor = System.Drawing.SystemColors.Control
        Me.Label188.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label188.Location = New System.Drawing.Point(40, 43)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(125, 12)
        Me.Label188.TabIndex = 49
        Me.Label188.Text = "鉄筋コンクリート基礎"
        '
        'Label189
        '
        Me.Label189.AutoSize = True
        Me.Label189.BackColor = System.Drawing.SystemColors.Control
        Me.Label189.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label189.Location = New System.Drawing.Point(387, 23)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New System.Drawing.Size(41, 12)
        Me.Label189.TabIndex = 48
        Me.Label189.Text = "記入欄"
        '
        'Label190
        '
        Me.Label190.AutoSize = True
        Me.Label190.BackColor = System.Drawing.SystemColors.Control
        Me.Label190.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label190.Location = New System.Drawing.Point(460, 2)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(53, 12)
        Me.Label190.TabIndex = 47
        Me.Label190.Text = "注意事項"
        '
        'Label191
        '
        Me.Label191.AutoSize = True
        Me.Label191.BackColor = System.Drawing.SystemColors.Control
        Me.Label191.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label191.Location = New System.Drawing.Point(200, 123)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(161, 12)
        Me.Label191.TabIndex = 46
        Me.Label191.Text = "足固め有、鉄筋コンクリート"
        '
        'Label192
        '
        Me.Label192.AutoSize = True
        Me.Label192.BackColor = System.Drawing.SystemColors.Control
        Me.Label192.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label192.Location = New System.Drawing.Point(200, 103)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(125, 12)
        Me.Label192.TabIndex = 45
        Me.Label192.Text = "ひび割れが生じている"
        '
        'Label193
        '
        Me.Label193.AutoSize = True
        Me.Label193.BackColor = System.Drawing.SystemColors.Control
        Me.Label193.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label193.Location = New System.Drawing.Point(59, 181)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(77, 12)
        Me.Label193.TabIndex = 42
        Me.Label193.Text = "その他の基礎"
        '
        'Label194
        '
        Me.Label194.AutoSize = True
        Me.Label194.BackColor = System.Drawing.SystemColors.Control
        Me.Label194.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label194.Location = New System.Drawing.Point(71, 121)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(53, 12)
        Me.Label194.TabIndex = 41
        Me.Label194.Text = "玉石基礎"
        '
        'Label195
        '
        Me.Label195.AutoSize = True
        Me.Label195.BackColor = System.Drawing.SystemColors.Control
        Me.Label195.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label195.Location = New System.Drawing.Point(40, 83)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(125, 12)
        Me.Label195.TabIndex = 40
        Me.Label195.Text = "無筋コンクリート基礎"
        '
        'Text基礎注意事項
        '
        Me.Text基礎注意事項.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text基礎注意事項.Location = New System.Drawing.Point(458, 18)
        Me.Text基礎注意事項.Multiline = True
        Me.Text基礎注意事項.Name = "Text基礎注意事項"
        Me.Text基礎注意事項.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Text基礎注意事項.Size = New System.Drawing.Size(266, 105)
        Me.Text基礎注意事項.TabIndex = 0
        Me.Text基礎注意事項.Tag = "43"
        Me.Text基礎注意事項.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "３" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "４" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "５" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "６" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "７" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "８"
        '
        'ShapeContainer10
        '
        Me.ShapeContainer10.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer10.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer10.Name = "ShapeContainer10"
        Me.ShapeContainer10.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape171, Me.LineShape170, Me.LineShape149, Me.LineShape160, Me.LineShape161, Me.LineShape162, Me.LineShape163, Me.LineShape164, Me.LineShape165, Me.LineShape166, Me.LineShape167, Me.LineShape168, Me.LineShape169})
        Me.ShapeContainer10.Size = New System.Drawing.Size(751, 202)
        Me.ShapeContainer10.TabIndex = 1
        Me.ShapeContainer10.TabStop = False
        '
        'LineShape171
        '
        Me.LineShape171.Name = "LineShape171"
        Me.LineShape171.X1 = 8
        Me.LineShape171.X2 = 443
        Me.LineShape171.Y1 = 195
        Me.LineShape171.Y2 = 195
        '
        'LineShape170
        '
        Me.LineShape170.Name = "LineShape170"
        Me.LineShape170.X1 = 8
        Me.LineShape170.X2 = 443
        Me.LineShape170.Y1 = 163
        Me.LineShape170.Y2 = 163
        '
        'LineShape149
        '
        Me.LineShape149.Name = "LineShape148"
        Me.LineShape149.X1 = 191
        Me.LineShape149.X2 = 443
        Me.LineShape149.Y1 = 143
        Me.LineShape149.Y2 = 143
        '
        'LineShape160
        '
        Me.LineShape160.Name = "LineShape147"
        Me.LineShape160.X1 = 8
        Me.LineShape160.X2 = 443
        Me.LineShape160.Y1 = 103
        Me.LineShape160.Y2 = 103
        '
        'LineShape161
        '
        Me.LineShape161.Name = "LineShape146"
        Me.LineShape161.X1 = 191
        Me.LineShape161.X2 = 443
        Me.LineShape161.Y1 = 83
        Me.LineShape161.Y2 = 83
        '
        'LineShape162
        '
        Me.LineShape162.Name = "LineShape145"
        Me.LineShape162.X1 = 8
        Me.LineShape162.X2 = 443
        Me.LineShape162.Y1 = 63
        Me.LineShape162.Y2 = 63
        '
        'LineShape163
        '
        Me.LineShape163.Name = "LineShape144"
        Me.LineShape163.X1 = 191
        Me.LineShape163.X2 = 443
        Me.LineShape163.Y1 = 43
        Me.LineShape163.Y2 = 43
        '
        'LineShape164
        '
        Me.LineShape164.Name = "LineShape143"
        Me.LineShape164.X1 = 8
        Me.LineShape164.X2 = 443
        Me.LineShape164.Y1 = 23
        Me.LineShape164.Y2 = 23
        '
        'LineShape165
        '
        Me.LineShape165.Name = "LineShape142"
        Me.LineShape165.X1 = 8
        Me.LineShape165.X2 = 443
        Me.LineShape165.Y1 = 3
        Me.LineShape165.Y2 = 3
        '
        'LineShape166
        '
        Me.LineShape166.Name = "LineShape140"
        Me.LineShape166.X1 = 443
        Me.LineShape166.X2 = 443
        Me.LineShape166.Y1 = 3
        Me.LineShape166.Y2 = 195
        '
        'LineShape167
        '
        Me.LineShape167.Name = "LineShape139"
        Me.LineShape167.X1 = 366
        Me.LineShape167.X2 = 366
        Me.LineShape167.Y1 = 3
        Me.LineShape167.Y2 = 195
        '
        'LineShape168
        '
        Me.LineShape168.Name = "LineShape138"
        Me.LineShape168.X1 = 191
        Me.LineShape168.X2 = 191
        Me.LineShape168.Y1 = 3
        Me.LineShape168.Y2 = 195
        '
        'LineShape169
        '
        Me.LineShape169.Name = "LineShape137"
        Me.LineShape169.X1 = 8
        Me.LineShape169.X2 = 8
        Me.LineShape169.Y1 = 3
        Me.LineShape169.Y2 = 195
        '
        'GroupBox23
        '
        Me.GroupBox23.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox23.Controls.Add(Me.Radio地形がけ３)
        Me.GroupBox23.Controls.Add(Me.Radio地形がけ２)
        Me.GroupBox23.Controls.Add(Me.Radio地形がけ１)
        Me.GroupBox23.Controls.Add(Me.Radio地形平坦)
        Me.GroupBox23.Controls.Add(Me.Label15)
        Me.GroupBox23.Controls.Add(Me.Label16)
        Me.GroupBox23.Controls.Add(Me.Label159)
        Me.GroupBox23.Controls.Add(Me.Label162)
        Me.GroupBox23.Controls.Add(Me.Label168)
        Me.GroupBox23.Controls.Add(Me.Label169)
        Me.GroupBox23.Controls.Add(Me.Label179)
        Me.GroupBox23.Controls.Add(Me.Label180)
        Me.GroupBox23.Controls.Add(Me.Label182)
        Me.GroupBox23.Controls.Add(Me.Label185)
        Me.GroupBox23.Controls.Add(Me.Text地形注意事項)
        Me.GroupBox23.Controls.Add(Me.ShapeContainer9)
        Me.GroupBox23.ForeColor = System.Drawing.Color.Black
        Me.GroupBox23.Location = New System.Drawing.Point(6, 169)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(757, 130)
        Me.GroupBox23.TabIndex = 1
        Me.GroupBox23.TabStop = False
        '
        'Radio地形がけ３
        '
        Me.Radio地形がけ３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio地形がけ３.Location = New System.Drawing.Point(387, 99)
        Me.Radio地形がけ３.Name = "Radio地形がけ３"
        Me.Radio地形がけ３.Size = New System.Drawing.Size(40, 19)
        Me.Radio地形がけ３.TabIndex = 58
        Me.Radio地形がけ３.TabStop = True
        Me.Radio地形がけ３.Text = "○"
        Me.Radio地形がけ３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio地形がけ３.UseVisualStyleBackColor = True
        '
        'Radio地形がけ２
        '
        Me.Radio地形がけ２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio地形がけ２.Location = New System.Drawing.Point(387, 79)
        Me.Radio地形がけ２.Name = "Radio地形がけ２"
        Me.Radio地形がけ２.Size = New System.Drawing.Size(40, 19)
        Me.Radio地形がけ２.TabIndex = 57
        Me.Radio地形がけ２.TabStop = True
        Me.Radio地形がけ２.Text = "○"
        Me.Radio地形がけ２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio地形がけ２.UseVisualStyleBackColor = True
        '
        'Radio地形がけ１
        '
        Me.Radio地形がけ１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio地形がけ１.Location = New System.Drawing.Point(387, 59)
        Me.Radio地形がけ１.Name = "Radio地形がけ１"
        Me.Radio地形がけ１.Size = New System.Drawing.Size(40, 19)
        Me.Radio地形がけ１.TabIndex = 56
        Me.Radio地形がけ１.TabStop = True
        Me.Radio地形がけ１.Text = "○"
        Me.Radio地形がけ１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio地形がけ１.UseVisualStyleBackColor = True
        '
        'Radio地形平坦
        '
        Me.Radio地形平坦.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio地形平坦.Location = New System.Drawing.Point(387, 39)
        Me.Radio地形平坦.Name = "Radio地形平坦"
        Me.Radio地形平坦.Size = New System.Drawing.Size(40, 19)
        Me.Radio地形平坦.TabIndex = 55
        Me.Radio地形平坦.TabStop = True
        Me.Radio地形平坦.Text = "○"
        Me.Radio地形平坦.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio地形平坦.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(80, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(41, 12)
        Me.Label15.TabIndex = 54
        Me.Label15.Text = "地" & Global.Microsoft.VisualBasic.ChrW(12288) & "形"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(200, 63)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(101, 12)
        Me.Label16.TabIndex = 53
        Me.Label16.Text = "コンクリート擁壁"
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.BackColor = System.Drawing.SystemColors.Control
        Me.Label159.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label159.Location = New System.Drawing.Point(210, 23)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(137, 12)
        Me.Label159.TabIndex = 43
        Me.Label159.Text = "施されている対策の程度"
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.BackColor = System.Drawing.SystemColors.Control
        Me.Label162.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label162.Location = New System.Drawing.Point(643, 22)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(65, 12)
        Me.Label162.TabIndex = 50
        Me.Label162.Text = "５行迄印字"
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.BackColor = System.Drawing.SystemColors.Control
        Me.Label168.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label168.Location = New System.Drawing.Point(70, 43)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(65, 12)
        Me.Label168.TabIndex = 49
        Me.Label168.Text = "平坦・普通"
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.BackColor = System.Drawing.SystemColors.Control
        Me.Label169.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label169.Location = New System.Drawing.Point(387, 23)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(41, 12)
        Me.Label169.TabIndex = 48
        Me.Label169.Text = "記入欄"
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.BackColor = System.Drawing.SystemColors.Control
        Me.Label179.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label179.Location = New System.Drawing.Point(460, 22)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(53, 12)
        Me.Label179.TabIndex = 47
        Me.Label179.Text = "注意事項"
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.BackColor = System.Drawing.SystemColors.Control
        Me.Label180.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label180.Location = New System.Drawing.Point(200, 103)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(149, 12)
        Me.Label180.TabIndex = 46
        Me.Label180.Text = "特別な対策を行っていない"
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.BackColor = System.Drawing.SystemColors.Control
        Me.Label182.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label182.Location = New System.Drawing.Point(200, 83)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(29, 12)
        Me.Label182.TabIndex = 45
        Me.Label182.Text = "石積"
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.BackColor = System.Drawing.SystemColors.Control
        Me.Label185.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label185.Location = New System.Drawing.Point(58, 63)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(89, 12)
        Me.Label185.TabIndex = 40
        Me.Label185.Text = "がけ地・急傾斜"
        '
        'Text地形注意事項
        '
        Me.Text地形注意事項.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text地形注意事項.Location = New System.Drawing.Point(458, 38)
        Me.Text地形注意事項.Multiline = True
        Me.Text地形注意事項.Name = "Text地形注意事項"
        Me.Text地形注意事項.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Text地形注意事項.Size = New System.Drawing.Size(266, 67)
        Me.Text地形注意事項.TabIndex = 0
        Me.Text地形注意事項.Tag = "42"
        Me.Text地形注意事項.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "３" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "４" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "５" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "６"
        '
        'ShapeContainer9
        '
        Me.ShapeContainer9.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer9.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer9.Name = "ShapeContainer9"
        Me.ShapeContainer9.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape150, Me.LineShape151, Me.LineShape152, Me.LineShape153, Me.LineShape154, Me.LineShape155, Me.LineShape156, Me.LineShape157, Me.LineShape158, Me.LineShape159})
        Me.ShapeContainer9.Size = New System.Drawing.Size(751, 112)
        Me.ShapeContainer9.TabIndex = 1
        Me.ShapeContainer9.TabStop = False
        '
        'LineShape150
        '
        Me.LineShape150.Name = "LineShape147"
        Me.LineShape150.X1 = 8
        Me.LineShape150.X2 = 443
        Me.LineShape150.Y1 = 103
        Me.LineShape150.Y2 = 103
        '
        'LineShape151
        '
        Me.LineShape151.Name = "LineShape146"
        Me.LineShape151.X1 = 191
        Me.LineShape151.X2 = 443
        Me.LineShape151.Y1 = 83
        Me.LineShape151.Y2 = 83
        '
        'LineShape152
        '
        Me.LineShape152.Name = "LineShape145"
        Me.LineShape152.X1 = 191
        Me.LineShape152.X2 = 443
        Me.LineShape152.Y1 = 63
        Me.LineShape152.Y2 = 63
        '
        'LineShape153
        '
        Me.LineShape153.Name = "LineShape144"
        Me.LineShape153.X1 = 8
        Me.LineShape153.X2 = 443
        Me.LineShape153.Y1 = 43
        Me.LineShape153.Y2 = 43
        '
        'LineShape154
        '
        Me.LineShape154.Name = "LineShape143"
        Me.LineShape154.X1 = 8
        Me.LineShape154.X2 = 443
        Me.LineShape154.Y1 = 23
        Me.LineShape154.Y2 = 23
        '
        'LineShape155
        '
        Me.LineShape155.Name = "LineShape142"
        Me.LineShape155.X1 = 8
        Me.LineShape155.X2 = 443
        Me.LineShape155.Y1 = 3
        Me.LineShape155.Y2 = 3
        '
        'LineShape156
        '
        Me.LineShape156.Name = "LineShape140"
        Me.LineShape156.X1 = 443
        Me.LineShape156.X2 = 443
        Me.LineShape156.Y1 = 3
        Me.LineShape156.Y2 = 103
        '
        'LineShape157
        '
        Me.LineShape157.Name = "LineShape139"
        Me.LineShape157.X1 = 366
        Me.LineShape157.X2 = 366
        Me.LineShape157.Y1 = 3
        Me.LineShape157.Y2 = 103
        '
        'LineShape158
        '
        Me.LineShape158.Name = "LineShape138"
        Me.LineShape158.X1 = 191
        Me.LineShape158.X2 = 191
        Me.LineShape158.Y1 = 3
        Me.LineShape158.Y2 = 103
        '
        'LineShape159
        '
        Me.LineShape159.Name = "LineShape137"
        Me.LineShape159.X1 = 8
        Me.LineShape159.X2 = 8
        Me.LineShape159.Y1 = 3
        Me.LineShape159.Y2 = 103
        '
        'GroupBox21
        '
        Me.GroupBox21.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox21.Controls.Add(Me.Radio地盤悪い３)
        Me.GroupBox21.Controls.Add(Me.Radio地盤悪い２)
        Me.GroupBox21.Controls.Add(Me.Radio地盤悪い１)
        Me.GroupBox21.Controls.Add(Me.Radio地盤普通)
        Me.GroupBox21.Controls.Add(Me.Radio地盤良い)
        Me.GroupBox21.Controls.Add(Me.Label181)
        Me.GroupBox21.Controls.Add(Me.Label158)
        Me.GroupBox21.Controls.Add(Me.Label171)
        Me.GroupBox21.Controls.Add(Me.Label178)
        Me.GroupBox21.Controls.Add(Me.Label177)
        Me.GroupBox21.Controls.Add(Me.Label176)
        Me.GroupBox21.Controls.Add(Me.Label175)
        Me.GroupBox21.Controls.Add(Me.Label174)
        Me.GroupBox21.Controls.Add(Me.Label173)
        Me.GroupBox21.Controls.Add(Me.Label170)
        Me.GroupBox21.Controls.Add(Me.Label161)
        Me.GroupBox21.Controls.Add(Me.Label160)
        Me.GroupBox21.Controls.Add(Me.Text地盤注意事項)
        Me.GroupBox21.Controls.Add(Me.ShapeContainer7)
        Me.GroupBox21.ForeColor = System.Drawing.Color.Black
        Me.GroupBox21.Location = New System.Drawing.Point(6, 10)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(757, 150)
        Me.GroupBox21.TabIndex = 0
        Me.GroupBox21.TabStop = False
        '
        'Radio地盤悪い３
        '
        Me.Radio地盤悪い３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio地盤悪い３.Location = New System.Drawing.Point(387, 119)
        Me.Radio地盤悪い３.Name = "Radio地盤悪い３"
        Me.Radio地盤悪い３.Size = New System.Drawing.Size(40, 19)
        Me.Radio地盤悪い３.TabIndex = 59
        Me.Radio地盤悪い３.TabStop = True
        Me.Radio地盤悪い３.Text = "○"
        Me.Radio地盤悪い３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio地盤悪い３.UseVisualStyleBackColor = True
        '
        'Radio地盤悪い２
        '
        Me.Radio地盤悪い２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio地盤悪い２.Location = New System.Drawing.Point(387, 99)
        Me.Radio地盤悪い２.Name = "Radio地盤悪い２"
        Me.Radio地盤悪い２.Size = New System.Drawing.Size(40, 19)
        Me.Radio地盤悪い２.TabIndex = 58
        Me.Radio地盤悪い２.TabStop = True
        Me.Radio地盤悪い２.Text = "○"
        Me.Radio地盤悪い２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio地盤悪い２.UseVisualStyleBackColor = True
        '
        'Radio地盤悪い１
        '
        Me.Radio地盤悪い１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio地盤悪い１.Location = New System.Drawing.Point(387, 79)
        Me.Radio地盤悪い１.Name = "Radio地盤悪い１"
        Me.Radio地盤悪い１.Size = New System.Drawing.Size(40, 19)
        Me.Radio地盤悪い１.TabIndex = 57
        Me.Radio地盤悪い１.TabStop = True
        Me.Radio地盤悪い１.Text = "○"
        Me.Radio地盤悪い１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio地盤悪い１.UseVisualStyleBackColor = True
        '
        'Radio地盤普通
        '
        Me.Radio地盤普通.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio地盤普通.Location = New System.Drawing.Point(387, 59)
        Me.Radio地盤普通.Name = "Radio地盤普通"
        Me.Radio地盤普通.Size = New System.Drawing.Size(40, 19)
        Me.Radio地盤普通.TabIndex = 56
        Me.Radio地盤普通.TabStop = True
        Me.Radio地盤普通.Text = "○"
        Me.Radio地盤普通.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio地盤普通.UseVisualStyleBackColor = True
        '
        'Radio地盤良い
        '
        Me.Radio地盤良い.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio地盤良い.Location = New System.Drawing.Point(387, 39)
        Me.Radio地盤良い.Name = "Radio地盤良い"
        Me.Radio地盤良い.Size = New System.Drawing.Size(40, 19)
        Me.Radio地盤良い.TabIndex = 55
        Me.Radio地盤良い.TabStop = True
        Me.Radio地盤良い.Text = "○"
        Me.Radio地盤良い.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio地盤良い.UseVisualStyleBackColor = True
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.Location = New System.Drawing.Point(80, 22)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(41, 12)
        Me.Label181.TabIndex = 54
        Me.Label181.Text = "地" & Global.Microsoft.VisualBasic.ChrW(12288) & "盤"
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.BackColor = System.Drawing.SystemColors.Control
        Me.Label158.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label158.Location = New System.Drawing.Point(200, 83)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(161, 12)
        Me.Label158.TabIndex = 53
        Me.Label158.Text = "表層の地盤改良を行っている"
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.BackColor = System.Drawing.SystemColors.Control
        Me.Label171.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label171.Location = New System.Drawing.Point(210, 23)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(137, 12)
        Me.Label171.TabIndex = 43
        Me.Label171.Text = "施されている対策の程度"
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.BackColor = System.Drawing.SystemColors.Control
        Me.Label178.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label178.Location = New System.Drawing.Point(642, 22)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(65, 12)
        Me.Label178.TabIndex = 50
        Me.Label178.Text = "６行迄印字"
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.BackColor = System.Drawing.SystemColors.Control
        Me.Label177.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label177.Location = New System.Drawing.Point(47, 43)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(101, 12)
        Me.Label177.TabIndex = 49
        Me.Label177.Text = "良い・普通の地盤"
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.BackColor = System.Drawing.SystemColors.Control
        Me.Label176.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label176.Location = New System.Drawing.Point(387, 23)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(41, 12)
        Me.Label176.TabIndex = 48
        Me.Label176.Text = "記入欄"
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.BackColor = System.Drawing.SystemColors.Control
        Me.Label175.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    End Sub

End Class
