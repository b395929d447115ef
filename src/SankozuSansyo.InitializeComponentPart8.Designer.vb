Partial Class SankozuSansyo
    Inherits System.Windows.Forms.Form

    'メモ:以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        '
        'Check老朽外存３１
        '
        Me.Check老朽外存３１.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存３１.Location = New System.Drawing.Point(240, 82)
        Me.Check老朽外存３１.Name = "Check老朽外存３１"
        Me.Check老朽外存３１.Size = New System.Drawing.Size(60, 16)
        Me.Check老朽外存３１.TabIndex = 86
        Me.Check老朽外存３１.Text = "変退色"
        Me.Check老朽外存３１.UseVisualStyleBackColor = False
        '
        'Check老朽外存６２
        '
        Me.Check老朽外存６２.AutoSize = True
        Me.Check老朽外存６２.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存６２.Location = New System.Drawing.Point(315, 142)
        Me.Check老朽外存６２.Name = "Check老朽外存６２"
        Me.Check老朽外存６２.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存６２.TabIndex = 85
        Me.Check老朽外存６２.Text = "割れ"
        Me.Check老朽外存６２.UseVisualStyleBackColor = False
        '
        'Check老朽外存５３
        '
        Me.Check老朽外存５３.AutoSize = True
        Me.Check老朽外存５３.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存５３.Location = New System.Drawing.Point(370, 122)
        Me.Check老朽外存５３.Name = "Check老朽外存５３"
        Me.Check老朽外存５３.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存５３.TabIndex = 84
        Me.Check老朽外存５３.Text = "割れ"
        Me.Check老朽外存５３.UseVisualStyleBackColor = False
        '
        'Check老朽外存４３
        '
        Me.Check老朽外存４３.AutoSize = True
        Me.Check老朽外存４３.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存４３.Location = New System.Drawing.Point(370, 102)
        Me.Check老朽外存４３.Name = "Check老朽外存４３"
        Me.Check老朽外存４３.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存４３.TabIndex = 83
        Me.Check老朽外存４３.Text = "割れ"
        Me.Check老朽外存４３.UseVisualStyleBackColor = False
        '
        'Check老朽外存３３
        '
        Me.Check老朽外存３３.AutoSize = True
        Me.Check老朽外存３３.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存３３.Location = New System.Drawing.Point(370, 82)
        Me.Check老朽外存３３.Name = "Check老朽外存３３"
        Me.Check老朽外存３３.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存３３.TabIndex = 82
        Me.Check老朽外存３３.Text = "割れ"
        Me.Check老朽外存３３.UseVisualStyleBackColor = False
        '
        'Check老朽外存１４
        '
        Me.Check老朽外存１４.AutoSize = True
        Me.Check老朽外存１４.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存１４.Location = New System.Drawing.Point(435, 42)
        Me.Check老朽外存１４.Name = "Check老朽外存１４"
        Me.Check老朽外存１４.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存１４.TabIndex = 81
        Me.Check老朽外存１４.Text = "ずれ"
        Me.Check老朽外存１４.UseVisualStyleBackColor = False
        '
        'Check老朽外存２１
        '
        Me.Check老朽外存２１.AutoSize = True
        Me.Check老朽外存２１.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存２１.Location = New System.Drawing.Point(240, 62)
        Me.Check老朽外存２１.Name = "Check老朽外存２１"
        Me.Check老朽外存２１.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存２１.TabIndex = 80
        Me.Check老朽外存２１.Text = "割れ"
        Me.Check老朽外存２１.UseVisualStyleBackColor = False
        '
        'Check老朽外存１３
        '
        Me.Check老朽外存１３.AutoSize = True
        Me.Check老朽外存１３.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存１３.Location = New System.Drawing.Point(370, 42)
        Me.Check老朽外存１３.Name = "Check老朽外存１３"
        Me.Check老朽外存１３.Size = New System.Drawing.Size(60, 16)
        Me.Check老朽外存１３.TabIndex = 79
        Me.Check老朽外存１３.Text = "さび穴"
        Me.Check老朽外存１３.UseVisualStyleBackColor = False
        '
        'Check老朽外存７３
        '
        Me.Check老朽外存７３.AutoSize = True
        Me.Check老朽外存７３.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存７３.Location = New System.Drawing.Point(370, 162)
        Me.Check老朽外存７３.Name = "Check老朽外存７３"
        Me.Check老朽外存７３.Size = New System.Drawing.Size(60, 16)
        Me.Check老朽外存７３.TabIndex = 78
        Me.Check老朽外存７３.Text = "さび穴"
        Me.Check老朽外存７３.UseVisualStyleBackColor = False
        '
        'Check老朽外存７２
        '
        Me.Check老朽外存７２.AutoSize = True
        Me.Check老朽外存７２.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存７２.Location = New System.Drawing.Point(315, 162)
        Me.Check老朽外存７２.Name = "Check老朽外存７２"
        Me.Check老朽外存７２.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存７２.TabIndex = 77
        Me.Check老朽外存７２.Text = "さび"
        Me.Check老朽外存７２.UseVisualStyleBackColor = False
        '
        'Check老朽外存３２
        '
        Me.Check老朽外存３２.AutoSize = True
        Me.Check老朽外存３２.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存３２.Location = New System.Drawing.Point(315, 82)
        Me.Check老朽外存３２.Name = "Check老朽外存３２"
        Me.Check老朽外存３２.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存３２.TabIndex = 76
        Me.Check老朽外存３２.Text = "さび"
        Me.Check老朽外存３２.UseVisualStyleBackColor = False
        '
        'Check老朽外存４２
        '
        Me.Check老朽外存４２.AutoSize = True
        Me.Check老朽外存４２.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存４２.Location = New System.Drawing.Point(315, 102)
        Me.Check老朽外存４２.Name = "Check老朽外存４２"
        Me.Check老朽外存４２.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存４２.TabIndex = 75
        Me.Check老朽外存４２.Text = "さび"
        Me.Check老朽外存４２.UseVisualStyleBackColor = False
        '
        'Check老朽外存１２
        '
        Me.Check老朽外存１２.AutoSize = True
        Me.Check老朽外存１２.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存１２.Location = New System.Drawing.Point(315, 42)
        Me.Check老朽外存１２.Name = "Check老朽外存１２"
        Me.Check老朽外存１２.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存１２.TabIndex = 74
        Me.Check老朽外存１２.Text = "さび"
        Me.Check老朽外存１２.UseVisualStyleBackColor = False
        '
        'Check老朽外存９０
        '
        Me.Check老朽外存９０.AutoSize = True
        Me.Check老朽外存９０.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存９０.Location = New System.Drawing.Point(198, 202)
        Me.Check老朽外存９０.Name = "Check老朽外存９０"
        Me.Check老朽外存９０.Size = New System.Drawing.Size(15, 14)
        Me.Check老朽外存９０.TabIndex = 73
        Me.Check老朽外存９０.UseVisualStyleBackColor = False
        '
        'Check老朽外存８０
        '
        Me.Check老朽外存８０.AutoSize = True
        Me.Check老朽外存８０.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存８０.Location = New System.Drawing.Point(198, 183)
        Me.Check老朽外存８０.Name = "Check老朽外存８０"
        Me.Check老朽外存８０.Size = New System.Drawing.Size(15, 14)
        Me.Check老朽外存８０.TabIndex = 72
        Me.Check老朽外存８０.UseVisualStyleBackColor = False
        '
        'Check老朽外存７０
        '
        Me.Check老朽外存７０.AutoSize = True
        Me.Check老朽外存７０.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存７０.Location = New System.Drawing.Point(198, 162)
        Me.Check老朽外存７０.Name = "Check老朽外存７０"
        Me.Check老朽外存７０.Size = New System.Drawing.Size(15, 14)
        Me.Check老朽外存７０.TabIndex = 71
        Me.Check老朽外存７０.UseVisualStyleBackColor = False
        '
        'Check老朽外存６０
        '
        Me.Check老朽外存６０.AutoSize = True
        Me.Check老朽外存６０.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存６０.Location = New System.Drawing.Point(198, 142)
        Me.Check老朽外存６０.Name = "Check老朽外存６０"
        Me.Check老朽外存６０.Size = New System.Drawing.Size(15, 14)
        Me.Check老朽外存６０.TabIndex = 70
        Me.Check老朽外存６０.UseVisualStyleBackColor = False
        '
        'Check老朽外存５０
        '
        Me.Check老朽外存５０.AutoSize = True
        Me.Check老朽外存５０.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存５０.Location = New System.Drawing.Point(198, 122)
        Me.Check老朽外存５０.Name = "Check老朽外存５０"
        Me.Check老朽外存５０.Size = New System.Drawing.Size(15, 14)
        Me.Check老朽外存５０.TabIndex = 69
        Me.Check老朽外存５０.UseVisualStyleBackColor = False
        '
        'Check老朽外存４０
        '
        Me.Check老朽外存４０.AutoSize = True
        Me.Check老朽外存４０.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存４０.Location = New System.Drawing.Point(198, 102)
        Me.Check老朽外存４０.Name = "Check老朽外存４０"
        Me.Check老朽外存４０.Size = New System.Drawing.Size(15, 14)
        Me.Check老朽外存４０.TabIndex = 68
        Me.Check老朽外存４０.UseVisualStyleBackColor = False
        '
        'Check老朽外存３０
        '
        Me.Check老朽外存３０.AutoSize = True
        Me.Check老朽外存３０.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存３０.Location = New System.Drawing.Point(198, 82)
        Me.Check老朽外存３０.Name = "Check老朽外存３０"
        Me.Check老朽外存３０.Size = New System.Drawing.Size(15, 14)
        Me.Check老朽外存３０.TabIndex = 67
        Me.Check老朽外存３０.UseVisualStyleBackColor = False
        '
        'Check老朽外存２０
        '
        Me.Check老朽外存２０.AutoSize = True
        Me.Check老朽外存２０.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存２０.Location = New System.Drawing.Point(198, 62)
        Me.Check老朽外存２０.Name = "Check老朽外存２０"
        Me.Check老朽外存２０.Size = New System.Drawing.Size(15, 14)
        Me.Check老朽外存２０.TabIndex = 66
        Me.Check老朽外存２０.UseVisualStyleBackColor = False
        '
        'Check老朽外存１０
        '
        Me.Check老朽外存１０.AutoSize = True
        Me.Check老朽外存１０.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存１０.Location = New System.Drawing.Point(198, 42)
        Me.Check老朽外存１０.Name = "Check老朽外存１０"
        Me.Check老朽外存１０.Size = New System.Drawing.Size(15, 14)
        Me.Check老朽外存１０.TabIndex = 65
        Me.Check老朽外存１０.UseVisualStyleBackColor = False
        '
        'Check老朽外存１１
        '
        Me.Check老朽外存１１.AutoSize = True
        Me.Check老朽外存１１.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存１１.Location = New System.Drawing.Point(240, 42)
        Me.Check老朽外存１１.Name = "Check老朽外存１１"
        Me.Check老朽外存１１.Size = New System.Drawing.Size(60, 16)
        Me.Check老朽外存１１.TabIndex = 64
        Me.Check老朽外存１１.Text = "変退色"
        Me.Check老朽外存１１.UseVisualStyleBackColor = False
        '
        'Text老朽外存事象
        '
        Me.Text老朽外存事象.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text老朽外存事象.Location = New System.Drawing.Point(190, 224)
        Me.Text老朽外存事象.Multiline = True
        Me.Text老朽外存事象.Name = "Text老朽外存事象"
        Me.Text老朽外存事象.Size = New System.Drawing.Size(510, 42)
        Me.Text老朽外存事象.TabIndex = 63
        Me.Text老朽外存事象.Tag = "92"
        Me.Text老朽外存事象.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "３" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
            "４" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "５" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "６"
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.BackColor = System.Drawing.SystemColors.Control
        Me.Label130.Location = New System.Drawing.Point(85, 103)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(29, 12)
        Me.Label130.TabIndex = 62
        Me.Label130.Text = "縦樋"
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.BackColor = System.Drawing.SystemColors.Control
        Me.Label129.Location = New System.Drawing.Point(85, 123)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(77, 12)
        Me.Label129.TabIndex = 61
        Me.Label129.Text = "木製板、合板"
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.BackColor = System.Drawing.SystemColors.Control
        Me.Label128.Location = New System.Drawing.Point(85, 143)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(89, 12)
        Me.Label128.TabIndex = 60
        Me.Label128.Text = "窯業系ｻｲﾃﾞｨﾝｸﾞ"
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.BackColor = System.Drawing.SystemColors.Control
        Me.Label127.Location = New System.Drawing.Point(85, 183)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(53, 12)
        Me.Label127.TabIndex = 59
        Me.Label127.Text = "モルタル"
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.BackColor = System.Drawing.SystemColors.Control
        Me.Label126.Location = New System.Drawing.Point(85, 163)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(77, 12)
        Me.Label126.TabIndex = 58
        Me.Label126.Text = "金属ｻｲﾃﾞｨﾝｸﾞ"
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.BackColor = System.Drawing.SystemColors.Control
        Me.Label125.Location = New System.Drawing.Point(15, 155)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(65, 12)
        Me.Label125.TabIndex = 57
        Me.Label125.Text = "外壁仕上げ"
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.BackColor = System.Drawing.SystemColors.Control
        Me.Label124.Location = New System.Drawing.Point(15, 204)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(77, 12)
        Me.Label124.TabIndex = 56
        Me.Label124.Text = "露出した躯体"
        '
        'Label123
        '
        Me.Label123.BackColor = System.Drawing.SystemColors.Control
        Me.Label123.Location = New System.Drawing.Point(14, 228)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(162, 28)
        Me.Label123.TabIndex = 55
        Me.Label123.Text = "上記のほか、老朽していると思われる部位及び劣化事象"
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.BackColor = System.Drawing.SystemColors.Control
        Me.Label122.Location = New System.Drawing.Point(85, 83)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(65, 12)
        Me.Label122.TabIndex = 54
        Me.Label122.Text = "軒・呼び樋"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.BackColor = System.Drawing.SystemColors.Control
        Me.Label121.Location = New System.Drawing.Point(36, 93)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(17, 12)
        Me.Label121.TabIndex = 53
        Me.Label121.Text = "樋"
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.BackColor = System.Drawing.SystemColors.Control
        Me.Label120.Location = New System.Drawing.Point(85, 43)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(41, 12)
        Me.Label120.TabIndex = 52
        Me.Label120.Text = "金属板"
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.BackColor = System.Drawing.SystemColors.Control
        Me.Label119.Location = New System.Drawing.Point(85, 63)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(77, 12)
        Me.Label119.TabIndex = 51
        Me.Label119.Text = "瓦・スレート"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.BackColor = System.Drawing.SystemColors.Control
        Me.Label118.Location = New System.Drawing.Point(15, 54)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(65, 12)
        Me.Label118.TabIndex = 50
        Me.Label118.Text = "屋根葺き材"
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.BackColor = System.Drawing.SystemColors.Control
        Me.Label117.Location = New System.Drawing.Point(440, 23)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(53, 12)
        Me.Label117.TabIndex = 49
        Me.Label117.Text = "劣化事象"
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.BackColor = System.Drawing.SystemColors.Control
        Me.Label116.Location = New System.Drawing.Point(179, 23)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(53, 12)
        Me.Label116.TabIndex = 48
        Me.Label116.Text = "存在部位"
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.BackColor = System.Drawing.SystemColors.Control
        Me.Label115.Location = New System.Drawing.Point(85, 23)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(77, 12)
        Me.Label115.TabIndex = 47
        Me.Label115.Text = "材料、部材等"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.BackColor = System.Drawing.SystemColors.Control
        Me.Label114.Location = New System.Drawing.Point(26, 23)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(41, 12)
        Me.Label114.TabIndex = 46
        Me.Label114.Text = "部　位"
        '
        'ShapeContainer6
        '
        Me.ShapeContainer6.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer6.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer6.Name = "ShapeContainer6"
        Me.ShapeContainer6.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape75, Me.LineShape74, Me.LineShape73, Me.LineShape72, Me.LineShape71, Me.LineShape70, Me.LineShape69, Me.LineShape68, Me.LineShape67, Me.LineShape66, Me.LineShape65, Me.LineShape64, Me.LineShape63, Me.LineShape62, Me.LineShape61, Me.LineShape60, Me.LineShape53})
        Me.ShapeContainer6.Size = New System.Drawing.Size(741, 262)
        Me.ShapeContainer6.TabIndex = 0
        Me.ShapeContainer6.TabStop = False
        '
        'LineShape75
        '
        Me.LineShape75.Name = "LineShape75"
        Me.LineShape75.X1 = 8
        Me.LineShape75.X2 = 735
        Me.LineShape75.Y1 = 255
        Me.LineShape75.Y2 = 255
        '
        'LineShape74
        '
        Me.LineShape74.Name = "LineShape74"
        Me.LineShape74.X1 = 8
        Me.LineShape74.X2 = 735
        Me.LineShape74.Y1 = 204
        Me.LineShape74.Y2 = 204
        '
        'LineShape73
        '
        Me.LineShape73.Name = "LineShape73"
        Me.LineShape73.X1 = 8
        Me.LineShape73.X2 = 735
        Me.LineShape73.Y1 = 184
        Me.LineShape73.Y2 = 184
        '
        'LineShape72
        '
        Me.LineShape72.Name = "LineShape72"
        Me.LineShape72.X1 = 78
        Me.LineShape72.X2 = 735
        Me.LineShape72.Y1 = 164
        Me.LineShape72.Y2 = 164
        '
        'LineShape71
        '
        Me.LineShape71.Name = "LineShape71"
        Me.LineShape71.X1 = 78
        Me.LineShape71.X2 = 735
        Me.LineShape71.Y1 = 144
        Me.LineShape71.Y2 = 144
        '
        'LineShape70
        '
        Me.LineShape70.Name = "LineShape70"
        Me.LineShape70.X1 = 78
        Me.LineShape70.X2 = 735
        Me.LineShape70.Y1 = 124
        Me.LineShape70.Y2 = 124
        '
        'LineShape69
        '
        Me.LineShape69.Name = "LineShape69"
        Me.LineShape69.X1 = 8
        Me.LineShape69.X2 = 735
        Me.LineShape69.Y1 = 104
        Me.LineShape69.Y2 = 104
        '
        'LineShape68
        '
        Me.LineShape68.Name = "LineShape68"
        Me.LineShape68.X1 = 78
        Me.LineShape68.X2 = 735
        Me.LineShape68.Y1 = 84
        Me.LineShape68.Y2 = 84
        '
        'LineShape67
        '
        Me.LineShape67.Name = "LineShape67"
        Me.LineShape67.X1 = 8
        Me.LineShape67.X2 = 735
        Me.LineShape67.Y1 = 64
        Me.LineShape67.Y2 = 64
        '
        'LineShape66
        '
        Me.LineShape66.Name = "LineShape66"
        Me.LineShape66.X1 = 78
        Me.LineShape66.X2 = 735
        Me.LineShape66.Y1 = 44
        Me.LineShape66.Y2 = 44
        '
        'LineShape65
        '
        Me.LineShape65.Name = "LineShape65"
        Me.LineShape65.X1 = 8
        Me.LineShape65.X2 = 735
        Me.LineShape65.Y1 = 24
        Me.LineShape65.Y2 = 24
        '
        'LineShape64
        '
        Me.LineShape64.Name = "LineShape64"
        Me.LineShape64.X1 = 8
        Me.LineShape64.X2 = 735
        Me.LineShape64.Y1 = 4
        Me.LineShape64.Y2 = 4
        '
        'LineShape63
        '
        Me.LineShape63.Name = "LineShape63"
        Me.LineShape63.X1 = 735
        Me.LineShape63.X2 = 735
        Me.LineShape63.Y1 = 4
        Me.LineShape63.Y2 = 255
        '
        'LineShape62
        '
        Me.LineShape62.Name = "LineShape62"
        Me.LineShape62.X1 = 230
        Me.LineShape62.X2 = 230
        Me.LineShape62.Y1 = 4
        Me.LineShape62.Y2 = 204
        '
        'LineShape61
        '
        Me.LineShape61.Name = "LineShape61"
        Me.LineShape61.X1 = 174
        Me.LineShape61.X2 = 174
        Me.LineShape61.Y1 = 4
        Me.LineShape61.Y2 = 255
        '
        'LineShape60
        '
        Me.LineShape60.Name = "LineShape60"
        Me.LineShape60.X1 = 78
        Me.LineShape60.X2 = 78
        Me.LineShape60.Y1 = 4
        Me.LineShape60.Y2 = 184
        '
        'LineShape53
        '
        Me.LineShape53.Name = "LineShape53"
        Me.LineShape53.X1 = 8
        Me.LineShape53.X2 = 8
        Me.LineShape53.Y1 = 4
        Me.LineShape53.Y2 = 255
        '
        'GroupBox49
        '
        Me.GroupBox49.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox49.Controls.Add(Me.Label110)
        Me.GroupBox49.Controls.Add(Me.Label113)
        Me.GroupBox49.Controls.Add(Me.Text伝統柱寸法)
        Me.GroupBox49.Controls.Add(Me.Check伝統構法２)
        Me.GroupBox49.Controls.Add(Me.Check伝統構法１)
        Me.GroupBox49.ForeColor = System.Drawing.Color.Black
        Me.GroupBox49.Location = New System.Drawing.Point(9, 8)
        Me.GroupBox49.Name = "GroupBox49"
        Me.GroupBox49.Size = New System.Drawing.Size(759, 84)
        Me.GroupBox49.TabIndex = 11
        Me.GroupBox49.TabStop = False
        Me.GroupBox49.Text = "伝統構法"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.BackColor = System.Drawing.SystemColors.Control
        Me.Label110.Location = New System.Drawing.Point(347, 56)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(17, 12)
        Me.Label110.TabIndex = 46
        Me.Label110.Text = "cm"
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.BackColor = System.Drawing.SystemColors.Control
        Me.Label113.Location = New System.Drawing.Point(258, 56)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(41, 12)
        Me.Label113.TabIndex = 45
        Me.Label113.Text = "柱寸法"
        '
        'Text伝統柱寸法
        '
        Me.Text伝統柱寸法.Location = New System.Drawing.Point(305, 53)
        Me.Text伝統柱寸法.Name = "Text伝統柱寸法"
        Me.Text伝統柱寸法.Size = New System.Drawing.Size(38, 19)
        Me.Text伝統柱寸法.TabIndex = 44
        Me.Text伝統柱寸法.Tag = "91"
        '
        'Check伝統構法２
        '
        Me.Check伝統構法２.AutoSize = True
        Me.Check伝統構法２.BackColor = System.Drawing.SystemColors.Control
        Me.Check伝統構法２.Location = New System.Drawing.Point(62, 55)
        Me.Check伝統構法２.Name = "Check伝統構法２"
        Me.Check伝統構法２.Size = New System.Drawing.Size(132, 16)
        Me.Check伝統構法２.TabIndex = 24
        Me.Check伝統構法２.Text = "柱は14cm以上である"
        Me.Check伝統構法２.UseVisualStyleBackColor = False
        '
        'Check伝統構法１
        '
        Me.Check伝統構法１.BackColor = System.Drawing.SystemColors.Control
        Me.Check伝統構法１.Location = New System.Drawing.Point(62, 16)
        Me.Check伝統構法１.Name = "Check伝統構法１"
        Me.Check伝統構法１.Size = New System.Drawing.Size(588, 28)
        Me.Check伝統構法１.TabIndex = 23
        Me.Check伝統構法１.Text = "戦前に建てられた住宅で、各部屋との間仕切が襖など建具で仕切られたいわゆる「田の字」平面をなし、（地震に耐える）壁が少なく、太い柱や太い梁及び垂れ壁で開放的な空間を形成して" &
            "いるもの"
        Me.Check伝統構法１.UseVisualStyleBackColor = False
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage6.Controls.Add(Me.Panel6)
        Me.TabPage6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabPage6.Location = New System.Drawing.Point(4, 21)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(802, 753)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "診断技術者・その他"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.SystemColors.Control
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.GroupBox55)
        Me.Panel6.Controls.Add(Me.GroupBox54)
        Me.Panel6.Location = New System.Drawing.Point(10, 15)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(780, 347)
        Me.Panel6.TabIndex = 0
        '
        'GroupBox55
        '
        Me.GroupBox55.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox55.Controls.Add(Me.Combo受付年月日)
        Me.GroupBox55.Controls.Add(Me.Text市町村受付３)
        Me.GroupBox55.Controls.Add(Me.Text市町村受付２)
        Me.GroupBox55.Controls.Add(Me.Text市町村受付６)
        Me.GroupBox55.Controls.Add(Me.Text市町村受付５)
        Me.GroupBox55.Controls.Add(Me.Text市町村受付４)
        Me.GroupBox55.Controls.Add(Me.Label198)
        Me.GroupBox55.Controls.Add(Me.Label199)
        Me.GroupBox55.Controls.Add(Me.Label200)
        Me.GroupBox55.Controls.Add(Me.Label204)
        Me.GroupBox55.Controls.Add(Me.Label205)
        Me.GroupBox55.Controls.Add(Me.Label206)
        Me.GroupBox55.Controls.Add(Me.Label207)
        Me.GroupBox55.Controls.Add(Me.Text市町村受付１)
        Me.GroupBox55.ForeColor = System.Drawing.Color.Black
        Me.GroupBox55.Location = New System.Drawing.Point(82, 207)
        Me.GroupBox55.Name = "GroupBox55"
        Me.GroupBox55.Size = New System.Drawing.Size(617, 120)
        Me.GroupBox55.TabIndex = 23
        Me.GroupBox55.TabStop = False
        Me.GroupBox55.Text = "市町村受付"
        '
        'Combo受付年月日
        '
        Me.Combo受付年月日.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo受付年月日.FormattingEnabled = True
        Me.Combo受付年月日.Location = New System.Drawing.Point(210, 89)
        Me.Combo受付年月日.Name = "Combo受付年月日"
        Me.Combo受付年月日.Size = New System.Drawing.Size(50, 20)
        Me.Combo受付年月日.TabIndex = 85
        '
        'Text市町村受付３
        '
        Me.Text市町村受付３.Location = New System.Drawing.Point(210, 64)
        Me.Text市町村受付３.Name = "Text市町村受付３"
        Me.Text市町村受付３.Size = New System.Drawing.Size(136, 19)
        Me.Text市町村受付３.TabIndex = 70
        Me.Text市町村受付３.Tag = "117"
        '
        'Text市町村受付２
        '
        Me.Text市町村受付２.Location = New System.Drawing.Point(210, 41)
        Me.Text市町村受付２.Name = "Text市町村受付２"
        Me.Text市町村受付２.Size = New System.Drawing.Size(136, 19)
        Me.Text市町村受付２.TabIndex = 65
        Me.Text市町村受付２.Tag = "116"
        '
        'Text市町村受付６
        '
        Me.Text市町村受付６.Location = New System.Drawing.Point(392, 87)
        Me.Text市町村受付６.Name = "Text市町村受付６"
        Me.Text市町村受付６.Size = New System.Drawing.Size(39, 19)
        Me.Text市町村受付６.TabIndex = 53
        Me.Text市町村受付６.Tag = "120"
        '
        'Text市町村受付５
        '
        Me.Text市町村受付５.Location = New System.Drawing.Point(328, 87)
        Me.Text市町村受付５.Name = "Text市町村受付５"
        Me.Text市町村受付５.Size = New System.Drawing.Size(39, 19)
        Me.Text市町村受付５.TabIndex = 52
        Me.Text市町村受付５.Tag = "119"
        '
        'Text市町村受付４
        '
        Me.Text市町村受付４.Location = New System.Drawing.Point(264, 88)
        Me.Text市町村受付４.Name = "Text市町村受付４"
        Me.Text市町村受付４.Size = New System.Drawing.Size(39, 19)
        Me.Text市町村受付４.TabIndex = 51
        Me.Text市町村受付４.Tag = "118"
        '
        'Label198
        '
        Me.Label198.AutoSize = True
        Me.Label198.BackColor = System.Drawing.SystemColors.Control
        Me.Label198.Location = New System.Drawing.Point(434, 91)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(17, 12)
        Me.Label198.TabIndex = 50
        Me.Label198.Text = "日"
        '
        'Label199
        '
        Me.Label199.AutoSize = True
        Me.Label199.BackColor = System.Drawing.SystemColors.Control
        Me.Label199.Location = New System.Drawing.Point(370, 91)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(17, 12)
        Me.Label199.TabIndex = 49
        Me.Label199.Text = "月"
        '
        'Label200
        '
        Me.Label200.AutoSize = True
        Me.Label200.BackColor = System.Drawing.SystemColors.Control
        Me.Label200.Location = New System.Drawing.Point(306, 92)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(17, 12)
        Me.Label200.TabIndex = 48
        Me.Label200.Text = "年"
        '
        'Label204
        '
        Me.Label204.AutoSize = True
        Me.Label204.BackColor = System.Drawing.SystemColors.Control
        Me.Label204.Location = New System.Drawing.Point(92, 90)
        Me.Label204.Name = "Label204"
        Me.Label204.Size = New System.Drawing.Size(77, 12)
        Me.Label204.TabIndex = 44
        Me.Label204.Text = "受付年月日："
        '
        'Label205
        '
        Me.Label205.AutoSize = True
        Me.Label205.BackColor = System.Drawing.SystemColors.Control
        Me.Label205.Location = New System.Drawing.Point(92, 67)
        Me.Label205.Name = "Label205"
        Me.Label205.Size = New System.Drawing.Size(65, 12)
        Me.Label205.TabIndex = 43
        Me.Label205.Text = "受付番号："
        '
        'Label206
        '
        Me.Label206.AutoSize = True
        Me.Label206.BackColor = System.Drawing.SystemColors.Control
        Me.Label206.Location = New System.Drawing.Point(92, 44)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(65, 12)
        Me.Label206.TabIndex = 42
        Me.Label206.Text = "受付年度："
        '
        'Label207
        '
        Me.Label207.AutoSize = True
        Me.Label207.BackColor = System.Drawing.SystemColors.Control
        Me.Label207.Location = New System.Drawing.Point(92, 21)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(65, 12)
        Me.Label207.TabIndex = 40
        Me.Label207.Text = "市町村名："
        '
        'Text市町村受付１
        '
        Me.Text市町村受付１.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text市町村受付１.Location = New System.Drawing.Point(210, 18)
        Me.Text市町村受付１.Name = "Text市町村受付１"
        Me.Text市町村受付１.Size = New System.Drawing.Size(377, 19)
        Me.Text市町村受付１.TabIndex = 38
        Me.Text市町村受付１.Tag = "115"
        '
        'GroupBox54
        '
        Me.GroupBox54.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox54.Controls.Add(Me.Combo診断技術者登録)
        Me.GroupBox54.Controls.Add(Me.Combo診断事務所登録)
        Me.GroupBox54.Controls.Add(Me.Combo事務所登録)
        Me.GroupBox54.Controls.Add(Me.Button診断技術者読込)
        Me.GroupBox54.Controls.Add(Me.Button診断技術者登録)
        Me.GroupBox54.Controls.Add(Me.Text診断技術者１１)
        Me.GroupBox54.Controls.Add(Me.Label182)
        Me.GroupBox54.Controls.Add(Me.Text診断技術者１４)
        Me.GroupBox54.Controls.Add(Me.Label180)
        Me.GroupBox54.Controls.Add(Me.Label181)
        Me.GroupBox54.Controls.Add(Me.Text診断技術者９)
        Me.GroupBox54.Controls.Add(Me.Label178)
        Me.GroupBox54.Controls.Add(Me.Label179)
        Me.GroupBox54.Controls.Add(Me.Text診断技術者１３)
        Me.GroupBox54.Controls.Add(Me.Text診断技術者１２)
        Me.GroupBox54.Controls.Add(Me.Text診断技術者５)
        Me.GroupBox54.Controls.Add(Me.Label174)
        Me.GroupBox54.Controls.Add(Me.Label175)
        Me.GroupBox54.Controls.Add(Me.Label176)
        Me.GroupBox54.Controls.Add(Me.Label177)
        Me.GroupBox54.Controls.Add(Me.Text診断技術者４)
        Me.GroupBox54.Controls.Add(Me.Text診断技術者３)
        Me.GroupBox54.Controls.Add(Me.Text診断技術者２)
        Me.GroupBox54.Controls.Add(Me.Label170)
        Me.GroupBox54.Controls.Add(Me.Label171)
        Me.GroupBox54.Controls.Add(Me.Label172)
        Me.GroupBox54.Controls.Add(Me.Text診断技術者８)
        Me.GroupBox54.Controls.Add(Me.Text診断技術者７)
        Me.GroupBox54.Controls.Add(Me.Text診断技術者６)
        Me.GroupBox54.Controls.Add(Me.Label166)
        Me.GroupBox54.Controls.Add(Me.Label167)
        Me.GroupBox54.Controls.Add(Me.Label168)
        Me.GroupBox54.Controls.Add(Me.Label165)
        Me.GroupBox54.Controls.Add(Me.Label164)
        Me.GroupBox54.Controls.Add(Me.Label163)
        Me.GroupBox54.Controls.Add(Me.Label160)
        Me.GroupBox54.Controls.Add(Me.Label161)
        Me.GroupBox54.Controls.Add(Me.Label162)
        Me.GroupBox54.Controls.Add(Me.Text診断技術者１０)
        Me.GroupBox54.Controls.Add(Me.Text診断技術者１)
        Me.GroupBox54.Controls.Add(Me.Radio建築士３)
        Me.GroupBox54.Controls.Add(Me.Radio建築士２)
        Me.GroupBox54.Controls.Add(Me.Radio建築士１)
        Me.GroupBox54.ForeColor = System.Drawing.Color.Black
        Me.GroupBox54.Location = New System.Drawing.Point(82, 10)
        Me.GroupBox54.Name = "GroupBox54"
        Me.GroupBox54.Size = New System.Drawing.Size(617, 191)
        Me.GroupBox54.TabIndex = 22
        Me.GroupBox54.TabStop = False
        Me.GroupBox54.Text = "耐震診断技術者"
        '
        'Combo診断技術者登録
        '
        Me.Combo診断技術者登録.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo診断技術者登録.FormattingEnabled = True
        Me.Combo診断技術者登録.Location = New System.Drawing.Point(210, 132)
        Me.Combo診断技術者登録.Name = "Combo診断技術者登録"
        Me.Combo診断技術者登録.Size = New System.Drawing.Size(50, 20)
        Me.Combo診断技術者登録.TabIndex = 84
        '
        'Combo診断事務所登録
        '
        Me.Combo診断事務所登録.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo診断事務所登録.FormattingEnabled = True
        Me.Combo診断事務所登録.Location = New System.Drawing.Point(210, 88)
        Me.Combo診断事務所登録.Name = "Combo診断事務所登録"
        Me.Combo診断事務所登録.Size = New System.Drawing.Size(50, 20)
        Me.Combo診断事務所登録.TabIndex = 83
        '
        'Combo事務所登録
        '
        Me.Combo事務所登録.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo事務所登録.FormattingEnabled = True
        Me.Combo事務所登録.Location = New System.Drawing.Point(210, 65)
        Me.Combo事務所登録.Name = "Combo事務所登録"
        Me.Combo事務所登録.Size = New System.Drawing.Size(50, 20)
        Me.Combo事務所登録.TabIndex = 82
        '
        'Button診断技術者読込
        '
        Me.Button診断技術者読込.BackColor = System.Drawing.SystemColors.Control
        Me.Button診断技術者読込.Location = New System.Drawing.Point(501, 160)
        Me.Button診断技術者読込.Name = "Button診断技術者読込"
        Me.Button診断技術者読込.Size = New System.Drawing.Size(86, 20)
        Me.Button診断技術者読込.TabIndex = 81
        Me.Button診断技術者読込.Text = "Def読込"
        Me.ToolTip1.SetToolTip(Me.Button診断技術者読込, "耐震診断技術者の内容読込")
        Me.Button診断技術者読込.UseVisualStyleBackColor = False
        '
        'Button診断技術者登録
        '
        Me.Button診断技術者登録.BackColor = System.Drawing.SystemColors.Control
        Me.Button診断技術者登録.Location = New System.Drawing.Point(405, 160)
        Me.Button診断技術者登録.Name = "Button診断技術者登録"
        Me.Button診断技術者登録.Size = New System.Drawing.Size(86, 20)
        Me.Button診断技術者登録.TabIndex = 80
        Me.Button診断技術者登録.Text = "Def登録"
        Me.ToolTip1.SetToolTip(Me.Button診断技術者登録, "耐震診断技術者の内容保存")
        Me.Button診断技術者登録.UseVisualStyleBackColor = False
        '
        'Text診断技術者１１
        '
        Me.Text診断技術者１１.Location = New System.Drawing.Point(268, 133)
        Me.Text診断技術者１１.Name = "Text診断技術者１１"
        Me.Text診断技術者１１.Size = New System.Drawing.Size(39, 19)
        Me.Text診断技術者１１.TabIndex = 76
        Me.Text診断技術者１１.Tag = "111"
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.BackColor = System.Drawing.SystemColors.Control
        Me.Label182.Location = New System.Drawing.Point(310, 137)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(17, 12)
        Me.Label182.TabIndex = 75
        Me.Label182.Text = "年"
        '
        'Text診断技術者１４
        '
        Me.Text診断技術者１４.Location = New System.Drawing.Point(483, 133)
        Me.Text診断技術者１４.Name = "Text診断技術者１４"
        Me.Text診断技術者１４.Size = New System.Drawing.Size(83, 19)
        Me.Text診断技術者１４.TabIndex = 73
        Me.Text診断技術者１４.Tag = "114"
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.BackColor = System.Drawing.SystemColors.Control
        Me.Label180.Location = New System.Drawing.Point(568, 137)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(17, 12)
        Me.Label180.TabIndex = 72
        Me.Label180.Text = "号"
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.BackColor = System.Drawing.SystemColors.Control
        Me.Label181.Location = New System.Drawing.Point(464, 137)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(17, 12)
        Me.Label181.TabIndex = 71
        Me.Label181.Text = "第"
        '
        'Text診断技術者９
        '
        Me.Text診断技術者９.Location = New System.Drawing.Point(483, 87)
        Me.Text診断技術者９.Name = "Text診断技術者９"
        Me.Text診断技術者９.Size = New System.Drawing.Size(83, 19)
        Me.Text診断技術者９.TabIndex = 70
        Me.Text診断技術者９.Tag = "109"
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.BackColor = System.Drawing.SystemColors.Control
        Me.Label178.Location = New System.Drawing.Point(568, 91)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(17, 12)
        Me.Label178.TabIndex = 69
        Me.Label178.Text = "号"
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.BackColor = System.Drawing.SystemColors.Control
        Me.Label179.Location = New System.Drawing.Point(464, 91)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(17, 12)
        Me.Label179.TabIndex = 68
        Me.Label179.Text = "第"
        '
        'Text診断技術者１３
        '
        Me.Text診断技術者１３.Location = New System.Drawing.Point(386, 133)
        Me.Text診断技術者１３.Name = "Text診断技術者１３"
        Me.Text診断技術者１３.Size = New System.Drawing.Size(39, 19)
        Me.Text診断技術者１３.TabIndex = 67
        Me.Text診断技術者１３.Tag = "113"
        '
        'Text診断技術者１２
        '
        Me.Text診断技術者１２.Location = New System.Drawing.Point(327, 133)
        Me.Text診断技術者１２.Name = "Text診断技術者１２"
        Me.Text診断技術者１２.Size = New System.Drawing.Size(39, 19)
        Me.Text診断技術者１２.TabIndex = 66
        Me.Text診断技術者１２.Tag = "112"
        '
        'Text診断技術者５
        '
        Me.Text診断技術者５.Location = New System.Drawing.Point(483, 64)
        Me.Text診断技術者５.Name = "Text診断技術者５"
        Me.Text診断技術者５.Size = New System.Drawing.Size(83, 19)
        Me.Text診断技術者５.TabIndex = 65
        Me.Text診断技術者５.Tag = "105"
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.BackColor = System.Drawing.SystemColors.Control
        Me.Label174.Location = New System.Drawing.Point(428, 137)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(17, 12)
        Me.Label174.TabIndex = 64
        Me.Label174.Text = "日"
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.BackColor = System.Drawing.SystemColors.Control
        Me.Label175.Location = New System.Drawing.Point(369, 137)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(17, 12)
        Me.Label175.TabIndex = 63
        Me.Label175.Text = "月"
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.BackColor = System.Drawing.SystemColors.Control
        Me.Label176.Location = New System.Drawing.Point(568, 68)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(17, 12)
        Me.Label176.TabIndex = 62
        Me.Label176.Text = "号"
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.BackColor = System.Drawing.SystemColors.Control
        Me.Label177.Location = New System.Drawing.Point(464, 68)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(17, 12)
        Me.Label177.TabIndex = 61
        Me.Label177.Text = "第"
        '
        'Text診断技術者４
        '
        Me.Text診断技術者４.Location = New System.Drawing.Point(386, 64)
        Me.Text診断技術者４.Name = "Text診断技術者４"
        Me.Text診断技術者４.Size = New System.Drawing.Size(39, 19)
        Me.Text診断技術者４.TabIndex = 60
        Me.Text診断技術者４.Tag = "104"
        '
        'Text診断技術者３
        '
        Me.Text診断技術者３.Location = New System.Drawing.Point(327, 64)
        Me.Text診断技術者３.Name = "Text診断技術者３"
        Me.Text診断技術者３.Size = New System.Drawing.Size(39, 19)
        Me.Text診断技術者３.TabIndex = 59
        Me.Text診断技術者３.Tag = "103"
        '
        'Text診断技術者２
        '
        Me.Text診断技術者２.Location = New System.Drawing.Point(268, 64)
        Me.Text診断技術者２.Name = "Text診断技術者２"
        Me.Text診断技術者２.Size = New System.Drawing.Size(39, 19)
        Me.Text診断技術者２.TabIndex = 58
        Me.Text診断技術者２.Tag = "102"
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.BackColor = System.Drawing.SystemColors.Control
        Me.Label170.Location = New System.Drawing.Point(428, 68)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(17, 12)
        Me.Label170.TabIndex = 57
        Me.Label170.Text = "日"
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.BackColor = System.Drawing.SystemColors.Control
        Me.Label171.Location = New System.Drawing.Point(369, 68)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(17, 12)
        Me.Label171.TabIndex = 56
        Me.Label171.Text = "月"
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.BackColor = System.Drawing.SystemColors.Control
        Me.Label172.Location = New System.Drawing.Point(310, 68)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(17, 12)
        Me.Label172.TabIndex = 55
        Me.Label172.Text = "年"
        '
        'Text診断技術者８
        '
        Me.Text診断技術者８.Location = New System.Drawing.Point(386, 87)
        Me.Text診断技術者８.Name = "Text診断技術者８"
        Me.Text診断技術者８.Size = New System.Drawing.Size(39, 19)
        Me.Text診断技術者８.TabIndex = 53
        Me.Text診断技術者８.Tag = "108"
        '
        'Text診断技術者７
        '
        Me.Text診断技術者７.Location = New System.Drawing.Point(327, 87)
        Me.Text診断技術者７.Name = "Text診断技術者７"
        Me.Text診断技術者７.Size = New System.Drawing.Size(39, 19)
        Me.Text診断技術者７.TabIndex = 52
        Me.Text診断技術者７.Tag = "107"
        '
        'Text診断技術者６
        '
        Me.Text診断技術者６.Location = New System.Drawing.Point(268, 88)
        Me.Text診断技術者６.Name = "Text診断技術者６"
        Me.Text診断技術者６.Size = New System.Drawing.Size(39, 19)
        Me.Text診断技術者６.TabIndex = 51
        Me.Text診断技術者６.Tag = "106"
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.BackColor = System.Drawing.SystemColors.Control
        Me.Label166.Location = New System.Drawing.Point(428, 91)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(17, 12)
        Me.Label166.TabIndex = 50
        Me.Label166.Text = "日"
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.BackColor = System.Drawing.SystemColors.Control
        Me.Label167.Location = New System.Drawing.Point(369, 91)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(17, 12)
        Me.Label167.TabIndex = 49
        Me.Label167.Text = "月"
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.BackColor = System.Drawing.SystemColors.Control
        Me.Label168.Location = New System.Drawing.Point(310, 92)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(17, 12)
        Me.Label168.TabIndex = 48
        Me.Label168.Text = "年"
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.BackColor = System.Drawing.SystemColors.Control
        Me.Label165.Location = New System.Drawing.Point(27, 137)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(173, 12)
        Me.Label165.TabIndex = 46
        Me.Label165.Text = "耐震診断技術者名簿登録年月日"
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.BackColor = System.Drawing.SystemColors.Control
        Me.Label164.Location = New System.Drawing.Point(27, 114)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(113, 12)
        Me.Label164.TabIndex = 45
        Me.Label164.Text = "耐震診断技術者氏名"
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.BackColor = System.Drawing.SystemColors.Control
        Me.Label163.Location = New System.Drawing.Point(27, 91)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(173, 12)
        Me.Label163.TabIndex = 44
        Me.Label163.Text = "耐震診断事務所登録年月日番号"
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.BackColor = System.Drawing.SystemColors.Control
        Me.Label160.Location = New System.Drawing.Point(27, 68)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(161, 12)
        Me.Label160.TabIndex = 43
        Me.Label160.Text = "建築士事務所登録年月日番号"
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.BackColor = System.Drawing.SystemColors.Control
        Me.Label161.Location = New System.Drawing.Point(27, 45)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(101, 12)
        Me.Label161.TabIndex = 42
        Me.Label161.Text = "建築士事務所種別"
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.BackColor = System.Drawing.SystemColors.Control
        Me.Label162.Location = New System.Drawing.Point(27, 22)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(101, 12)
        Me.Label162.TabIndex = 40
        Me.Label162.Text = "建築士事務所名称"
    End Sub

End Class
