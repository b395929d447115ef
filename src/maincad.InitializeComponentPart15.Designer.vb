Partial Class maincad
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart15()
        '
        'Check劣化１０以上１２
        '
        Me.Check劣化１０以上１２.UseVisualStyleBackColor = True
        '
        'Check劣化点数１１
        '
        Me.Check劣化点数１１.AutoSize = True
        Me.Check劣化点数１１.Location = New System.Drawing.Point(663, 499)
        Me.Check劣化点数１１.Name = "Check劣化点数１１"
        Me.Check劣化点数１１.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化点数１１.TabIndex = 99
        Me.Check劣化点数１１.Text = "2"
        Me.Check劣化点数１１.UseVisualStyleBackColor = True
        '
        'Check劣化１０未満７
        '
        Me.Check劣化１０未満７.AutoSize = True
        Me.Check劣化１０未満７.Location = New System.Drawing.Point(527, 469)
        Me.Check劣化１０未満７.Name = "Check劣化１０未満７"
        Me.Check劣化１０未満７.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化１０未満７.TabIndex = 98
        Me.Check劣化１０未満７.Text = "2"
        Me.Check劣化１０未満７.UseVisualStyleBackColor = True
        '
        'Check劣化１０以上１０
        '
        Me.Check劣化１０以上１０.AutoSize = True
        Me.Check劣化１０以上１０.Location = New System.Drawing.Point(595, 469)
        Me.Check劣化１０以上１０.Name = "Check劣化１０以上１０"
        Me.Check劣化１０以上１０.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化１０以上１０.TabIndex = 97
        Me.Check劣化１０以上１０.Text = "2"
        Me.Check劣化１０以上１０.UseVisualStyleBackColor = True
        '
        'Check劣化点数１０
        '
        Me.Check劣化点数１０.AutoSize = True
        Me.Check劣化点数１０.Location = New System.Drawing.Point(663, 469)
        Me.Check劣化点数１０.Name = "Check劣化点数１０"
        Me.Check劣化点数１０.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化点数１０.TabIndex = 96
        Me.Check劣化点数１０.Text = "2"
        Me.Check劣化点数１０.UseVisualStyleBackColor = True
        '
        'Check劣化１０未満８
        '
        Me.Check劣化１０未満８.AutoSize = True
        Me.Check劣化１０未満８.Location = New System.Drawing.Point(527, 499)
        Me.Check劣化１０未満８.Name = "Check劣化１０未満８"
        Me.Check劣化１０未満８.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化１０未満８.TabIndex = 95
        Me.Check劣化１０未満８.Text = "2"
        Me.Check劣化１０未満８.UseVisualStyleBackColor = True
        '
        'Check劣化１０以上１１
        '
        Me.Check劣化１０以上１１.AutoSize = True
        Me.Check劣化１０以上１１.Location = New System.Drawing.Point(595, 499)
        Me.Check劣化１０以上１１.Name = "Check劣化１０以上１１"
        Me.Check劣化１０以上１１.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化１０以上１１.TabIndex = 94
        Me.Check劣化１０以上１１.Text = "2"
        Me.Check劣化１０以上１１.UseVisualStyleBackColor = True
        '
        'Check劣化点数５
        '
        Me.Check劣化点数５.AutoSize = True
        Me.Check劣化点数５.Location = New System.Drawing.Point(663, 295)
        Me.Check劣化点数５.Name = "Check劣化点数５"
        Me.Check劣化点数５.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化点数５.TabIndex = 93
        Me.Check劣化点数５.Text = "2"
        Me.Check劣化点数５.UseVisualStyleBackColor = True
        '
        'Check劣化１０以上６
        '
        Me.Check劣化１０以上６.AutoSize = True
        Me.Check劣化１０以上６.Location = New System.Drawing.Point(595, 345)
        Me.Check劣化１０以上６.Name = "Check劣化１０以上６"
        Me.Check劣化１０以上６.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化１０以上６.TabIndex = 92
        Me.Check劣化１０以上６.Text = "1"
        Me.Check劣化１０以上６.UseVisualStyleBackColor = True
        '
        'Check劣化点数６
        '
        Me.Check劣化点数６.AutoSize = True
        Me.Check劣化点数６.Location = New System.Drawing.Point(663, 345)
        Me.Check劣化点数６.Name = "Check劣化点数６"
        Me.Check劣化点数６.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化点数６.TabIndex = 91
        Me.Check劣化点数６.Text = "1"
        Me.Check劣化点数６.UseVisualStyleBackColor = True
        '
        'Check劣化１０以上７
        '
        Me.Check劣化１０以上７.AutoSize = True
        Me.Check劣化１０以上７.Location = New System.Drawing.Point(595, 393)
        Me.Check劣化１０以上７.Name = "Check劣化１０以上７"
        Me.Check劣化１０以上７.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化１０以上７.TabIndex = 90
        Me.Check劣化１０以上７.Text = "1"
        Me.Check劣化１０以上７.UseVisualStyleBackColor = True
        '
        'Check劣化点数７
        '
        Me.Check劣化点数７.AutoSize = True
        Me.Check劣化点数７.Location = New System.Drawing.Point(663, 393)
        Me.Check劣化点数７.Name = "Check劣化点数７"
        Me.Check劣化点数７.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化点数７.TabIndex = 89
        Me.Check劣化点数７.Text = "1"
        Me.Check劣化点数７.UseVisualStyleBackColor = True
        '
        'Check劣化１０以上８
        '
        Me.Check劣化１０以上８.AutoSize = True
        Me.Check劣化１０以上８.Location = New System.Drawing.Point(595, 419)
        Me.Check劣化１０以上８.Name = "Check劣化１０以上８"
        Me.Check劣化１０以上８.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化１０以上８.TabIndex = 88
        Me.Check劣化１０以上８.Text = "1"
        Me.Check劣化１０以上８.UseVisualStyleBackColor = True
        '
        'Check劣化点数８
        '
        Me.Check劣化点数８.AutoSize = True
        Me.Check劣化点数８.Location = New System.Drawing.Point(663, 419)
        Me.Check劣化点数８.Name = "Check劣化点数８"
        Me.Check劣化点数８.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化点数８.TabIndex = 87
        Me.Check劣化点数８.Text = "1"
        Me.Check劣化点数８.UseVisualStyleBackColor = True
        '
        'Check劣化１０未満６
        '
        Me.Check劣化１０未満６.AutoSize = True
        Me.Check劣化１０未満６.Location = New System.Drawing.Point(527, 439)
        Me.Check劣化１０未満６.Name = "Check劣化１０未満６"
        Me.Check劣化１０未満６.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化１０未満６.TabIndex = 86
        Me.Check劣化１０未満６.Text = "2"
        Me.Check劣化１０未満６.UseVisualStyleBackColor = True
        '
        'Check劣化１０以上９
        '
        Me.Check劣化１０以上９.AutoSize = True
        Me.Check劣化１０以上９.Location = New System.Drawing.Point(595, 439)
        Me.Check劣化１０以上９.Name = "Check劣化１０以上９"
        Me.Check劣化１０以上９.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化１０以上９.TabIndex = 85
        Me.Check劣化１０以上９.Text = "2"
        Me.Check劣化１０以上９.UseVisualStyleBackColor = True
        '
        'Check劣化点数９
        '
        Me.Check劣化点数９.AutoSize = True
        Me.Check劣化点数９.Location = New System.Drawing.Point(663, 439)
        Me.Check劣化点数９.Name = "Check劣化点数９"
        Me.Check劣化点数９.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化点数９.TabIndex = 84
        Me.Check劣化点数９.Text = "2"
        Me.Check劣化点数９.UseVisualStyleBackColor = True
        '
        'Check劣化点数１
        '
        Me.Check劣化点数１.AutoSize = True
        Me.Check劣化点数１.Location = New System.Drawing.Point(663, 134)
        Me.Check劣化点数１.Name = "Check劣化点数１"
        Me.Check劣化点数１.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化点数１.TabIndex = 83
        Me.Check劣化点数１.Text = "2"
        Me.Check劣化点数１.UseVisualStyleBackColor = True
        '
        'Check劣化１０以上１
        '
        Me.Check劣化１０以上１.AutoSize = True
        Me.Check劣化１０以上１.Location = New System.Drawing.Point(595, 134)
        Me.Check劣化１０以上１.Name = "Check劣化１０以上１"
        Me.Check劣化１０以上１.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化１０以上１.TabIndex = 82
        Me.Check劣化１０以上１.Text = "2"
        Me.Check劣化１０以上１.UseVisualStyleBackColor = True
        '
        'Check劣化１０未満１
        '
        Me.Check劣化１０未満１.AutoSize = True
        Me.Check劣化１０未満１.Location = New System.Drawing.Point(527, 134)
        Me.Check劣化１０未満１.Name = "Check劣化１０未満１"
        Me.Check劣化１０未満１.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化１０未満１.TabIndex = 81
        Me.Check劣化１０未満１.Text = "2"
        Me.Check劣化１０未満１.UseVisualStyleBackColor = True
        '
        'Check劣化１０以上２
        '
        Me.Check劣化１０以上２.AutoSize = True
        Me.Check劣化１０以上２.Location = New System.Drawing.Point(595, 163)
        Me.Check劣化１０以上２.Name = "Check劣化１０以上２"
        Me.Check劣化１０以上２.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化１０以上２.TabIndex = 80
        Me.Check劣化１０以上２.Text = "2"
        Me.Check劣化１０以上２.UseVisualStyleBackColor = True
        '
        'Check劣化点数２
        '
        Me.Check劣化点数２.AutoSize = True
        Me.Check劣化点数２.Location = New System.Drawing.Point(663, 163)
        Me.Check劣化点数２.Name = "Check劣化点数２"
        Me.Check劣化点数２.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化点数２.TabIndex = 79
        Me.Check劣化点数２.Text = "2"
        Me.Check劣化点数２.UseVisualStyleBackColor = True
        '
        'Check劣化１０未満４
        '
        Me.Check劣化１０未満４.AutoSize = True
        Me.Check劣化１０未満４.Location = New System.Drawing.Point(527, 243)
        Me.Check劣化１０未満４.Name = "Check劣化１０未満４"
        Me.Check劣化１０未満４.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化１０未満４.TabIndex = 78
        Me.Check劣化１０未満４.Text = "4"
        Me.Check劣化１０未満４.UseVisualStyleBackColor = True
        '
        'Check劣化１０以上４
        '
        Me.Check劣化１０以上４.AutoSize = True
        Me.Check劣化１０以上４.Location = New System.Drawing.Point(595, 243)
        Me.Check劣化１０以上４.Name = "Check劣化１０以上４"
        Me.Check劣化１０以上４.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化１０以上４.TabIndex = 77
        Me.Check劣化１０以上４.Text = "4"
        Me.Check劣化１０以上４.UseVisualStyleBackColor = True
        '
        'Check劣化点数４
        '
        Me.Check劣化点数４.AutoSize = True
        Me.Check劣化点数４.Location = New System.Drawing.Point(663, 243)
        Me.Check劣化点数４.Name = "Check劣化点数４"
        Me.Check劣化点数４.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化点数４.TabIndex = 76
        Me.Check劣化点数４.Text = "4"
        Me.Check劣化点数４.UseVisualStyleBackColor = True
        '
        'Check劣化１０未満５
        '
        Me.Check劣化１０未満５.AutoSize = True
        Me.Check劣化１０未満５.Location = New System.Drawing.Point(527, 295)
        Me.Check劣化１０未満５.Name = "Check劣化１０未満５"
        Me.Check劣化１０未満５.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化１０未満５.TabIndex = 75
        Me.Check劣化１０未満５.Text = "2"
        Me.Check劣化１０未満５.UseVisualStyleBackColor = True
        '
        'Check劣化１０以上５
        '
        Me.Check劣化１０以上５.AutoSize = True
        Me.Check劣化１０以上５.Location = New System.Drawing.Point(595, 295)
        Me.Check劣化１０以上５.Name = "Check劣化１０以上５"
        Me.Check劣化１０以上５.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化１０以上５.TabIndex = 74
        Me.Check劣化１０以上５.Text = "2"
        Me.Check劣化１０以上５.UseVisualStyleBackColor = True
        '
        'Check劣化１０未満２
        '
        Me.Check劣化１０未満２.AutoSize = True
        Me.Check劣化１０未満２.Location = New System.Drawing.Point(527, 163)
        Me.Check劣化１０未満２.Name = "Check劣化１０未満２"
        Me.Check劣化１０未満２.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化１０未満２.TabIndex = 73
        Me.Check劣化１０未満２.Text = "2"
        Me.Check劣化１０未満２.UseVisualStyleBackColor = True
        '
        'Label劣化点数
        '
        Me.Label劣化点数.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label劣化点数.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label劣化点数.Location = New System.Drawing.Point(649, 563)
        Me.Label劣化点数.Name = "Label劣化点数"
        Me.Label劣化点数.Size = New System.Drawing.Size(53, 12)
        Me.Label劣化点数.TabIndex = 72
        Me.Label劣化点数.Text = "金属板"
        Me.Label劣化点数.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label劣化１０以上計
        '
        Me.Label劣化１０以上計.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label劣化１０以上計.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label劣化１０以上計.Location = New System.Drawing.Point(582, 563)
        Me.Label劣化１０以上計.Name = "Label劣化１０以上計"
        Me.Label劣化１０以上計.Size = New System.Drawing.Size(53, 12)
        Me.Label劣化１０以上計.TabIndex = 71
        Me.Label劣化１０以上計.Text = "金属板"
        Me.Label劣化１０以上計.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.BackColor = System.Drawing.SystemColors.Control
        Me.Label167.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label167.Location = New System.Drawing.Point(210, 480)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(269, 12)
        Me.Label167.TabIndex = 70
        Me.Label167.Text = "水浸み痕、変色、亀裂、カビ、腐朽、蟻害がある"
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.BackColor = System.Drawing.SystemColors.Control
        Me.Label166.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label166.Location = New System.Drawing.Point(210, 500)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(185, 12)
        Me.Label166.TabIndex = 69
        Me.Label166.Text = "傾斜、過度の振動、床鳴りがある"
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.BackColor = System.Drawing.SystemColors.Control
        Me.Label165.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label165.Location = New System.Drawing.Point(210, 520)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(185, 12)
        Me.Label165.TabIndex = 68
        Me.Label165.Text = "傾斜、過度の振動、床鳴りがある"
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.BackColor = System.Drawing.SystemColors.Control
        Me.Label164.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label164.Location = New System.Drawing.Point(210, 540)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(269, 12)
        Me.Label164.TabIndex = 67
        Me.Label164.Text = "基礎の亀裂や床下部材に腐朽、蟻道、蟻害がある"
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.BackColor = System.Drawing.SystemColors.Control
        Me.Label163.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label163.Location = New System.Drawing.Point(180, 563)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(65, 12)
        Me.Label163.TabIndex = 66
        Me.Label163.Text = "合　　　計"
        '
        'Label劣化１０未満計
        '
        Me.Label劣化１０未満計.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label劣化１０未満計.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label劣化１０未満計.Location = New System.Drawing.Point(514, 563)
        Me.Label劣化１０未満計.Name = "Label劣化１０未満計"
        Me.Label劣化１０未満計.Size = New System.Drawing.Size(53, 12)
        Me.Label劣化１０未満計.TabIndex = 65
        Me.Label劣化１０未満計.Text = "金属板"
        Me.Label劣化１０未満計.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.BackColor = System.Drawing.SystemColors.Control
        Me.Label157.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label157.Location = New System.Drawing.Point(210, 144)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(173, 12)
        Me.Label157.TabIndex = 60
        Me.Label157.Text = "割れ、欠け、ずれ、欠落がある"
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.BackColor = System.Drawing.SystemColors.Control
        Me.Label156.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label156.Location = New System.Drawing.Point(210, 164)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(221, 12)
        Me.Label156.TabIndex = 59
        Me.Label156.Text = "変退色、さび、割れ、ずれ、欠落がある"
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.BackColor = System.Drawing.SystemColors.Control
        Me.Label155.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label155.Location = New System.Drawing.Point(210, 184)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(221, 12)
        Me.Label155.TabIndex = 58
        Me.Label155.Text = "変退色、さび、割れ、ずれ、欠落がある"
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.BackColor = System.Drawing.SystemColors.Control
        Me.Label154.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label154.Location = New System.Drawing.Point(210, 204)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(269, 12)
        Me.Label154.TabIndex = 57
        Me.Label154.Text = "水浸み痕、こけ、割れ、抜け節ずれ、腐朽がある"
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.BackColor = System.Drawing.SystemColors.Control
        Me.Label153.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label153.Location = New System.Drawing.Point(210, 224)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(245, 12)
        Me.Label153.TabIndex = 56
        Me.Label153.Text = "こけ、割れ、ずれ、欠落、シール切れがある"
        '
        'Label152
        '
        Me.Label152.BackColor = System.Drawing.SystemColors.Control
        Me.Label152.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label152.Location = New System.Drawing.Point(210, 244)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(283, 24)
        Me.Label152.TabIndex = 55
        Me.Label152.Text = "変退色、さび、さび穴、ずれ、めくれ、目地空き、シール切れがある"
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.BackColor = System.Drawing.SystemColors.Control
        Me.Label151.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label151.Location = New System.Drawing.Point(210, 276)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(203, 12)
        Me.Label151.TabIndex = 54
        Me.Label151.Text = "こけ、0.3mm以上の亀裂、剥落がある"
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.BackColor = System.Drawing.SystemColors.Control
        Me.Label150.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label150.Location = New System.Drawing.Point(210, 296)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(233, 12)
        Me.Label150.TabIndex = 53
        Me.Label150.Text = "水浸み痕、こけ、腐朽、蟻道、蟻害がある"
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.BackColor = System.Drawing.SystemColors.Control
        Me.Label149.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label149.Location = New System.Drawing.Point(210, 316)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(269, 12)
        Me.Label149.TabIndex = 52
        Me.Label149.Text = "水浸み痕、こけ、割れ、抜け節ずれ、腐朽がある"
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.BackColor = System.Drawing.SystemColors.Control
        Me.Label148.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label148.Location = New System.Drawing.Point(210, 336)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(245, 12)
        Me.Label148.TabIndex = 51
        Me.Label148.Text = "こけ、割れ、ずれ、欠落、シール切れがある"
        '
        'Label147
        '
        Me.Label147.BackColor = System.Drawing.SystemColors.Control
        Me.Label147.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label147.Location = New System.Drawing.Point(210, 356)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(283, 24)
        Me.Label147.TabIndex = 50
        Me.Label147.Text = "変退色、さび、さび穴、ずれ、めくれ、目地空き、シール切れがある"
        '
        'Label146
        '
        Me.Label146.BackColor = System.Drawing.SystemColors.Control
        Me.Label146.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label146.Location = New System.Drawing.Point(210, 388)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(293, 24)
        Me.Label146.TabIndex = 49
        Me.Label146.Text = "外壁面との接合部に亀裂、隙間、緩み、シール切れ、剥離がある"
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.BackColor = System.Drawing.SystemColors.Control
        Me.Label145.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label145.Location = New System.Drawing.Point(210, 420)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(293, 12)
        Me.Label145.TabIndex = 48
        Me.Label145.Text = "壁面を伝って流れている、または排水の仕組みが無い"
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.BackColor = System.Drawing.SystemColors.Control
        Me.Label144.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label144.Location = New System.Drawing.Point(210, 440)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(209, 12)
        Me.Label144.TabIndex = 47
        Me.Label144.Text = "水浸み痕、はがれ、亀裂、カビがある"
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.BackColor = System.Drawing.SystemColors.Control
        Me.Label143.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label143.Location = New System.Drawing.Point(40, 470)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(29, 12)
        Me.Label143.TabIndex = 46
        Me.Label143.Text = "浴室"
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.BackColor = System.Drawing.SystemColors.Control
        Me.Label142.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label142.Location = New System.Drawing.Point(40, 510)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(29, 12)
        Me.Label142.TabIndex = 45
        Me.Label142.Text = "床面"
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.BackColor = System.Drawing.SystemColors.Control
        Me.Label141.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label141.Location = New System.Drawing.Point(40, 540)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(29, 12)
        Me.Label141.TabIndex = 44
        Me.Label141.Text = "床下"
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.BackColor = System.Drawing.SystemColors.Control
        Me.Label139.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label139.Location = New System.Drawing.Point(90, 440)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(65, 12)
        Me.Label139.TabIndex = 43
        Me.Label139.Text = "内壁、窓下"
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.BackColor = System.Drawing.SystemColors.Control
        Me.Label138.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label138.Location = New System.Drawing.Point(90, 460)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(53, 12)
        Me.Label138.TabIndex = 42
        Me.Label138.Text = "タイル壁"
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.BackColor = System.Drawing.SystemColors.Control
        Me.Label137.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label137.Location = New System.Drawing.Point(90, 480)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(65, 12)
        Me.Label137.TabIndex = 41
        Me.Label137.Text = "タイル以外"
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.BackColor = System.Drawing.SystemColors.Control
        Me.Label135.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label135.Location = New System.Drawing.Point(90, 500)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(41, 12)
        Me.Label135.TabIndex = 40
        Me.Label135.Text = "一般室"
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.BackColor = System.Drawing.SystemColors.Control
        Me.Label125.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label125.Location = New System.Drawing.Point(90, 520)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(29, 12)
        Me.Label125.TabIndex = 39
        Me.Label125.Text = "廊下"
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.BackColor = System.Drawing.SystemColors.Control
        Me.Label124.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label124.Location = New System.Drawing.Point(210, 124)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(245, 12)
        Me.Label124.TabIndex = 38
        Me.Label124.Text = "変退色、さび、さび穴、ずれ、めくれがある"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.SystemColors.Control
        Me.Label66.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label66.Location = New System.Drawing.Point(90, 124)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(41, 12)
        Me.Label66.TabIndex = 37
        Me.Label66.Text = "金属板"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.SystemColors.Control
        Me.Label65.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label65.Location = New System.Drawing.Point(90, 144)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(77, 12)
        Me.Label65.TabIndex = 36
        Me.Label65.Text = "瓦・スレート"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.SystemColors.Control
        Me.Label51.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label51.Location = New System.Drawing.Point(90, 164)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(65, 12)
        Me.Label51.TabIndex = 35
        Me.Label51.Text = "樋・呼び樋"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.SystemColors.Control
        Me.Label48.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label48.Location = New System.Drawing.Point(90, 184)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(29, 12)
        Me.Label48.TabIndex = 34
        Me.Label48.Text = "縦樋"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.SystemColors.Control
        Me.Label47.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label47.Location = New System.Drawing.Point(90, 204)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(77, 12)
        Me.Label47.TabIndex = 33
        Me.Label47.Text = "木製板、合板"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.SystemColors.Control
        Me.Label46.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label46.Location = New System.Drawing.Point(90, 224)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(113, 12)
        Me.Label46.TabIndex = 32
        Me.Label46.Text = "窯業系サイディング"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.SystemColors.Control
        Me.Label44.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label44.Location = New System.Drawing.Point(90, 244)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(101, 12)
        Me.Label44.TabIndex = 31
        Me.Label44.Text = "金属サイディング"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.SystemColors.Control
        Me.Label40.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label40.Location = New System.Drawing.Point(90, 276)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(53, 12)
        Me.Label40.TabIndex = 30
        Me.Label40.Text = "モルタル"
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.SystemColors.Control
        Me.Label39.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label39.Location = New System.Drawing.Point(18, 452)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(15, 25)
        Me.Label39.TabIndex = 29
        Me.Label39.Text = "内壁"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.SystemColors.Control
        Me.Label38.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label38.Location = New System.Drawing.Point(18, 520)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(17, 12)
        Me.Label38.TabIndex = 28
        Me.Label38.Text = "床"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.SystemColors.Control
        Me.Label37.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label37.Location = New System.Drawing.Point(40, 440)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(41, 12)
        Me.Label37.TabIndex = 27
        Me.Label37.Text = "一般室"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        Me.Label36.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label36.Location = New System.Drawing.Point(210, 460)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(185, 12)
        Me.Label36.TabIndex = 26
        Me.Label36.Text = "目地の亀裂、タイルの割れがある"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        Me.Label35.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label35.Location = New System.Drawing.Point(40, 296)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(77, 12)
        Me.Label35.TabIndex = 25
        Me.Label35.Text = "露出した躯体"
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label34.Location = New System.Drawing.Point(40, 356)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(41, 24)
        Me.Label34.TabIndex = 24
        Me.Label34.Text = "手すり壁"
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.Location = New System.Drawing.Point(18, 335)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(15, 70)
        Me.Label33.TabIndex = 23
        Me.Label33.Text = "バルコニ｜"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label32.Location = New System.Drawing.Point(40, 420)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(41, 12)
        Me.Label32.TabIndex = 22
        Me.Label32.Text = "床排水"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label31.Location = New System.Drawing.Point(90, 316)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(77, 12)
        Me.Label31.TabIndex = 21
        Me.Label31.Text = "木製板、合板"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.Location = New System.Drawing.Point(90, 336)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(113, 12)
        Me.Label30.TabIndex = 20
        Me.Label30.Text = "窯業系サイディング"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.Location = New System.Drawing.Point(90, 356)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(101, 12)
        Me.Label29.TabIndex = 19
        Me.Label29.Text = "金属サイディング"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.Location = New System.Drawing.Point(90, 388)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(89, 12)
        Me.Label28.TabIndex = 18
        Me.Label28.Text = "外壁との接合部"
        '
        'Radio劣化１０年以上
        '
        Me.Radio劣化１０年以上.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio劣化１０年以上.Location = New System.Drawing.Point(584, 100)
        Me.Radio劣化１０年以上.Name = "Radio劣化１０年以上"
        Me.Radio劣化１０年以上.Size = New System.Drawing.Size(45, 20)
        Me.Radio劣化１０年以上.TabIndex = 17
        Me.Radio劣化１０年以上.TabStop = True
        Me.Radio劣化１０年以上.Text = "以上"
        Me.Radio劣化１０年以上.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio劣化１０年以上.UseVisualStyleBackColor = True
        '
        'Radio劣化１０年未満
        '
        Me.Radio劣化１０年未満.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio劣化１０年未満.Location = New System.Drawing.Point(518, 100)
        Me.Radio劣化１０年未満.Name = "Radio劣化１０年未満"
        Me.Radio劣化１０年未満.Size = New System.Drawing.Size(45, 20)
        Me.Radio劣化１０年未満.TabIndex = 16
        Me.Radio劣化１０年未満.TabStop = True
        Me.Radio劣化１０年未満.Text = "未満"
        Me.Radio劣化１０年未満.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio劣化１０年未満.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.Location = New System.Drawing.Point(18, 244)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(65, 12)
        Me.Label27.TabIndex = 15
        Me.Label27.Text = "外壁仕上げ"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.Location = New System.Drawing.Point(23, 135)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(53, 12)
        Me.Label26.TabIndex = 14
        Me.Label26.Text = "屋根葺材"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(40, 175)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(17, 12)
        Me.Label25.TabIndex = 13
        Me.Label25.Text = "樋"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(547, 87)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(53, 12)
        Me.Label24.TabIndex = 12
        Me.Label24.Text = "築１０年"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.Location = New System.Drawing.Point(648, 87)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(53, 12)
        Me.Label23.TabIndex = 11
        Me.Label23.Text = "劣化点数"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(547, 67)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 12)
        Me.Label20.TabIndex = 10
        Me.Label20.Text = "存在点数"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(320, 87)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(53, 12)
        Me.Label19.TabIndex = 9
        Me.Label19.Text = "劣化事象"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(106, 87)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(71, 12)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "材料・部材等"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(35, 87)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 12)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "部位"
        '
        'Group劣化低減係数
        '
        Me.Group劣化低減係数.BackColor = System.Drawing.SystemColors.Control
        Me.Group劣化低減係数.Controls.Add(Me.Check劣化切捨)
        Me.Group劣化低減係数.Controls.Add(Me.Label劣化計算値)
        Me.Group劣化低減係数.Controls.Add(Me.Label劣化計算)
        Me.Group劣化低減係数.ForeColor = System.Drawing.Color.Black
        Me.Group劣化低減係数.Location = New System.Drawing.Point(398, 10)
        Me.Group劣化低減係数.Name = "Group劣化低減係数"
        Me.Group劣化低減係数.Size = New System.Drawing.Size(312, 42)
        Me.Group劣化低減係数.TabIndex = 1
        Me.Group劣化低減係数.TabStop = False
        Me.Group劣化低減係数.Text = "劣化度による低減係数"
        '
        'Label劣化計算値
        '
        Me.Label劣化計算値.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label劣化計算値.Location = New System.Drawing.Point(240, 18)
        Me.Label劣化計算値.Name = "Label劣化計算値"
        Me.Label劣化計算値.Size = New System.Drawing.Size(60, 14)
        Me.Label劣化計算値.TabIndex = 8
        Me.Label劣化計算値.Text = "外壁"
        Me.Label劣化計算値.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label劣化計算
        '
        Me.Label劣化計算.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label劣化計算.Location = New System.Drawing.Point(15, 18)
        Me.Label劣化計算.Name = "Label劣化計算"
        Me.Label劣化計算.Size = New System.Drawing.Size(220, 14)
        Me.Label劣化計算.TabIndex = 7
        Me.Label劣化計算.Text = "外壁"
        Me.Label劣化計算.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShapeContainer6
        '
        Me.ShapeContainer6.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer6.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer6.Name = "ShapeContainer6"
        Me.ShapeContainer6.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape136, Me.LineShape135, Me.LineShape134, Me.LineShape133, Me.LineShape132, Me.LineShape131, Me.LineShape130, Me.LineShape129, Me.LineShape128, Me.LineShape127, Me.LineShape126, Me.LineShape125, Me.LineShape124, Me.LineShape123, Me.LineShape122, Me.LineShape121, Me.LineShape120, Me.LineShape119, Me.LineShape118, Me.LineShape117, Me.LineShape116, Me.LineShape115, Me.LineShape114, Me.LineShape113, Me.LineShape112, Me.LineShape111, Me.LineShape110, Me.LineShape109, Me.LineShape108, Me.LineShape107, Me.LineShape106, Me.LineShape105, Me.LineShape86, Me.LineShape84, Me.LineShape83, Me.LineShape82, Me.LineShape81, Me.LineShape78})
        Me.ShapeContainer6.Size = New System.Drawing.Size(744, 603)
        Me.ShapeContainer6.TabIndex = 0
        Me.ShapeContainer6.TabStop = False
        '
        'LineShape136
        '
        Me.LineShape136.Name = "LineShape136"
        Me.LineShape136.X1 = 505
        Me.LineShape136.X2 = 573
        Me.LineShape136.Y1 = 416
        Me.LineShape136.Y2 = 384
        '
        'LineShape135
        '
        Me.LineShape135.Name = "LineShape135"
        Me.LineShape135.X1 = 505
        Me.LineShape135.X2 = 573
        Me.LineShape135.Y1 = 384
        Me.LineShape135.Y2 = 312
        '
        'LineShape134
        '
        Me.LineShape134.Name = "LineShape134"
        Me.LineShape134.X1 = 505
        Me.LineShape134.X2 = 573
        Me.LineShape134.Y1 = 436
        Me.LineShape134.Y2 = 416
        '
        'LineShape133
        '
        Me.LineShape133.Name = "LineShape133"
        Me.LineShape133.X1 = 505
        Me.LineShape133.X2 = 573
        Me.LineShape133.Y1 = 536
        Me.LineShape133.Y2 = 516
        '
        'LineShape132
        '
        Me.LineShape132.BorderWidth = 2
        Me.LineShape132.Name = "LineShape132"
        Me.LineShape132.X1 = 13
        Me.LineShape132.X2 = 709
        Me.LineShape132.Y1 = 580
        Me.LineShape132.Y2 = 580
        '
        'LineShape131
        '
        Me.LineShape131.BorderWidth = 2
        Me.LineShape131.Name = "LineShape131"
        Me.LineShape131.X1 = 13
        Me.LineShape131.X2 = 709
        Me.LineShape131.Y1 = 556
        Me.LineShape131.Y2 = 556
        '
        'LineShape130
        '
        Me.LineShape130.Name = "LineShape130"
        Me.LineShape130.X1 = 36
        Me.LineShape130.X2 = 709
        Me.LineShape130.Y1 = 536
        Me.LineShape130.Y2 = 536
        '
        'LineShape129
        '
        Me.LineShape129.Name = "LineShape129"
        Me.LineShape129.X1 = 85
        Me.LineShape129.X2 = 85
        Me.LineShape129.Y1 = 436
        Me.LineShape129.Y2 = 556
        '
        'LineShape128
        '
        Me.LineShape128.Name = "LineShape128"
        Me.LineShape128.X1 = 36
        Me.LineShape128.X2 = 36
        Me.LineShape128.Y1 = 313
        Me.LineShape128.Y2 = 556
        '
        'LineShape127
        '
        Me.LineShape127.Name = "LineShape127"
        Me.LineShape127.X1 = 85
        Me.LineShape127.X2 = 709
        Me.LineShape127.Y1 = 516
        Me.LineShape127.Y2 = 516
        '
    End Sub

End Class
