Partial Class maincad
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart19()
        '
        'Label支持１層面4
        '
        Me.Label支持１層面4.Text = "床"
        Me.Label支持１層面4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label支持２層面4
        '
        Me.Label支持２層面4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label支持２層面4.Location = New System.Drawing.Point(261, 45)
        Me.Label支持２層面4.Name = "Label支持２層面4"
        Me.Label支持２層面4.Size = New System.Drawing.Size(55, 12)
        Me.Label支持２層面4.TabIndex = 95
        Me.Label支持２層面4.Text = "床"
        Me.Label支持２層面4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label支持３層面4
        '
        Me.Label支持３層面4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label支持３層面4.Location = New System.Drawing.Point(261, 30)
        Me.Label支持３層面4.Name = "Label支持３層面4"
        Me.Label支持３層面4.Size = New System.Drawing.Size(55, 12)
        Me.Label支持３層面4.TabIndex = 94
        Me.Label支持３層面4.Text = "床"
        Me.Label支持３層面4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label支持１階面3
        '
        Me.Label支持１階面3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label支持１階面3.Location = New System.Drawing.Point(200, 75)
        Me.Label支持１階面3.Name = "Label支持１階面3"
        Me.Label支持１階面3.Size = New System.Drawing.Size(55, 12)
        Me.Label支持１階面3.TabIndex = 93
        Me.Label支持１階面3.Text = "床"
        Me.Label支持１階面3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label支持１層面3
        '
        Me.Label支持１層面3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label支持１層面3.Location = New System.Drawing.Point(200, 60)
        Me.Label支持１層面3.Name = "Label支持１層面3"
        Me.Label支持１層面3.Size = New System.Drawing.Size(55, 12)
        Me.Label支持１層面3.TabIndex = 92
        Me.Label支持１層面3.Text = "床"
        Me.Label支持１層面3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label支持２層面3
        '
        Me.Label支持２層面3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label支持２層面3.Location = New System.Drawing.Point(200, 45)
        Me.Label支持２層面3.Name = "Label支持２層面3"
        Me.Label支持２層面3.Size = New System.Drawing.Size(55, 12)
        Me.Label支持２層面3.TabIndex = 91
        Me.Label支持２層面3.Text = "床"
        Me.Label支持２層面3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label支持３層面3
        '
        Me.Label支持３層面3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label支持３層面3.Location = New System.Drawing.Point(200, 30)
        Me.Label支持３層面3.Name = "Label支持３層面3"
        Me.Label支持３層面3.Size = New System.Drawing.Size(55, 12)
        Me.Label支持３層面3.TabIndex = 90
        Me.Label支持３層面3.Text = "床"
        Me.Label支持３層面3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label支持１階面2
        '
        Me.Label支持１階面2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label支持１階面2.Location = New System.Drawing.Point(139, 75)
        Me.Label支持１階面2.Name = "Label支持１階面2"
        Me.Label支持１階面2.Size = New System.Drawing.Size(55, 12)
        Me.Label支持１階面2.TabIndex = 89
        Me.Label支持１階面2.Text = "床"
        Me.Label支持１階面2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label支持１層面2
        '
        Me.Label支持１層面2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label支持１層面2.Location = New System.Drawing.Point(139, 60)
        Me.Label支持１層面2.Name = "Label支持１層面2"
        Me.Label支持１層面2.Size = New System.Drawing.Size(55, 12)
        Me.Label支持１層面2.TabIndex = 88
        Me.Label支持１層面2.Text = "床"
        Me.Label支持１層面2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label支持２層面2
        '
        Me.Label支持２層面2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label支持２層面2.Location = New System.Drawing.Point(139, 45)
        Me.Label支持２層面2.Name = "Label支持２層面2"
        Me.Label支持２層面2.Size = New System.Drawing.Size(55, 12)
        Me.Label支持２層面2.TabIndex = 87
        Me.Label支持２層面2.Text = "床"
        Me.Label支持２層面2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label支持３層面2
        '
        Me.Label支持３層面2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label支持３層面2.Location = New System.Drawing.Point(139, 30)
        Me.Label支持３層面2.Name = "Label支持３層面2"
        Me.Label支持３層面2.Size = New System.Drawing.Size(55, 12)
        Me.Label支持３層面2.TabIndex = 86
        Me.Label支持３層面2.Text = "床"
        Me.Label支持３層面2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label支持１階面1
        '
        Me.Label支持１階面1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label支持１階面1.Location = New System.Drawing.Point(78, 75)
        Me.Label支持１階面1.Name = "Label支持１階面1"
        Me.Label支持１階面1.Size = New System.Drawing.Size(55, 12)
        Me.Label支持１階面1.TabIndex = 85
        Me.Label支持１階面1.Text = "床"
        Me.Label支持１階面1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label支持１層面1
        '
        Me.Label支持１層面1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label支持１層面1.Location = New System.Drawing.Point(78, 60)
        Me.Label支持１層面1.Name = "Label支持１層面1"
        Me.Label支持１層面1.Size = New System.Drawing.Size(55, 12)
        Me.Label支持１層面1.TabIndex = 84
        Me.Label支持１層面1.Text = "床"
        Me.Label支持１層面1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label支持２層面1
        '
        Me.Label支持２層面1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label支持２層面1.Location = New System.Drawing.Point(78, 45)
        Me.Label支持２層面1.Name = "Label支持２層面1"
        Me.Label支持２層面1.Size = New System.Drawing.Size(55, 12)
        Me.Label支持２層面1.TabIndex = 83
        Me.Label支持２層面1.Text = "床"
        Me.Label支持２層面1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label支持３層面1
        '
        Me.Label支持３層面1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label支持３層面1.Location = New System.Drawing.Point(78, 30)
        Me.Label支持３層面1.Name = "Label支持３層面1"
        Me.Label支持３層面1.Size = New System.Drawing.Size(55, 12)
        Me.Label支持３層面1.TabIndex = 82
        Me.Label支持３層面1.Text = "床"
        Me.Label支持３層面1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label95
        '
        Me.Label95.BackColor = System.Drawing.Color.White
        Me.Label95.Location = New System.Drawing.Point(261, 15)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(55, 12)
        Me.Label95.TabIndex = 81
        Me.Label95.Text = "小屋物置"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label94
        '
        Me.Label94.BackColor = System.Drawing.Color.White
        Me.Label94.Location = New System.Drawing.Point(200, 15)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(55, 12)
        Me.Label94.TabIndex = 80
        Me.Label94.Text = "ﾊﾞﾙｺﾆｰ"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label93
        '
        Me.Label93.BackColor = System.Drawing.Color.White
        Me.Label93.Location = New System.Drawing.Point(78, 15)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(55, 12)
        Me.Label93.TabIndex = 79
        Me.Label93.Text = "床"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label92
        '
        Me.Label92.BackColor = System.Drawing.Color.White
        Me.Label92.Location = New System.Drawing.Point(139, 15)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(55, 12)
        Me.Label92.TabIndex = 78
        Me.Label92.Text = "屋根"
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.BackColor = System.Drawing.SystemColors.Control
        Me.Label91.Location = New System.Drawing.Point(31, 75)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(41, 12)
        Me.Label91.TabIndex = 77
        Me.Label91.Text = "１階床"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Location = New System.Drawing.Point(31, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 76
        Me.Label5.Text = "１　層"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Location = New System.Drawing.Point(31, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 75
        Me.Label4.Text = "２　層"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Location = New System.Drawing.Point(31, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 74
        Me.Label3.Text = "３　層"
        '
        'Label算定方法５
        '
        Me.Label算定方法５.AutoSize = True
        Me.Label算定方法５.BackColor = System.Drawing.SystemColors.Control
        Me.Label算定方法５.Location = New System.Drawing.Point(45, 463)
        Me.Label算定方法５.Name = "Label算定方法５"
        Me.Label算定方法５.Size = New System.Drawing.Size(101, 12)
        Me.Label算定方法５.TabIndex = 77
        Me.Label算定方法５.Text = "考慮無置換床面積"
        '
        'Label算定方法４
        '
        Me.Label算定方法４.AutoSize = True
        Me.Label算定方法４.BackColor = System.Drawing.SystemColors.Control
        Me.Label算定方法４.Location = New System.Drawing.Point(45, 446)
        Me.Label算定方法４.Name = "Label算定方法４"
        Me.Label算定方法４.Size = New System.Drawing.Size(101, 12)
        Me.Label算定方法４.TabIndex = 76
        Me.Label算定方法４.Text = "考慮無置換床面積"
        '
        'Label算定方法３
        '
        Me.Label算定方法３.AutoSize = True
        Me.Label算定方法３.BackColor = System.Drawing.SystemColors.Control
        Me.Label算定方法３.Location = New System.Drawing.Point(45, 429)
        Me.Label算定方法３.Name = "Label算定方法３"
        Me.Label算定方法３.Size = New System.Drawing.Size(101, 12)
        Me.Label算定方法３.TabIndex = 75
        Me.Label算定方法３.Text = "考慮無置換床面積"
        '
        'Label算定方法２
        '
        Me.Label算定方法２.AutoSize = True
        Me.Label算定方法２.BackColor = System.Drawing.SystemColors.Control
        Me.Label算定方法２.Location = New System.Drawing.Point(45, 412)
        Me.Label算定方法２.Name = "Label算定方法２"
        Me.Label算定方法２.Size = New System.Drawing.Size(101, 12)
        Me.Label算定方法２.TabIndex = 74
        Me.Label算定方法２.Text = "考慮無置換床面積"
        '
        'Label算定方法１
        '
        Me.Label算定方法１.AutoSize = True
        Me.Label算定方法１.BackColor = System.Drawing.SystemColors.Control
        Me.Label算定方法１.Location = New System.Drawing.Point(45, 395)
        Me.Label算定方法１.Name = "Label算定方法１"
        Me.Label算定方法１.Size = New System.Drawing.Size(101, 12)
        Me.Label算定方法１.TabIndex = 73
        Me.Label算定方法１.Text = "考慮無置換床面積"
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.BackColor = System.Drawing.SystemColors.Control
        Me.Label120.Location = New System.Drawing.Point(546, 40)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(65, 12)
        Me.Label120.TabIndex = 69
        Me.Label120.Text = "３　階　㎡"
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.BackColor = System.Drawing.SystemColors.Control
        Me.Label119.Location = New System.Drawing.Point(351, 40)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(65, 12)
        Me.Label119.TabIndex = 68
        Me.Label119.Text = "２　階　㎡"
        '
        'LabelＤＦ３階申請床
        '
        Me.LabelＤＦ３階申請床.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ３階申請床.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ３階申請床.Location = New System.Drawing.Point(624, 301)
        Me.LabelＤＦ３階申請床.Name = "LabelＤＦ３階申請床"
        Me.LabelＤＦ３階申請床.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ３階申請床.TabIndex = 67
        Me.LabelＤＦ３階申請床.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label117
        '
        Me.Label117.BackColor = System.Drawing.SystemColors.Control
        Me.Label117.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label117.Location = New System.Drawing.Point(624, 271)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(84, 19)
        Me.Label117.TabIndex = 66
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ３階考無床
        '
        Me.LabelＤＦ３階考無床.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ３階考無床.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ３階考無床.Location = New System.Drawing.Point(624, 241)
        Me.LabelＤＦ３階考無床.Name = "LabelＤＦ３階考無床"
        Me.LabelＤＦ３階考無床.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ３階考無床.TabIndex = 65
        Me.LabelＤＦ３階考無床.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ３階吹抜
        '
        Me.LabelＤＦ３階吹抜.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ３階吹抜.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ３階吹抜.Location = New System.Drawing.Point(624, 211)
        Me.LabelＤＦ３階吹抜.Name = "LabelＤＦ３階吹抜"
        Me.LabelＤＦ３階吹抜.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ３階吹抜.TabIndex = 64
        Me.LabelＤＦ３階吹抜.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label114
        '
        Me.Label114.BackColor = System.Drawing.SystemColors.Control
        Me.Label114.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label114.Location = New System.Drawing.Point(624, 181)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(84, 19)
        Me.Label114.TabIndex = 63
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label113
        '
        Me.Label113.BackColor = System.Drawing.SystemColors.Control
        Me.Label113.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label113.Location = New System.Drawing.Point(624, 151)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(84, 19)
        Me.Label113.TabIndex = 62
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label112
        '
        Me.Label112.BackColor = System.Drawing.SystemColors.Control
        Me.Label112.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label112.Location = New System.Drawing.Point(624, 121)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(84, 19)
        Me.Label112.TabIndex = 61
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ３階小屋裏
        '
        Me.LabelＤＦ３階小屋裏.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ３階小屋裏.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ３階小屋裏.Location = New System.Drawing.Point(624, 91)
        Me.LabelＤＦ３階小屋裏.Name = "LabelＤＦ３階小屋裏"
        Me.LabelＤＦ３階小屋裏.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ３階小屋裏.TabIndex = 60
        Me.LabelＤＦ３階小屋裏.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ３階床面積
        '
        Me.LabelＤＦ３階床面積.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ３階床面積.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ３階床面積.Location = New System.Drawing.Point(624, 61)
        Me.LabelＤＦ３階床面積.Name = "LabelＤＦ３階床面積"
        Me.LabelＤＦ３階床面積.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ３階床面積.TabIndex = 59
        Me.LabelＤＦ３階床面積.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label３階申請床
        '
        Me.Label３階申請床.BackColor = System.Drawing.SystemColors.Control
        Me.Label３階申請床.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label３階申請床.Location = New System.Drawing.Point(546, 301)
        Me.Label３階申請床.Name = "Label３階申請床"
        Me.Label３階申請床.Size = New System.Drawing.Size(57, 19)
        Me.Label３階申請床.TabIndex = 58
        Me.Label３階申請床.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label108
        '
        Me.Label108.BackColor = System.Drawing.SystemColors.Control
        Me.Label108.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label108.Location = New System.Drawing.Point(546, 271)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(57, 19)
        Me.Label108.TabIndex = 57
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label107
        '
        Me.Label107.BackColor = System.Drawing.SystemColors.Control
        Me.Label107.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label107.Location = New System.Drawing.Point(546, 181)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(57, 19)
        Me.Label107.TabIndex = 56
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label106
        '
        Me.Label106.BackColor = System.Drawing.SystemColors.Control
        Me.Label106.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label106.Location = New System.Drawing.Point(546, 151)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(57, 19)
        Me.Label106.TabIndex = 55
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label105
        '
        Me.Label105.BackColor = System.Drawing.SystemColors.Control
        Me.Label105.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label105.Location = New System.Drawing.Point(546, 121)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(57, 19)
        Me.Label105.TabIndex = 54
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Numeric３階考無床
        '
        Me.Numeric３階考無床.DecimalPlaces = 2
        Me.Numeric３階考無床.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric３階考無床.Location = New System.Drawing.Point(546, 241)
        Me.Numeric３階考無床.Name = "Numeric３階考無床"
        Me.Numeric３階考無床.ReadOnly = True
        Me.Numeric３階考無床.Size = New System.Drawing.Size(70, 19)
        Me.Numeric３階考無床.TabIndex = 53
        Me.Numeric３階考無床.Tag = "16"
        Me.Numeric３階考無床.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric３階吹抜
        '
        Me.Numeric３階吹抜.DecimalPlaces = 2
        Me.Numeric３階吹抜.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric３階吹抜.Location = New System.Drawing.Point(546, 211)
        Me.Numeric３階吹抜.Name = "Numeric３階吹抜"
        Me.Numeric３階吹抜.ReadOnly = True
        Me.Numeric３階吹抜.Size = New System.Drawing.Size(70, 19)
        Me.Numeric３階吹抜.TabIndex = 52
        Me.Numeric３階吹抜.Tag = "15"
        Me.Numeric３階吹抜.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric３階小屋裏
        '
        Me.Numeric３階小屋裏.DecimalPlaces = 2
        Me.Numeric３階小屋裏.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric３階小屋裏.Location = New System.Drawing.Point(546, 91)
        Me.Numeric３階小屋裏.Name = "Numeric３階小屋裏"
        Me.Numeric３階小屋裏.ReadOnly = True
        Me.Numeric３階小屋裏.Size = New System.Drawing.Size(70, 19)
        Me.Numeric３階小屋裏.TabIndex = 51
        Me.Numeric３階小屋裏.Tag = "14"
        Me.Numeric３階小屋裏.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric３階床面積
        '
        Me.Numeric３階床面積.DecimalPlaces = 2
        Me.Numeric３階床面積.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric３階床面積.Location = New System.Drawing.Point(546, 61)
        Me.Numeric３階床面積.Name = "Numeric３階床面積"
        Me.Numeric３階床面積.ReadOnly = True
        Me.Numeric３階床面積.Size = New System.Drawing.Size(70, 19)
        Me.Numeric３階床面積.TabIndex = 50
        Me.Numeric３階床面積.Tag = "13"
        Me.Numeric３階床面積.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelＤＦ２階申請床
        '
        Me.LabelＤＦ２階申請床.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ２階申請床.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ２階申請床.Location = New System.Drawing.Point(429, 301)
        Me.LabelＤＦ２階申請床.Name = "LabelＤＦ２階申請床"
        Me.LabelＤＦ２階申請床.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ２階申請床.TabIndex = 49
        Me.LabelＤＦ２階申請床.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ２階考無置換床
        '
        Me.LabelＤＦ２階考無置換床.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ２階考無置換床.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ２階考無置換床.Location = New System.Drawing.Point(429, 271)
        Me.LabelＤＦ２階考無置換床.Name = "LabelＤＦ２階考無置換床"
        Me.LabelＤＦ２階考無置換床.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ２階考無置換床.TabIndex = 48
        Me.LabelＤＦ２階考無置換床.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ２階考無床
        '
        Me.LabelＤＦ２階考無床.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ２階考無床.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ２階考無床.Location = New System.Drawing.Point(429, 241)
        Me.LabelＤＦ２階考無床.Name = "LabelＤＦ２階考無床"
        Me.LabelＤＦ２階考無床.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ２階考無床.TabIndex = 47
        Me.LabelＤＦ２階考無床.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ２階吹抜
        '
        Me.LabelＤＦ２階吹抜.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ２階吹抜.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ２階吹抜.Location = New System.Drawing.Point(429, 211)
        Me.LabelＤＦ２階吹抜.Name = "LabelＤＦ２階吹抜"
        Me.LabelＤＦ２階吹抜.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ２階吹抜.TabIndex = 46
        Me.LabelＤＦ２階吹抜.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label96
        '
        Me.Label96.BackColor = System.Drawing.SystemColors.Control
        Me.Label96.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label96.Location = New System.Drawing.Point(429, 181)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(84, 19)
        Me.Label96.TabIndex = 45
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ２階ＯＨ
        '
        Me.LabelＤＦ２階ＯＨ.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ２階ＯＨ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ２階ＯＨ.Location = New System.Drawing.Point(429, 151)
        Me.LabelＤＦ２階ＯＨ.Name = "LabelＤＦ２階ＯＨ"
        Me.LabelＤＦ２階ＯＨ.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ２階ＯＨ.TabIndex = 44
        Me.LabelＤＦ２階ＯＨ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ２階ＢＡＬ
        '
        Me.LabelＤＦ２階ＢＡＬ.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ２階ＢＡＬ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ２階ＢＡＬ.Location = New System.Drawing.Point(429, 121)
        Me.LabelＤＦ２階ＢＡＬ.Name = "LabelＤＦ２階ＢＡＬ"
        Me.LabelＤＦ２階ＢＡＬ.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ２階ＢＡＬ.TabIndex = 43
        Me.LabelＤＦ２階ＢＡＬ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ２階小屋裏
        '
        Me.LabelＤＦ２階小屋裏.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ２階小屋裏.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ２階小屋裏.Location = New System.Drawing.Point(429, 91)
        Me.LabelＤＦ２階小屋裏.Name = "LabelＤＦ２階小屋裏"
        Me.LabelＤＦ２階小屋裏.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ２階小屋裏.TabIndex = 42
        Me.LabelＤＦ２階小屋裏.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ２階床面積
        '
        Me.LabelＤＦ２階床面積.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ２階床面積.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ２階床面積.Location = New System.Drawing.Point(429, 61)
        Me.LabelＤＦ２階床面積.Name = "LabelＤＦ２階床面積"
        Me.LabelＤＦ２階床面積.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ２階床面積.TabIndex = 41
        Me.LabelＤＦ２階床面積.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label２階申請床
        '
        Me.Label２階申請床.BackColor = System.Drawing.SystemColors.Control
        Me.Label２階申請床.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label２階申請床.Location = New System.Drawing.Point(351, 301)
        Me.Label２階申請床.Name = "Label２階申請床"
        Me.Label２階申請床.Size = New System.Drawing.Size(57, 19)
        Me.Label２階申請床.TabIndex = 40
        Me.Label２階申請床.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label90
        '
        Me.Label90.BackColor = System.Drawing.SystemColors.Control
        Me.Label90.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label90.Location = New System.Drawing.Point(351, 181)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(57, 19)
        Me.Label90.TabIndex = 39
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Numeric２階考無置換床
        '
        Me.Numeric２階考無置換床.DecimalPlaces = 2
        Me.Numeric２階考無置換床.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric２階考無置換床.Location = New System.Drawing.Point(351, 271)
        Me.Numeric２階考無置換床.Name = "Numeric２階考無置換床"
        Me.Numeric２階考無置換床.ReadOnly = True
        Me.Numeric２階考無置換床.Size = New System.Drawing.Size(70, 19)
        Me.Numeric２階考無置換床.TabIndex = 38
        Me.Numeric２階考無置換床.Tag = "12"
        Me.Numeric２階考無置換床.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric２階考無床
        '
        Me.Numeric２階考無床.DecimalPlaces = 2
        Me.Numeric２階考無床.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric２階考無床.Location = New System.Drawing.Point(351, 241)
        Me.Numeric２階考無床.Name = "Numeric２階考無床"
        Me.Numeric２階考無床.ReadOnly = True
        Me.Numeric２階考無床.Size = New System.Drawing.Size(70, 19)
        Me.Numeric２階考無床.TabIndex = 37
        Me.Numeric２階考無床.Tag = "11"
        Me.Numeric２階考無床.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric２階吹抜
        '
        Me.Numeric２階吹抜.DecimalPlaces = 2
        Me.Numeric２階吹抜.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric２階吹抜.Location = New System.Drawing.Point(351, 211)
        Me.Numeric２階吹抜.Name = "Numeric２階吹抜"
        Me.Numeric２階吹抜.ReadOnly = True
        Me.Numeric２階吹抜.Size = New System.Drawing.Size(70, 19)
        Me.Numeric２階吹抜.TabIndex = 36
        Me.Numeric２階吹抜.Tag = "10"
        Me.Numeric２階吹抜.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric２階ＯＨ
        '
        Me.Numeric２階ＯＨ.DecimalPlaces = 2
        Me.Numeric２階ＯＨ.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric２階ＯＨ.Location = New System.Drawing.Point(351, 151)
        Me.Numeric２階ＯＨ.Name = "Numeric２階ＯＨ"
        Me.Numeric２階ＯＨ.ReadOnly = True
        Me.Numeric２階ＯＨ.Size = New System.Drawing.Size(70, 19)
        Me.Numeric２階ＯＨ.TabIndex = 35
        Me.Numeric２階ＯＨ.Tag = "9"
        Me.Numeric２階ＯＨ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric２階ＢＡＬ
        '
        Me.Numeric２階ＢＡＬ.DecimalPlaces = 2
        Me.Numeric２階ＢＡＬ.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric２階ＢＡＬ.Location = New System.Drawing.Point(351, 121)
        Me.Numeric２階ＢＡＬ.Name = "Numeric２階ＢＡＬ"
        Me.Numeric２階ＢＡＬ.ReadOnly = True
        Me.Numeric２階ＢＡＬ.Size = New System.Drawing.Size(70, 19)
        Me.Numeric２階ＢＡＬ.TabIndex = 34
        Me.Numeric２階ＢＡＬ.Tag = "8"
        Me.Numeric２階ＢＡＬ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric２階小屋裏
        '
        Me.Numeric２階小屋裏.DecimalPlaces = 2
        Me.Numeric２階小屋裏.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric２階小屋裏.Location = New System.Drawing.Point(351, 91)
        Me.Numeric２階小屋裏.Name = "Numeric２階小屋裏"
        Me.Numeric２階小屋裏.ReadOnly = True
        Me.Numeric２階小屋裏.Size = New System.Drawing.Size(70, 19)
        Me.Numeric２階小屋裏.TabIndex = 33
        Me.Numeric２階小屋裏.Tag = "7"
        Me.Numeric２階小屋裏.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric２階床面積
        '
        Me.Numeric２階床面積.BackColor = System.Drawing.SystemColors.Control
        Me.Numeric２階床面積.DecimalPlaces = 2
        Me.Numeric２階床面積.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric２階床面積.Location = New System.Drawing.Point(351, 61)
        Me.Numeric２階床面積.Name = "Numeric２階床面積"
        Me.Numeric２階床面積.ReadOnly = True
        Me.Numeric２階床面積.Size = New System.Drawing.Size(70, 19)
        Me.Numeric２階床面積.TabIndex = 32
        Me.Numeric２階床面積.Tag = "6"
        Me.Numeric２階床面積.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelＤＦ１階申請床
        '
        Me.LabelＤＦ１階申請床.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ１階申請床.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ１階申請床.Location = New System.Drawing.Point(234, 301)
        Me.LabelＤＦ１階申請床.Name = "LabelＤＦ１階申請床"
        Me.LabelＤＦ１階申請床.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ１階申請床.TabIndex = 31
        Me.LabelＤＦ１階申請床.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ１階考無置換床
        '
        Me.LabelＤＦ１階考無置換床.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ１階考無置換床.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ１階考無置換床.Location = New System.Drawing.Point(234, 271)
        Me.LabelＤＦ１階考無置換床.Name = "LabelＤＦ１階考無置換床"
        Me.LabelＤＦ１階考無置換床.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ１階考無置換床.TabIndex = 30
        Me.LabelＤＦ１階考無置換床.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label87
        '
        Me.Label87.BackColor = System.Drawing.SystemColors.Control
        Me.Label87.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label87.Location = New System.Drawing.Point(234, 241)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(84, 19)
        Me.Label87.TabIndex = 29
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label86
        '
        Me.Label86.BackColor = System.Drawing.SystemColors.Control
        Me.Label86.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label86.Location = New System.Drawing.Point(234, 211)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(84, 19)
        Me.Label86.TabIndex = 28
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ１階ポーチ
        '
        Me.LabelＤＦ１階ポーチ.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ１階ポーチ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ１階ポーチ.Location = New System.Drawing.Point(234, 181)
        Me.LabelＤＦ１階ポーチ.Name = "LabelＤＦ１階ポーチ"
        Me.LabelＤＦ１階ポーチ.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ１階ポーチ.TabIndex = 27
        Me.LabelＤＦ１階ポーチ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.BackColor = System.Drawing.SystemColors.Control
        Me.Label84.Location = New System.Drawing.Point(45, 271)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(101, 12)
        Me.Label84.TabIndex = 26
        Me.Label84.Text = "考慮無置換床面積"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.BackColor = System.Drawing.SystemColors.Control
        Me.Label83.Location = New System.Drawing.Point(156, 40)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(65, 12)
        Me.Label83.TabIndex = 25
        Me.Label83.Text = "１　階　㎡"
        '
        'Label１階申請床
        '
        Me.Label１階申請床.BackColor = System.Drawing.SystemColors.Control
        Me.Label１階申請床.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label１階申請床.Location = New System.Drawing.Point(156, 301)
        Me.Label１階申請床.Name = "Label１階申請床"
        Me.Label１階申請床.Size = New System.Drawing.Size(57, 19)
        Me.Label１階申請床.TabIndex = 24
        Me.Label１階申請床.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label81
        '
        Me.Label81.BackColor = System.Drawing.SystemColors.Control
        Me.Label81.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label81.Location = New System.Drawing.Point(156, 241)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(57, 19)
        Me.Label81.TabIndex = 23
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.SystemColors.Control
        Me.Label80.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label80.Location = New System.Drawing.Point(156, 211)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(57, 19)
        Me.Label80.TabIndex = 22
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ１階ＢＡＬ
        '
        Me.LabelＤＦ１階ＢＡＬ.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ１階ＢＡＬ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ１階ＢＡＬ.Location = New System.Drawing.Point(234, 121)
        Me.LabelＤＦ１階ＢＡＬ.Name = "LabelＤＦ１階ＢＡＬ"
        Me.LabelＤＦ１階ＢＡＬ.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ１階ＢＡＬ.TabIndex = 21
        Me.LabelＤＦ１階ＢＡＬ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ１階ＯＨ
        '
        Me.LabelＤＦ１階ＯＨ.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ１階ＯＨ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ１階ＯＨ.Location = New System.Drawing.Point(234, 151)
        Me.LabelＤＦ１階ＯＨ.Name = "LabelＤＦ１階ＯＨ"
        Me.LabelＤＦ１階ＯＨ.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ１階ＯＨ.TabIndex = 20
        Me.LabelＤＦ１階ＯＨ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ１階小屋裏
        '
        Me.LabelＤＦ１階小屋裏.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ１階小屋裏.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ１階小屋裏.Location = New System.Drawing.Point(234, 91)
        Me.LabelＤＦ１階小屋裏.Name = "LabelＤＦ１階小屋裏"
        Me.LabelＤＦ１階小屋裏.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ１階小屋裏.TabIndex = 19
        Me.LabelＤＦ１階小屋裏.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label76
        '
        Me.Label76.BackColor = System.Drawing.Color.White
        Me.Label76.Location = New System.Drawing.Point(45, 374)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(90, 16)
        Me.Label76.TabIndex = 18
        Me.Label76.Text = "算定方法"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label75
        '
        Me.Label75.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label75.Location = New System.Drawing.Point(45, 301)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(90, 16)
        Me.Label75.TabIndex = 17
        Me.Label75.Text = "診断床面積"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.SystemColors.Control
        Me.Label74.Location = New System.Drawing.Point(45, 284)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(101, 12)
        Me.Label74.TabIndex = 16
        Me.Label74.Text = "(吹抜等の開口部)"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.SystemColors.Control
        Me.Label73.Location = New System.Drawing.Point(58, 242)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(77, 12)
        Me.Label73.TabIndex = 15
        Me.Label73.Text = "考慮無床面積"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.BackColor = System.Drawing.SystemColors.Control
        Me.Label72.Location = New System.Drawing.Point(76, 212)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(29, 12)
        Me.Label72.TabIndex = 14
        Me.Label72.Text = "吹抜"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.BackColor = System.Drawing.SystemColors.Control
        Me.Label71.Location = New System.Drawing.Point(73, 182)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(41, 12)
        Me.Label71.TabIndex = 13
        Me.Label71.Text = "ポーチ"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.SystemColors.Control
        Me.Label70.Location = New System.Drawing.Point(52, 152)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(83, 12)
        Me.Label70.TabIndex = 12
        Me.Label70.Text = "OH(ｵｰﾊﾞｰﾊﾝｸﾞ)"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.SystemColors.Control
        Me.Label69.Location = New System.Drawing.Point(58, 122)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(71, 12)
        Me.Label69.TabIndex = 11
        Me.Label69.Text = "Bal(ﾊﾞﾙｺﾆｰ)"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.SystemColors.Control
        Me.Label68.Location = New System.Drawing.Point(58, 92)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(65, 12)
        Me.Label68.TabIndex = 10
        Me.Label68.Text = "小屋裏物置"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.Color.Cyan
        Me.Label67.Location = New System.Drawing.Point(38, 62)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(113, 12)
        Me.Label67.TabIndex = 9
        Me.Label67.Text = "必要耐力用用床面積"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelＤＦ１階床面積
        '
        Me.LabelＤＦ１階床面積.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ１階床面積.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ１階床面積.Location = New System.Drawing.Point(234, 61)
        Me.LabelＤＦ１階床面積.Name = "LabelＤＦ１階床面積"
        Me.LabelＤＦ１階床面積.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ１階床面積.TabIndex = 8
        Me.LabelＤＦ１階床面積.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Numeric１階考無置換床
        '
        Me.Numeric１階考無置換床.DecimalPlaces = 2
        Me.Numeric１階考無置換床.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric１階考無置換床.Location = New System.Drawing.Point(156, 271)
        Me.Numeric１階考無置換床.Name = "Numeric１階考無置換床"
        Me.Numeric１階考無置換床.ReadOnly = True
        Me.Numeric１階考無置換床.Size = New System.Drawing.Size(70, 19)
        Me.Numeric１階考無置換床.TabIndex = 7
        Me.Numeric１階考無置換床.Tag = "5"
        Me.Numeric１階考無置換床.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric１階ポーチ
        '
        Me.Numeric１階ポーチ.DecimalPlaces = 2
        Me.Numeric１階ポーチ.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric１階ポーチ.Location = New System.Drawing.Point(156, 181)
        Me.Numeric１階ポーチ.Name = "Numeric１階ポーチ"
        Me.Numeric１階ポーチ.ReadOnly = True
        Me.Numeric１階ポーチ.Size = New System.Drawing.Size(70, 19)
        Me.Numeric１階ポーチ.TabIndex = 6
        Me.Numeric１階ポーチ.Tag = "4"
        Me.Numeric１階ポーチ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric１階ＯＨ
        '
        Me.Numeric１階ＯＨ.DecimalPlaces = 2
        Me.Numeric１階ＯＨ.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric１階ＯＨ.Location = New System.Drawing.Point(156, 151)
        Me.Numeric１階ＯＨ.Name = "Numeric１階ＯＨ"
        Me.Numeric１階ＯＨ.ReadOnly = True
        Me.Numeric１階ＯＨ.Size = New System.Drawing.Size(70, 19)
        Me.Numeric１階ＯＨ.TabIndex = 5
        Me.Numeric１階ＯＨ.Tag = "3"
        Me.Numeric１階ＯＨ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric１階ＢＡＬ
        '
        Me.Numeric１階ＢＡＬ.DecimalPlaces = 2
        Me.Numeric１階ＢＡＬ.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric１階ＢＡＬ.Location = New System.Drawing.Point(156, 121)
        Me.Numeric１階ＢＡＬ.Name = "Numeric１階ＢＡＬ"
        Me.Numeric１階ＢＡＬ.ReadOnly = True
        Me.Numeric１階ＢＡＬ.Size = New System.Drawing.Size(70, 19)
        Me.Numeric１階ＢＡＬ.TabIndex = 4
        Me.Numeric１階ＢＡＬ.Tag = "2"
        Me.Numeric１階ＢＡＬ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric１階小屋裏
        '
        Me.Numeric１階小屋裏.DecimalPlaces = 2
        Me.Numeric１階小屋裏.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric１階小屋裏.Location = New System.Drawing.Point(156, 91)
        Me.Numeric１階小屋裏.Name = "Numeric１階小屋裏"
        Me.Numeric１階小屋裏.ReadOnly = True
        Me.Numeric１階小屋裏.Size = New System.Drawing.Size(70, 19)
        Me.Numeric１階小屋裏.TabIndex = 3
        Me.Numeric１階小屋裏.Tag = "1"
        Me.Numeric１階小屋裏.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric１階床面積
        '
        Me.Numeric１階床面積.BackColor = System.Drawing.SystemColors.Control
        Me.Numeric１階床面積.DecimalPlaces = 2
        Me.Numeric１階床面積.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric１階床面積.Location = New System.Drawing.Point(156, 61)
        Me.Numeric１階床面積.Name = "Numeric１階床面積"
        Me.Numeric１階床面積.ReadOnly = True
        Me.Numeric１階床面積.Size = New System.Drawing.Size(70, 19)
        Me.Numeric１階床面積.TabIndex = 2
        Me.Numeric１階床面積.Tag = "0"
        Me.Numeric１階床面積.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage6.Controls.Add(Me.GroupBox33)
        Me.TabPage6.Controls.Add(Me.Panel8)
        Me.TabPage6.Controls.Add(Me.GroupBox32)
        Me.TabPage6.Location = New System.Drawing.Point(4, 21)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(824, 575)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = " 報告書・診断者 "
        '
        'GroupBox33
        '
        Me.GroupBox33.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox33.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox33.Controls.Add(Me.Radio報告書３)
        Me.GroupBox33.Controls.Add(Me.Button報告書記入)
        Me.GroupBox33.Controls.Add(Me.Radio報告書４)
        Me.GroupBox33.Controls.Add(Me.Radio報告書２)
        Me.GroupBox33.Controls.Add(Me.Radio報告書１)
        Me.GroupBox33.ForeColor = System.Drawing.Color.Black
        Me.GroupBox33.Location = New System.Drawing.Point(135, 95)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(619, 90)
        Me.GroupBox33.TabIndex = 3
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "報告書の選択"
        '
        'Radio報告書３
        '
        Me.Radio報告書３.BackColor = System.Drawing.Color.White
        Me.Radio報告書３.Location = New System.Drawing.Point(192, 30)
        Me.Radio報告書３.Name = "Radio報告書３"
        Me.Radio報告書３.Size = New System.Drawing.Size(240, 17)
        Me.Radio報告書３.TabIndex = 5
        Me.Radio報告書３.TabStop = True
        Me.Radio報告書３.Tag = "3"
        Me.Radio報告書３.Text = "仙台市戸建木造住宅耐震診断支援事業"
    End Sub

End Class
