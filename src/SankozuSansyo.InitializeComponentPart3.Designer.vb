Partial Class SankozuSansyo
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    '修正するには、Windows フォーム デザイナーを使用してください。  
    'コード エディターを使って修正しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'Check調査災害１
        '
        Me.Check調査災害１.Location = New System.Drawing.Point(29, 16)
        Me.Check調査災害１.Name = "Check調査災害１"
        Me.Check調査災害１.Size = New System.Drawing.Size(132, 16)
        Me.Check調査災害１.TabIndex = 26
        Me.Check調査災害１.Text = "床下浸水、床上浸水"
        Me.Check調査災害１.UseVisualStyleBackColor = False
        '
        'GroupBox17
        '
        Me.GroupBox17.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox17.Controls.Add(Me.Label66)
        Me.GroupBox17.Controls.Add(Me.Text調査工事特記)
        Me.GroupBox17.Controls.Add(Me.Label65)
        Me.GroupBox17.Controls.Add(Me.Label64)
        Me.GroupBox17.Controls.Add(Me.Label63)
        Me.GroupBox17.Controls.Add(Me.Label62)
        Me.GroupBox17.Controls.Add(Me.GroupBox21)
        Me.GroupBox17.Controls.Add(Me.GroupBox20)
        Me.GroupBox17.Controls.Add(Me.GroupBox19)
        Me.GroupBox17.Controls.Add(Me.GroupBox18)
        Me.GroupBox17.ForeColor = System.Drawing.Color.Black
        Me.GroupBox17.Location = New System.Drawing.Point(6, 691)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(760, 233)
        Me.GroupBox17.TabIndex = 14
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "増築・改造等工事"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.SystemColors.Control
        Me.Label66.Location = New System.Drawing.Point(28, 185)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(53, 12)
        Me.Label66.TabIndex = 38
        Me.Label66.Text = "特記事項"
        '
        'Text調査工事特記
        '
        Me.Text調査工事特記.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text調査工事特記.Location = New System.Drawing.Point(136, 182)
        Me.Text調査工事特記.Multiline = True
        Me.Text調査工事特記.Name = "Text調査工事特記"
        Me.Text調査工事特記.Size = New System.Drawing.Size(510, 42)
        Me.Text調査工事特記.TabIndex = 37
        Me.Text調査工事特記.Tag = "63"
        Me.Text調査工事特記.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７" & _
    "８９０" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "３" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "４" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "５" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "６"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.SystemColors.Control
        Me.Label65.Location = New System.Drawing.Point(456, 17)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(53, 12)
        Me.Label65.TabIndex = 36
        Me.Label65.Text = "工事内容"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.SystemColors.Control
        Me.Label64.Location = New System.Drawing.Point(278, 17)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(41, 12)
        Me.Label64.TabIndex = 35
        Me.Label64.Text = "施工年"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.SystemColors.Control
        Me.Label63.Location = New System.Drawing.Point(136, 17)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(65, 12)
        Me.Label63.TabIndex = 34
        Me.Label63.Text = "工事の有無"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.SystemColors.Control
        Me.Label62.Location = New System.Drawing.Point(28, 17)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(53, 12)
        Me.Label62.TabIndex = 33
        Me.Label62.Text = "工事種別"
        '
        'GroupBox21
        '
        Me.GroupBox21.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox21.Controls.Add(Me.Radio調査工事４２)
        Me.GroupBox21.Controls.Add(Me.Radio調査工事４１)
        Me.GroupBox21.Controls.Add(Me.Text調査工事内容４)
        Me.GroupBox21.Controls.Add(Me.Text調査工事施工４)
        Me.GroupBox21.Controls.Add(Me.Text調査工事種別４)
        Me.GroupBox21.ForeColor = System.Drawing.Color.Black
        Me.GroupBox21.Location = New System.Drawing.Point(11, 143)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(738, 33)
        Me.GroupBox21.TabIndex = 18
        Me.GroupBox21.TabStop = False
        '
        'Radio調査工事４２
        '
        Me.Radio調査工事４２.AutoSize = True
        Me.Radio調査工事４２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査工事４２.Location = New System.Drawing.Point(160, 11)
        Me.Radio調査工事４２.Name = "Radio調査工事４２"
        Me.Radio調査工事４２.Size = New System.Drawing.Size(35, 16)
        Me.Radio調査工事４２.TabIndex = 36
        Me.Radio調査工事４２.TabStop = True
        Me.Radio調査工事４２.Text = "無"
        Me.Radio調査工事４２.UseVisualStyleBackColor = False
        '
        'Radio調査工事４１
        '
        Me.Radio調査工事４１.AutoSize = True
        Me.Radio調査工事４１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査工事４１.Location = New System.Drawing.Point(119, 11)
        Me.Radio調査工事４１.Name = "Radio調査工事４１"
        Me.Radio調査工事４１.Size = New System.Drawing.Size(35, 16)
        Me.Radio調査工事４１.TabIndex = 35
        Me.Radio調査工事４１.TabStop = True
        Me.Radio調査工事４１.Text = "有"
        Me.Radio調査工事４１.UseVisualStyleBackColor = False
        '
        'Text調査工事内容４
        '
        Me.Text調査工事内容４.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text調査工事内容４.Location = New System.Drawing.Point(356, 10)
        Me.Text調査工事内容４.Name = "Text調査工事内容４"
        Me.Text調査工事内容４.Size = New System.Drawing.Size(279, 19)
        Me.Text調査工事内容４.TabIndex = 34
        Me.Text調査工事内容４.Tag = "62"
        '
        'Text調査工事施工４
        '
        Me.Text調査工事施工４.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text調査工事施工４.Location = New System.Drawing.Point(244, 10)
        Me.Text調査工事施工４.Name = "Text調査工事施工４"
        Me.Text調査工事施工４.Size = New System.Drawing.Size(93, 19)
        Me.Text調査工事施工４.TabIndex = 33
        Me.Text調査工事施工４.Tag = "61"
        '
        'Text調査工事種別４
        '
        Me.Text調査工事種別４.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text調査工事種別４.Location = New System.Drawing.Point(14, 10)
        Me.Text調査工事種別４.Name = "Text調査工事種別４"
        Me.Text調査工事種別４.Size = New System.Drawing.Size(71, 19)
        Me.Text調査工事種別４.TabIndex = 32
        Me.Text調査工事種別４.Tag = "60"
        '
        'GroupBox20
        '
        Me.GroupBox20.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox20.Controls.Add(Me.Radio調査工事３２)
        Me.GroupBox20.Controls.Add(Me.Radio調査工事３１)
        Me.GroupBox20.Controls.Add(Me.Text調査工事内容３)
        Me.GroupBox20.Controls.Add(Me.Text調査工事施工３)
        Me.GroupBox20.Controls.Add(Me.Text調査工事種別３)
        Me.GroupBox20.ForeColor = System.Drawing.Color.Black
        Me.GroupBox20.Location = New System.Drawing.Point(11, 106)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(738, 33)
        Me.GroupBox20.TabIndex = 17
        Me.GroupBox20.TabStop = False
        '
        'Radio調査工事３２
        '
        Me.Radio調査工事３２.AutoSize = True
        Me.Radio調査工事３２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査工事３２.Location = New System.Drawing.Point(160, 11)
        Me.Radio調査工事３２.Name = "Radio調査工事３２"
        Me.Radio調査工事３２.Size = New System.Drawing.Size(35, 16)
        Me.Radio調査工事３２.TabIndex = 36
        Me.Radio調査工事３２.TabStop = True
        Me.Radio調査工事３２.Text = "無"
        Me.Radio調査工事３２.UseVisualStyleBackColor = False
        '
        'Radio調査工事３１
        '
        Me.Radio調査工事３１.AutoSize = True
        Me.Radio調査工事３１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査工事３１.Location = New System.Drawing.Point(119, 11)
        Me.Radio調査工事３１.Name = "Radio調査工事３１"
        Me.Radio調査工事３１.Size = New System.Drawing.Size(35, 16)
        Me.Radio調査工事３１.TabIndex = 35
        Me.Radio調査工事３１.TabStop = True
        Me.Radio調査工事３１.Text = "有"
        Me.Radio調査工事３１.UseVisualStyleBackColor = False
        '
        'Text調査工事内容３
        '
        Me.Text調査工事内容３.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text調査工事内容３.Location = New System.Drawing.Point(356, 10)
        Me.Text調査工事内容３.Name = "Text調査工事内容３"
        Me.Text調査工事内容３.Size = New System.Drawing.Size(279, 19)
        Me.Text調査工事内容３.TabIndex = 34
        Me.Text調査工事内容３.Tag = "59"
        '
        'Text調査工事施工３
        '
        Me.Text調査工事施工３.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text調査工事施工３.Location = New System.Drawing.Point(244, 10)
        Me.Text調査工事施工３.Name = "Text調査工事施工３"
        Me.Text調査工事施工３.Size = New System.Drawing.Size(93, 19)
        Me.Text調査工事施工３.TabIndex = 33
        Me.Text調査工事施工３.Tag = "58"
        '
        'Text調査工事種別３
        '
        Me.Text調査工事種別３.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text調査工事種別３.Location = New System.Drawing.Point(14, 10)
        Me.Text調査工事種別３.Name = "Text調査工事種別３"
        Me.Text調査工事種別３.Size = New System.Drawing.Size(71, 19)
        Me.Text調査工事種別３.TabIndex = 32
        Me.Text調査工事種別３.Tag = "57"
        '
        'GroupBox19
        '
        Me.GroupBox19.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox19.Controls.Add(Me.Radio調査工事２２)
        Me.GroupBox19.Controls.Add(Me.Radio調査工事２１)
        Me.GroupBox19.Controls.Add(Me.Text調査工事内容２)
        Me.GroupBox19.Controls.Add(Me.Text調査工事施工２)
        Me.GroupBox19.Controls.Add(Me.Text調査工事種別２)
        Me.GroupBox19.ForeColor = System.Drawing.Color.Black
        Me.GroupBox19.Location = New System.Drawing.Point(11, 69)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(738, 33)
        Me.GroupBox19.TabIndex = 16
        Me.GroupBox19.TabStop = False
        '
        'Radio調査工事２２
        '
        Me.Radio調査工事２２.AutoSize = True
        Me.Radio調査工事２２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査工事２２.Location = New System.Drawing.Point(160, 11)
        Me.Radio調査工事２２.Name = "Radio調査工事２２"
        Me.Radio調査工事２２.Size = New System.Drawing.Size(35, 16)
        Me.Radio調査工事２２.TabIndex = 36
        Me.Radio調査工事２２.TabStop = True
        Me.Radio調査工事２２.Text = "無"
        Me.Radio調査工事２２.UseVisualStyleBackColor = False
        '
        'Radio調査工事２１
        '
        Me.Radio調査工事２１.AutoSize = True
        Me.Radio調査工事２１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査工事２１.Location = New System.Drawing.Point(119, 11)
        Me.Radio調査工事２１.Name = "Radio調査工事２１"
        Me.Radio調査工事２１.Size = New System.Drawing.Size(35, 16)
        Me.Radio調査工事２１.TabIndex = 35
        Me.Radio調査工事２１.TabStop = True
        Me.Radio調査工事２１.Text = "有"
        Me.Radio調査工事２１.UseVisualStyleBackColor = False
        '
        'Text調査工事内容２
        '
        Me.Text調査工事内容２.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text調査工事内容２.Location = New System.Drawing.Point(356, 10)
        Me.Text調査工事内容２.Name = "Text調査工事内容２"
        Me.Text調査工事内容２.Size = New System.Drawing.Size(279, 19)
        Me.Text調査工事内容２.TabIndex = 34
        Me.Text調査工事内容２.Tag = "56"
        '
        'Text調査工事施工２
        '
        Me.Text調査工事施工２.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text調査工事施工２.Location = New System.Drawing.Point(244, 10)
        Me.Text調査工事施工２.Name = "Text調査工事施工２"
        Me.Text調査工事施工２.Size = New System.Drawing.Size(93, 19)
        Me.Text調査工事施工２.TabIndex = 33
        Me.Text調査工事施工２.Tag = "55"
        '
        'Text調査工事種別２
        '
        Me.Text調査工事種別２.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text調査工事種別２.Location = New System.Drawing.Point(14, 10)
        Me.Text調査工事種別２.Name = "Text調査工事種別２"
        Me.Text調査工事種別２.Size = New System.Drawing.Size(71, 19)
        Me.Text調査工事種別２.TabIndex = 32
        Me.Text調査工事種別２.Tag = "54"
        '
        'GroupBox18
        '
        Me.GroupBox18.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox18.Controls.Add(Me.Radio調査工事１２)
        Me.GroupBox18.Controls.Add(Me.Radio調査工事１１)
        Me.GroupBox18.Controls.Add(Me.Text調査工事内容１)
        Me.GroupBox18.Controls.Add(Me.Text調査工事施工１)
        Me.GroupBox18.Controls.Add(Me.Text調査工事種別１)
        Me.GroupBox18.ForeColor = System.Drawing.Color.Black
        Me.GroupBox18.Location = New System.Drawing.Point(11, 32)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(738, 33)
        Me.GroupBox18.TabIndex = 15
        Me.GroupBox18.TabStop = False
        '
        'Radio調査工事１２
        '
        Me.Radio調査工事１２.AutoSize = True
        Me.Radio調査工事１２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査工事１２.Location = New System.Drawing.Point(160, 11)
        Me.Radio調査工事１２.Name = "Radio調査工事１２"
        Me.Radio調査工事１２.Size = New System.Drawing.Size(35, 16)
        Me.Radio調査工事１２.TabIndex = 36
        Me.Radio調査工事１２.TabStop = True
        Me.Radio調査工事１２.Text = "無"
        Me.Radio調査工事１２.UseVisualStyleBackColor = False
        '
        'Radio調査工事１１
        '
        Me.Radio調査工事１１.AutoSize = True
        Me.Radio調査工事１１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査工事１１.Location = New System.Drawing.Point(119, 11)
        Me.Radio調査工事１１.Name = "Radio調査工事１１"
        Me.Radio調査工事１１.Size = New System.Drawing.Size(35, 16)
        Me.Radio調査工事１１.TabIndex = 35
        Me.Radio調査工事１１.TabStop = True
        Me.Radio調査工事１１.Text = "有"
        Me.Radio調査工事１１.UseVisualStyleBackColor = False
        '
        'Text調査工事内容１
        '
        Me.Text調査工事内容１.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text調査工事内容１.Location = New System.Drawing.Point(356, 10)
        Me.Text調査工事内容１.Name = "Text調査工事内容１"
        Me.Text調査工事内容１.Size = New System.Drawing.Size(279, 19)
        Me.Text調査工事内容１.TabIndex = 34
        Me.Text調査工事内容１.Tag = "53"
        '
        'Text調査工事施工１
        '
        Me.Text調査工事施工１.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text調査工事施工１.Location = New System.Drawing.Point(244, 10)
        Me.Text調査工事施工１.Name = "Text調査工事施工１"
        Me.Text調査工事施工１.Size = New System.Drawing.Size(93, 19)
        Me.Text調査工事施工１.TabIndex = 33
        Me.Text調査工事施工１.Tag = "52"
        '
        'Text調査工事種別１
        '
        Me.Text調査工事種別１.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text調査工事種別１.Location = New System.Drawing.Point(14, 10)
        Me.Text調査工事種別１.Name = "Text調査工事種別１"
        Me.Text調査工事種別１.Size = New System.Drawing.Size(71, 19)
        Me.Text調査工事種別１.TabIndex = 32
        Me.Text調査工事種別１.Tag = "51"
        '
        'GroupBox16
        '
        Me.GroupBox16.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox16.Controls.Add(Me.Label196)
        Me.GroupBox16.Controls.Add(Me.Button短辺割増１)
        Me.GroupBox16.Controls.Add(Me.Label195)
        Me.GroupBox16.Controls.Add(Me.ComboBox1)
        Me.GroupBox16.Controls.Add(Me.Label61)
        Me.GroupBox16.Controls.Add(Me.Label60)
        Me.GroupBox16.Controls.Add(Me.Text調査短辺スパン)
        Me.GroupBox16.Controls.Add(Me.Radio調査短辺３)
        Me.GroupBox16.Controls.Add(Me.Radio調査短辺２)
        Me.GroupBox16.Controls.Add(Me.Radio調査短辺１)
        Me.GroupBox16.ForeColor = System.Drawing.Color.Black
        Me.GroupBox16.Location = New System.Drawing.Point(516, 557)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(250, 128)
        Me.GroupBox16.TabIndex = 13
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "短辺方向スパン"
        '
        'Label196
        '
        Me.Label196.AutoSize = True
        Me.Label196.BackColor = System.Drawing.SystemColors.Control
        Me.Label196.Location = New System.Drawing.Point(139, 23)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(17, 12)
        Me.Label196.TabIndex = 37
        Me.Label196.Text = "階"
        '
        'Button短辺割増１
        '
        Me.Button短辺割増１.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button短辺割増１.Location = New System.Drawing.Point(159, 18)
        Me.Button短辺割増１.Name = "Button短辺割増１"
        Me.Button短辺割増１.Size = New System.Drawing.Size(85, 22)
        Me.Button短辺割増１.TabIndex = 36
        Me.Button短辺割増１.Tag = "1"
        Me.Button短辺割増１.Text = "対象階とは？"
        Me.Button短辺割増１.UseVisualStyleBackColor = False
        '
        'Label195
        '
        Me.Label195.BackColor = System.Drawing.SystemColors.Control
        Me.Label195.Location = New System.Drawing.Point(6, 17)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(78, 26)
        Me.Label195.TabIndex = 35
        Me.Label195.Text = "短辺割増を考慮する対象階"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(88, 19)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(50, 20)
        Me.ComboBox1.TabIndex = 34
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.SystemColors.Control
        Me.Label61.Location = New System.Drawing.Point(154, 50)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(11, 12)
        Me.Label61.TabIndex = 33
        Me.Label61.Text = "m"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.SystemColors.Control
        Me.Label60.Location = New System.Drawing.Point(40, 50)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(41, 12)
        Me.Label60.TabIndex = 32
        Me.Label60.Text = "スパン"
        '
        'Text調査短辺スパン
        '
        Me.Text調査短辺スパン.Location = New System.Drawing.Point(88, 47)
        Me.Text調査短辺スパン.Name = "Text調査短辺スパン"
        Me.Text調査短辺スパン.Size = New System.Drawing.Size(63, 19)
        Me.Text調査短辺スパン.TabIndex = 31
        Me.Text調査短辺スパン.Tag = "49"
        '
        'Radio調査短辺３
        '
        Me.Radio調査短辺３.AutoSize = True
        Me.Radio調査短辺３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査短辺３.Location = New System.Drawing.Point(42, 105)
        Me.Radio調査短辺３.Name = "Radio調査短辺３"
        Me.Radio調査短辺３.Size = New System.Drawing.Size(71, 16)
        Me.Radio調査短辺３.TabIndex = 4
        Me.Radio調査短辺３.TabStop = True
        Me.Radio調査短辺３.Text = "４ｍ未満"
        Me.Radio調査短辺３.UseVisualStyleBackColor = False
        '
        'Radio調査短辺２
        '
        Me.Radio調査短辺２.AutoSize = True
        Me.Radio調査短辺２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査短辺２.Location = New System.Drawing.Point(42, 87)
        Me.Radio調査短辺２.Name = "Radio調査短辺２"
        Me.Radio調査短辺２.Size = New System.Drawing.Size(119, 16)
        Me.Radio調査短辺２.TabIndex = 3
        Me.Radio調査短辺２.TabStop = True
        Me.Radio調査短辺２.Text = "４ｍ以上６ｍ未満"
        Me.Radio調査短辺２.UseVisualStyleBackColor = False
        '
        'Radio調査短辺１
        '
        Me.Radio調査短辺１.AutoSize = True
        Me.Radio調査短辺１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査短辺１.Location = New System.Drawing.Point(42, 69)
        Me.Radio調査短辺１.Name = "Radio調査短辺１"
        Me.Radio調査短辺１.Size = New System.Drawing.Size(71, 16)
        Me.Radio調査短辺１.TabIndex = 2
        Me.Radio調査短辺１.TabStop = True
        Me.Radio調査短辺１.Text = "６ｍ以上"
        Me.Radio調査短辺１.UseVisualStyleBackColor = False
        '
        'GroupBox15
        '
        Me.GroupBox15.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox15.Controls.Add(Me.Button調査診断面)
        Me.GroupBox15.Controls.Add(Me.Button調査小屋面)
        Me.GroupBox15.Controls.Add(Me.Text調査１階小屋)
        Me.GroupBox15.Controls.Add(Me.Text調査２階小屋)
        Me.GroupBox15.Controls.Add(Me.Text調査３階小屋)
        Me.GroupBox15.Controls.Add(Me.Text調査延べ床)
        Me.GroupBox15.Controls.Add(Me.Text調査地階床)
        Me.GroupBox15.Controls.Add(Me.Text調査１階床)
        Me.GroupBox15.Controls.Add(Me.Text調査２階床)
        Me.GroupBox15.Controls.Add(Me.Text調査３階床)
        Me.GroupBox15.Controls.Add(Me.Label59)
        Me.GroupBox15.Controls.Add(Me.Label58)
        Me.GroupBox15.Controls.Add(Me.Label57)
        Me.GroupBox15.Controls.Add(Me.Label56)
        Me.GroupBox15.Controls.Add(Me.Label55)
        Me.GroupBox15.Controls.Add(Me.Label54)
        Me.GroupBox15.ForeColor = System.Drawing.Color.Black
        Me.GroupBox15.Location = New System.Drawing.Point(161, 557)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(349, 128)
        Me.GroupBox15.TabIndex = 12
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "面積  m2"
        '
        'Button調査診断面
        '
        Me.Button調査診断面.BackColor = System.Drawing.SystemColors.Control
        Me.Button調査診断面.Location = New System.Drawing.Point(216, 103)
        Me.Button調査診断面.Name = "Button調査診断面"
        Me.Button調査診断面.Size = New System.Drawing.Size(120, 20)
        Me.Button調査診断面.TabIndex = 37
        Me.Button調査診断面.Text = "診断用床面積"
        Me.Button調査診断面.UseVisualStyleBackColor = False
        '
        'Button調査小屋面
        '
        Me.Button調査小屋面.BackColor = System.Drawing.SystemColors.Control
        Me.Button調査小屋面.Location = New System.Drawing.Point(216, 81)
        Me.Button調査小屋面.Name = "Button調査小屋面"
        Me.Button調査小屋面.Size = New System.Drawing.Size(120, 20)
        Me.Button調査小屋面.TabIndex = 36
        Me.Button調査小屋面.Text = "Bal小屋裏等床面積"
        Me.Button調査小屋面.UseVisualStyleBackColor = False
        '
        'Text調査１階小屋
        '
        Me.Text調査１階小屋.Location = New System.Drawing.Point(216, 59)
        Me.Text調査１階小屋.Name = "Text調査１階小屋"
        Me.Text調査１階小屋.Size = New System.Drawing.Size(63, 19)
        Me.Text調査１階小屋.TabIndex = 30
        Me.Text調査１階小屋.Tag = "48"
        Me.Text調査１階小屋.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text調査２階小屋
        '
        Me.Text調査２階小屋.Location = New System.Drawing.Point(216, 37)
        Me.Text調査２階小屋.Name = "Text調査２階小屋"
        Me.Text調査２階小屋.Size = New System.Drawing.Size(63, 19)
        Me.Text調査２階小屋.TabIndex = 29
        Me.Text調査２階小屋.Tag = "47"
        Me.Text調査２階小屋.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text調査３階小屋
        '
        Me.Text調査３階小屋.Location = New System.Drawing.Point(216, 15)
        Me.Text調査３階小屋.Name = "Text調査３階小屋"
        Me.Text調査３階小屋.Size = New System.Drawing.Size(63, 19)
        Me.Text調査３階小屋.TabIndex = 28
        Me.Text調査３階小屋.Tag = "46"
        Me.Text調査３階小屋.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text調査延べ床
        '
        Me.Text調査延べ床.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text調査延べ床.Location = New System.Drawing.Point(104, 103)
        Me.Text調査延べ床.Name = "Text調査延べ床"
        Me.Text調査延べ床.ReadOnly = True
        Me.Text調査延べ床.Size = New System.Drawing.Size(63, 19)
        Me.Text調査延べ床.TabIndex = 27
        Me.Text調査延べ床.Tag = "45"
        Me.Text調査延べ床.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text調査地階床
        '
        Me.Text調査地階床.Location = New System.Drawing.Point(104, 81)
        Me.Text調査地階床.Name = "Text調査地階床"
        Me.Text調査地階床.Size = New System.Drawing.Size(63, 19)
        Me.Text調査地階床.TabIndex = 26
        Me.Text調査地階床.Tag = "44"
        Me.Text調査地階床.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text調査１階床
        '
        Me.Text調査１階床.Location = New System.Drawing.Point(104, 59)
        Me.Text調査１階床.Name = "Text調査１階床"
        Me.Text調査１階床.Size = New System.Drawing.Size(63, 19)
        Me.Text調査１階床.TabIndex = 25
        Me.Text調査１階床.Tag = "43"
        Me.Text調査１階床.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text調査２階床
        '
        Me.Text調査２階床.Location = New System.Drawing.Point(104, 37)
        Me.Text調査２階床.Name = "Text調査２階床"
        Me.Text調査２階床.Size = New System.Drawing.Size(63, 19)
        Me.Text調査２階床.TabIndex = 24
        Me.Text調査２階床.Tag = "42"
        Me.Text調査２階床.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text調査３階床
        '
        Me.Text調査３階床.Location = New System.Drawing.Point(104, 15)
        Me.Text調査３階床.Name = "Text調査３階床"
        Me.Text調査３階床.Size = New System.Drawing.Size(63, 19)
        Me.Text調査３階床.TabIndex = 23
        Me.Text調査３階床.Tag = "41"
        Me.Text調査３階床.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.SystemColors.Control
        Me.Label59.Location = New System.Drawing.Point(188, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(155, 12)
        Me.Label59.TabIndex = 22
        Me.Label59.Text = "Bal・小屋裏物置等補正面積"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.SystemColors.Control
        Me.Label58.Location = New System.Drawing.Point(25, 106)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(65, 12)
        Me.Label58.TabIndex = 21
        Me.Label58.Text = "延べ床面積"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.SystemColors.Control
        Me.Label57.Location = New System.Drawing.Point(25, 84)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(65, 12)
        Me.Label57.TabIndex = 20
        Me.Label57.Text = "地階床面積"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.SystemColors.Control
        Me.Label56.Location = New System.Drawing.Point(25, 62)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(65, 12)
        Me.Label56.TabIndex = 19
        Me.Label56.Text = "１階床面積"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.SystemColors.Control
        Me.Label55.Location = New System.Drawing.Point(25, 40)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(65, 12)
        Me.Label55.TabIndex = 18
        Me.Label55.Text = "２階床面積"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.SystemColors.Control
        Me.Label54.Location = New System.Drawing.Point(25, 18)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(65, 12)
        Me.Label54.TabIndex = 17
        Me.Label54.Text = "３階床面積"
        '
        'GroupBox14
        '
        Me.GroupBox14.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox14.Controls.Add(Me.Radio調査小屋裏２)
        Me.GroupBox14.Controls.Add(Me.Radio調査小屋裏１)
        Me.GroupBox14.ForeColor = System.Drawing.Color.Black
        Me.GroupBox14.Location = New System.Drawing.Point(6, 557)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(149, 59)
        Me.GroupBox14.TabIndex = 11
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "小屋裏利用"
        '
        'Radio調査小屋裏２
        '
        Me.Radio調査小屋裏２.AutoSize = True
        Me.Radio調査小屋裏２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査小屋裏２.Location = New System.Drawing.Point(75, 23)
        Me.Radio調査小屋裏２.Name = "Radio調査小屋裏２"
        Me.Radio調査小屋裏２.Size = New System.Drawing.Size(47, 16)
        Me.Radio調査小屋裏２.TabIndex = 2
        Me.Radio調査小屋裏２.TabStop = True
        Me.Radio調査小屋裏２.Text = "無し"
        Me.Radio調査小屋裏２.UseVisualStyleBackColor = False
        '
        'Radio調査小屋裏１
        '
        Me.Radio調査小屋裏１.AutoSize = True
        Me.Radio調査小屋裏１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査小屋裏１.Location = New System.Drawing.Point(19, 23)
        Me.Radio調査小屋裏１.Name = "Radio調査小屋裏１"
        Me.Radio調査小屋裏１.Size = New System.Drawing.Size(47, 16)
        Me.Radio調査小屋裏１.TabIndex = 1
        Me.Radio調査小屋裏１.TabStop = True
        Me.Radio調査小屋裏１.Text = "有り"
        Me.Radio調査小屋裏１.UseVisualStyleBackColor = False
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox13.Controls.Add(Me.Check調査露出躯３)
        Me.GroupBox13.Controls.Add(Me.Check調査露出躯２)
        Me.GroupBox13.Controls.Add(Me.Check調査露出躯１)
        Me.GroupBox13.ForeColor = System.Drawing.Color.Black
        Me.GroupBox13.Location = New System.Drawing.Point(389, 492)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(377, 59)
        Me.GroupBox13.TabIndex = 10
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "露出した躯体"
        '
        'Check調査露出躯３
        '
        Me.Check調査露出躯３.AutoSize = True
        Me.Check調査露出躯３.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査露出躯３.Location = New System.Drawing.Point(150, 23)
        Me.Check調査露出躯３.Name = "Check調査露出躯３"
        Me.Check調査露出躯３.Size = New System.Drawing.Size(48, 16)
        Me.Check調査露出躯３.TabIndex = 25
        Me.Check調査露出躯３.Text = "土台"
        Me.Check調査露出躯３.UseVisualStyleBackColor = False
        '
        'Check調査露出躯２
        '
        Me.Check調査露出躯２.AutoSize = True
        Me.Check調査露出躯２.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査露出躯２.Location = New System.Drawing.Point(78, 23)
        Me.Check調査露出躯２.Name = "Check調査露出躯２"
        Me.Check調査露出躯２.Size = New System.Drawing.Size(36, 16)
        Me.Check調査露出躯２.TabIndex = 24
        Me.Check調査露出躯２.Text = "柱"
        Me.Check調査露出躯２.UseVisualStyleBackColor = False
        '
        'Check調査露出躯１
        '
        Me.Check調査露出躯１.AutoSize = True
        Me.Check調査露出躯１.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査露出躯１.Location = New System.Drawing.Point(7, 23)
        Me.Check調査露出躯１.Name = "Check調査露出躯１"
        Me.Check調査露出躯１.Size = New System.Drawing.Size(36, 16)
        Me.Check調査露出躯１.TabIndex = 23
        Me.Check調査露出躯１.Text = "梁"
        Me.Check調査露出躯１.UseVisualStyleBackColor = False
        '
        'GroupBox12
        '
        Me.GroupBox12.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox12.Controls.Add(Me.Text調査樋材)
        Me.GroupBox12.Controls.Add(Me.Check調査樋材３)
        Me.GroupBox12.Controls.Add(Me.Check調査樋材２)
        Me.GroupBox12.Controls.Add(Me.Check調査樋材１)
        Me.GroupBox12.ForeColor = System.Drawing.Color.Black
        Me.GroupBox12.Location = New System.Drawing.Point(389, 426)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(377, 59)
        Me.GroupBox12.TabIndex = 9
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "樋の種類"
        '
        'Text調査樋材
        '
        Me.Text調査樋材.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text調査樋材.Location = New System.Drawing.Point(169, 21)
        Me.Text調査樋材.Name = "Text調査樋材"
        Me.Text調査樋材.Size = New System.Drawing.Size(195, 19)
        Me.Text調査樋材.TabIndex = 40
        Me.Text調査樋材.Tag = "31"
        '
        'Check調査樋材３
        '
        Me.Check調査樋材３.AutoSize = True
        Me.Check調査樋材３.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査樋材３.Location = New System.Drawing.Point(150, 23)
        Me.Check調査樋材３.Name = "Check調査樋材３"
        Me.Check調査樋材３.Size = New System.Drawing.Size(15, 14)
        Me.Check調査樋材３.TabIndex = 29
        Me.Check調査樋材３.UseVisualStyleBackColor = False
        '
        'Check調査樋材２
        '
        Me.Check調査樋材２.AutoSize = True
        Me.Check調査樋材２.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査樋材２.Location = New System.Drawing.Point(78, 23)
        Me.Check調査樋材２.Name = "Check調査樋材２"
        Me.Check調査樋材２.Size = New System.Drawing.Size(48, 16)
        Me.Check調査樋材２.TabIndex = 23
        Me.Check調査樋材２.Text = "鉄板"
        Me.Check調査樋材２.UseVisualStyleBackColor = False
        '
        'Check調査樋材１
        '
        Me.Check調査樋材１.AutoSize = True
        Me.Check調査樋材１.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査樋材１.Location = New System.Drawing.Point(7, 23)
        Me.Check調査樋材１.Name = "Check調査樋材１"
        Me.Check調査樋材１.Size = New System.Drawing.Size(48, 16)
        Me.Check調査樋材１.TabIndex = 22
        Me.Check調査樋材１.Text = "塩ビ"
        Me.Check調査樋材１.UseVisualStyleBackColor = False
        '
        'GroupBox11
        '
        Me.GroupBox11.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox11.Controls.Add(Me.Text調査外壁材)
        Me.GroupBox11.Controls.Add(Me.Check調査外壁材７)
        Me.GroupBox11.Controls.Add(Me.Check調査外壁材６)
        Me.GroupBox11.Controls.Add(Me.Check調査外壁材５)
        Me.GroupBox11.Controls.Add(Me.Check調査外壁材４)
        Me.GroupBox11.Controls.Add(Me.Check調査外壁材３)
        Me.GroupBox11.Controls.Add(Me.Check調査外壁材２)
        Me.GroupBox11.Controls.Add(Me.Check調査外壁材１)
        Me.GroupBox11.ForeColor = System.Drawing.Color.Black
        Me.GroupBox11.Location = New System.Drawing.Point(389, 330)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(377, 90)
        Me.GroupBox11.TabIndex = 8
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "外壁材料"
        '
        'Text調査外壁材
        '
        Me.Text調査外壁材.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text調査外壁材.Location = New System.Drawing.Point(25, 62)
        Me.Text調査外壁材.Name = "Text調査外壁材"
        Me.Text調査外壁材.Size = New System.Drawing.Size(216, 19)
        Me.Text調査外壁材.TabIndex = 40
        Me.Text調査外壁材.Tag = "30"
        '
        'Check調査外壁材７
        '
        Me.Check調査外壁材７.AutoSize = True
        Me.Check調査外壁材７.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査外壁材７.Location = New System.Drawing.Point(6, 64)
        Me.Check調査外壁材７.Name = "Check調査外壁材７"
        Me.Check調査外壁材７.Size = New System.Drawing.Size(15, 14)
        Me.Check調査外壁材７.TabIndex = 28
        Me.Check調査外壁材７.UseVisualStyleBackColor = False
        '
        'Check調査外壁材６
        '
        Me.Check調査外壁材６.AutoSize = True
        Me.Check調査外壁材６.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査外壁材６.Location = New System.Drawing.Point(266, 40)
        Me.Check調査外壁材６.Name = "Check調査外壁材６"
        Me.Check調査外壁材６.Size = New System.Drawing.Size(60, 16)
        Me.Check調査外壁材６.TabIndex = 26
        Me.Check調査外壁材６.Text = "土塗壁"
        Me.Check調査外壁材６.UseVisualStyleBackColor = False
        '
        'Check調査外壁材５
        '
        Me.Check調査外壁材５.AutoSize = True
        Me.Check調査外壁材５.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査外壁材５.Location = New System.Drawing.Point(140, 40)
        Me.Check調査外壁材５.Name = "Check調査外壁材５"
        Me.Check調査外壁材５.Size = New System.Drawing.Size(120, 16)
        Me.Check調査外壁材５.TabIndex = 25
        Me.Check調査外壁材５.Text = "金属サイディング"
        Me.Check調査外壁材５.UseVisualStyleBackColor = False
        '
        'Check調査外壁材４
        '
        Me.Check調査外壁材４.AutoSize = True
        Me.Check調査外壁材４.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査外壁材４.Location = New System.Drawing.Point(6, 40)
        Me.Check調査外壁材４.Name = "Check調査外壁材４"
        Me.Check調査外壁材４.Size = New System.Drawing.Size(132, 16)
        Me.Check調査外壁材４.TabIndex = 24
        Me.Check調査外壁材４.Text = "窯業系サイディング"
        Me.Check調査外壁材４.UseVisualStyleBackColor = False
        '
        'Check調査外壁材３
        '
        Me.Check調査外壁材３.AutoSize = True
        Me.Check調査外壁材３.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査外壁材３.Location = New System.Drawing.Point(266, 18)
        Me.Check調査外壁材３.Name = "Check調査外壁材３"
        Me.Check調査外壁材３.Size = New System.Drawing.Size(96, 16)
        Me.Check調査外壁材３.TabIndex = 23
        Me.Check調査外壁材３.Text = "ラスモルタル"
        Me.Check調査外壁材３.UseVisualStyleBackColor = False
        '
        'Check調査外壁材２
        '
        Me.Check調査外壁材２.AutoSize = True
        Me.Check調査外壁材２.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査外壁材２.Location = New System.Drawing.Point(140, 18)
        Me.Check調査外壁材２.Name = "Check調査外壁材２"
        Me.Check調査外壁材２.Size = New System.Drawing.Size(120, 16)
        Me.Check調査外壁材２.TabIndex = 22
        Me.Check調査外壁材２.Text = "板張り、合板張り"
        Me.Check調査外壁材２.UseVisualStyleBackColor = False
        '
        'Check調査外壁材１
        '
        Me.Check調査外壁材１.AutoSize = True
        Me.Check調査外壁材１.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査外壁材１.Location = New System.Drawing.Point(6, 18)
        Me.Check調査外壁材１.Name = "Check調査外壁材１"
        Me.Check調査外壁材１.Size = New System.Drawing.Size(72, 16)
        Me.Check調査外壁材１.TabIndex = 21
        Me.Check調査外壁材１.Text = "角波鉄板"
        Me.Check調査外壁材１.UseVisualStyleBackColor = False
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox10.Controls.Add(Me.Text調査構造特記)
        Me.GroupBox10.ForeColor = System.Drawing.Color.Black
        Me.GroupBox10.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.GroupBox10.Location = New System.Drawing.Point(6, 371)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(377, 180)
        Me.GroupBox10.TabIndex = 7
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "構造的特記事項"
        '
        'Text調査構造特記
        '
        Me.Text調査構造特記.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text調査構造特記.Location = New System.Drawing.Point(22, 18)
        Me.Text調査構造特記.Multiline = True
        Me.Text調査構造特記.Name = "Text調査構造特記"
        Me.Text調査構造特記.Size = New System.Drawing.Size(333, 152)
        Me.Text調査構造特記.TabIndex = 1
        Me.Text調査構造特記.Tag = "29"
        Me.Text調査構造特記.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "３" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "４" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "５" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "６"
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox9.Controls.Add(Me.Text調査屋根材)
        Me.GroupBox9.Controls.Add(Me.Check調査屋根材５)
        Me.GroupBox9.Controls.Add(Me.Check調査屋根材４)
        Me.GroupBox9.Controls.Add(Me.Check調査屋根材３)
        Me.GroupBox9.Controls.Add(Me.Check調査屋根材２)
        Me.GroupBox9.Controls.Add(Me.Check調査屋根材１)
        Me.GroupBox9.ForeColor = System.Drawing.Color.Black
        Me.GroupBox9.Location = New System.Drawing.Point(389, 255)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(377, 69)
        Me.GroupBox9.TabIndex = 6
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "屋根材料"
        '
        'Text調査屋根材
        '
        Me.Text調査屋根材.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text調査屋根材.Location = New System.Drawing.Point(150, 40)
        Me.Text調査屋根材.Name = "Text調査屋根材"
        Me.Text調査屋根材.Size = New System.Drawing.Size(216, 19)
        Me.Text調査屋根材.TabIndex = 39
        Me.Text調査屋根材.Tag = "28"
        '
        'Check調査屋根材５
        '
        Me.Check調査屋根材５.AutoSize = True
        Me.Check調査屋根材５.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査屋根材５.Location = New System.Drawing.Point(132, 42)
        Me.Check調査屋根材５.Name = "Check調査屋根材５"
        Me.Check調査屋根材５.Size = New System.Drawing.Size(15, 14)
        Me.Check調査屋根材５.TabIndex = 24
        Me.Check調査屋根材５.UseVisualStyleBackColor = False
        '
        'Check調査屋根材４
        '
        Me.Check調査屋根材４.AutoSize = True
        Me.Check調査屋根材４.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査屋根材４.Location = New System.Drawing.Point(6, 40)
        Me.Check調査屋根材４.Name = "Check調査屋根材４"
        Me.Check調査屋根材４.Size = New System.Drawing.Size(78, 16)
        Me.Check調査屋根材４.TabIndex = 23
        Me.Check調査屋根材４.Text = "ｼﾝｸﾞﾙ葺き"
        Me.Check調査屋根材４.UseVisualStyleBackColor = False
        '
        'Check調査屋根材３
        '
        Me.Check調査屋根材３.AutoSize = True
        Me.Check調査屋根材３.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査屋根材３.Location = New System.Drawing.Point(258, 18)
        Me.Check調査屋根材３.Name = "Check調査屋根材３"
        Me.Check調査屋根材３.Size = New System.Drawing.Size(72, 16)
        Me.Check調査屋根材３.TabIndex = 22
        Me.Check調査屋根材３.Text = "鉄板葺き"
        Me.Check調査屋根材３.UseVisualStyleBackColor = False
        '
        'Check調査屋根材２
        '
        Me.Check調査屋根材２.AutoSize = True
        Me.Check調査屋根材２.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査屋根材２.Location = New System.Drawing.Point(132, 18)
        Me.Check調査屋根材２.Name = "Check調査屋根材２"
        Me.Check調査屋根材２.Size = New System.Drawing.Size(84, 16)
        Me.Check調査屋根材２.TabIndex = 21
        Me.Check調査屋根材２.Text = "スレート瓦"
        Me.Check調査屋根材２.UseVisualStyleBackColor = False
        '
        'Check調査屋根材１
        '
        Me.Check調査屋根材１.AutoSize = True
        Me.Check調査屋根材１.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査屋根材１.Location = New System.Drawing.Point(6, 18)
        Me.Check調査屋根材１.Name = "Check調査屋根材１"
        Me.Check調査屋根材１.Size = New System.Drawing.Size(60, 16)
        Me.Check調査屋根材１.TabIndex = 20
        Me.Check調査屋根材１.Text = "瓦葺き"
        Me.Check調査屋根材１.UseVisualStyleBackColor = False
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox8.Controls.Add(Me.Check調査構造４)
        Me.GroupBox8.Controls.Add(Me.Check調査構造３)
        Me.GroupBox8.Controls.Add(Me.Check調査構造２)
        Me.GroupBox8.Controls.Add(Me.Check調査構造１)
        Me.GroupBox8.Controls.Add(Me.Label53)
        Me.GroupBox8.Controls.Add(Me.Label52)
        Me.GroupBox8.Controls.Add(Me.Label51)
        Me.GroupBox8.Controls.Add(Me.Label50)
        Me.GroupBox8.Controls.Add(Me.Text調査階数地下)
        Me.GroupBox8.Controls.Add(Me.Text調査階数地上)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Black
        Me.GroupBox8.Location = New System.Drawing.Point(6, 255)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(377, 110)
        Me.GroupBox8.TabIndex = 5
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "階数・構造"
        '
        'Check調査構造４
        '
        Me.Check調査構造４.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査構造４.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check調査構造４.Location = New System.Drawing.Point(118, 73)
        Me.Check調査構造４.Name = "Check調査構造４"
        Me.Check調査構造４.Size = New System.Drawing.Size(253, 28)
        Me.Check調査構造４.TabIndex = 22
        Me.Check調査構造４.Text = "平面的、断面的に異種構造部分を有するが、木造部分で独立している"
        Me.Check調査構造４.UseVisualStyleBackColor = False
        '
        'Check調査構造３
        '
        Me.Check調査構造３.AutoSize = True
        Me.Check調査構造３.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査構造３.Location = New System.Drawing.Point(118, 53)
        Me.Check調査構造３.Name = "Check調査構造３"
        Me.Check調査構造３.Size = New System.Drawing.Size(192, 16)
        Me.Check調査構造３.TabIndex = 21
        Me.Check調査構造３.Text = "地下室と見なされる車庫を有す"
        Me.Check調査構造３.UseVisualStyleBackColor = False
        '
        'Check調査構造２
        '
        Me.Check調査構造２.AutoSize = True
        Me.Check調査構造２.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査構造２.Location = New System.Drawing.Point(118, 33)
        Me.Check調査構造２.Name = "Check調査構造２"
        Me.Check調査構造２.Size = New System.Drawing.Size(216, 16)
        Me.Check調査構造２.TabIndex = 20
        Me.Check調査構造２.Text = "一部ＲＣ、ブロック造（浴室のみ）"
        Me.Check調査構造２.UseVisualStyleBackColor = False
        '
        'Check調査構造１
        '
        Me.Check調査構造１.AutoSize = True
        Me.Check調査構造１.BackColor = System.Drawing.SystemColors.Control
        Me.Check調査構造１.Location = New System.Drawing.Point(118, 13)
        Me.Check調査構造１.Name = "Check調査構造１"
        Me.Check調査構造１.Size = New System.Drawing.Size(120, 16)
        Me.Check調査構造１.TabIndex = 19
        Me.Check調査構造１.Text = "木造在来軸組工法"
        Me.Check調査構造１.UseVisualStyleBackColor = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.SystemColors.Control
        Me.Label53.Location = New System.Drawing.Point(83, 53)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(17, 12)
        Me.Label53.TabIndex = 18
        Me.Label53.Text = "階"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.SystemColors.Control
        Me.Label52.Location = New System.Drawing.Point(83, 33)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(17, 12)
        Me.Label52.TabIndex = 17
        Me.Label52.Text = "階"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.SystemColors.Control
        Me.Label51.Location = New System.Drawing.Point(11, 53)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(29, 12)
        Me.Label51.TabIndex = 16
        Me.Label51.Text = "地下"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.SystemColors.Control
        Me.Label50.Location = New System.Drawing.Point(11, 33)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(29, 12)
        Me.Label50.TabIndex = 15
        Me.Label50.Text = "地上"
        '
        'Text調査階数地下
        '
        Me.Text調査階数地下.Location = New System.Drawing.Point(46, 50)
        Me.Text調査階数地下.Name = "Text調査階数地下"
        Me.Text調査階数地下.Size = New System.Drawing.Size(35, 19)
        Me.Text調査階数地下.TabIndex = 14
        Me.Text調査階数地下.Tag = "27"
        '
        'Text調査階数地上
        '
        Me.Text調査階数地上.Location = New System.Drawing.Point(46, 30)
        Me.Text調査階数地上.Name = "Text調査階数地上"
        Me.Text調査階数地上.Size = New System.Drawing.Size(35, 19)
        Me.Text調査階数地上.TabIndex = 13
        Me.Text調査階数地上.Tag = "26"
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox7.Controls.Add(Me.Label49)
        Me.GroupBox7.Controls.Add(Me.Label48)
        Me.GroupBox7.Controls.Add(Me.Label47)
        Me.GroupBox7.Controls.Add(Me.Label46)
        Me.GroupBox7.Controls.Add(Me.Text調査柱径)
        Me.GroupBox7.Controls.Add(Me.Text調査柱スパン)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Black
        Me.GroupBox7.Location = New System.Drawing.Point(389, 184)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(377, 65)
        Me.GroupBox7.TabIndex = 4
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "柱半間スパン・柱小径"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.SystemColors.Control
        Me.Label49.Location = New System.Drawing.Point(300, 30)
        Me.Label49.Name = "Label49"
    End Sub
End Class
