Partial Class SankozuSansyo
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        '
        'Label155
        '
        Me.Label155.Size = New System.Drawing.Size(53, 12)
        Me.Label155.TabIndex = 49
        Me.Label155.Text = "劣化事象"
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.BackColor = System.Drawing.SystemColors.Control
        Me.Label156.Location = New System.Drawing.Point(179, 23)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(53, 12)
        Me.Label156.TabIndex = 48
        Me.Label156.Text = "存在部位"
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.BackColor = System.Drawing.SystemColors.Control
        Me.Label157.Location = New System.Drawing.Point(90, 23)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(77, 12)
        Me.Label157.TabIndex = 47
        Me.Label157.Text = "材料、部材等"
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.BackColor = System.Drawing.SystemColors.Control
        Me.Label158.Location = New System.Drawing.Point(26, 23)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(41, 12)
        Me.Label158.TabIndex = 46
        Me.Label158.Text = "部　位"
        '
        'ShapeContainer8
        '
        Me.ShapeContainer8.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer8.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer8.Name = "ShapeContainer8"
        Me.ShapeContainer8.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape106, Me.LineShape77, Me.LineShape80, Me.LineShape93, Me.LineShape94, Me.LineShape95, Me.LineShape96, Me.LineShape97, Me.LineShape98, Me.LineShape99, Me.LineShape100, Me.LineShape101, Me.LineShape102, Me.LineShape103, Me.LineShape104, Me.LineShape105})
        Me.ShapeContainer8.Size = New System.Drawing.Size(741, 224)
        Me.ShapeContainer8.TabIndex = 0
        Me.ShapeContainer8.TabStop = False
        '
        'LineShape106
        '
        Me.LineShape106.Name = "LineShape106"
        Me.LineShape106.X1 = 39
        Me.LineShape106.X2 = 39
        Me.LineShape106.Y1 = 24
        Me.LineShape106.Y2 = 164
        '
        'LineShape77
        '
        Me.LineShape77.Name = "LineShape74"
        Me.LineShape77.X1 = 8
        Me.LineShape77.X2 = 735
        Me.LineShape77.Y1 = 215
        Me.LineShape77.Y2 = 215
        '
        'LineShape80
        '
        Me.LineShape80.Name = "LineShape72"
        Me.LineShape80.X1 = 8
        Me.LineShape80.X2 = 735
        Me.LineShape80.Y1 = 164
        Me.LineShape80.Y2 = 164
        '
        'LineShape93
        '
        Me.LineShape93.Name = "LineShape71"
        Me.LineShape93.X1 = 83
        Me.LineShape93.X2 = 735
        Me.LineShape93.Y1 = 144
        Me.LineShape93.Y2 = 144
        '
        'LineShape94
        '
        Me.LineShape94.Name = "LineShape70"
        Me.LineShape94.X1 = 39
        Me.LineShape94.X2 = 735
        Me.LineShape94.Y1 = 124
        Me.LineShape94.Y2 = 124
        '
        'LineShape95
        '
        Me.LineShape95.Name = "LineShape69"
        Me.LineShape95.X1 = 83
        Me.LineShape95.X2 = 735
        Me.LineShape95.Y1 = 104
        Me.LineShape95.Y2 = 104
        '
        'LineShape96
        '
        Me.LineShape96.Name = "LineShape68"
        Me.LineShape96.X1 = 8
        Me.LineShape96.X2 = 735
        Me.LineShape96.Y1 = 84
        Me.LineShape96.Y2 = 84
        '
        'LineShape97
        '
        Me.LineShape97.Name = "LineShape67"
        Me.LineShape97.X1 = 83
        Me.LineShape97.X2 = 735
        Me.LineShape97.Y1 = 64
        Me.LineShape97.Y2 = 64
        '
        'LineShape98
        '
        Me.LineShape98.Name = "LineShape66"
        Me.LineShape98.X1 = 39
        Me.LineShape98.X2 = 735
        Me.LineShape98.Y1 = 44
        Me.LineShape98.Y2 = 44
        '
        'LineShape99
        '
        Me.LineShape99.Name = "LineShape65"
        Me.LineShape99.X1 = 8
        Me.LineShape99.X2 = 735
        Me.LineShape99.Y1 = 24
        Me.LineShape99.Y2 = 24
        '
        'LineShape100
        '
        Me.LineShape100.Name = "LineShape64"
        Me.LineShape100.X1 = 8
        Me.LineShape100.X2 = 735
        Me.LineShape100.Y1 = 4
        Me.LineShape100.Y2 = 4
        '
        'LineShape101
        '
        Me.LineShape101.Name = "LineShape63"
        Me.LineShape101.X1 = 735
        Me.LineShape101.X2 = 735
        Me.LineShape101.Y1 = 4
        Me.LineShape101.Y2 = 215
        '
        'LineShape102
        '
        Me.LineShape102.Name = "LineShape62"
        Me.LineShape102.X1 = 230
        Me.LineShape102.X2 = 230
        Me.LineShape102.Y1 = 4
        Me.LineShape102.Y2 = 164
        '
        'LineShape103
        '
        Me.LineShape103.Name = "LineShape61"
        Me.LineShape103.X1 = 174
        Me.LineShape103.X2 = 174
        Me.LineShape103.Y1 = 4
        Me.LineShape103.Y2 = 215
        '
        'LineShape104
        '
        Me.LineShape104.Name = "LineShape60"
        Me.LineShape104.X1 = 83
        Me.LineShape104.X2 = 83
        Me.LineShape104.Y1 = 4
        Me.LineShape104.Y2 = 164
        '
        'LineShape105
        '
        Me.LineShape105.Name = "LineShape53"
        Me.LineShape105.X1 = 8
        Me.LineShape105.X2 = 8
        Me.LineShape105.Y1 = 4
        Me.LineShape105.Y2 = 215
        '
        'GroupBox52
        '
        Me.GroupBox52.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存４４)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存４３)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存５２)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存３６)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存４２)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存２５)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存３７)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存１６)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存１４)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存３５)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存２４)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存１２)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存４１)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存２１)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存５１)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存１１)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存３４)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存２３)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存１５)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存３１)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存２２)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存１３)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存３３)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存３２)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存５０)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存４０)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存３０)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存２０)
        Me.GroupBox52.Controls.Add(Me.Check老朽Ｂ存１０)
        Me.GroupBox52.Controls.Add(Me.Text老朽Ｂ存事象)
        Me.GroupBox52.Controls.Add(Me.Label132)
        Me.GroupBox52.Controls.Add(Me.Label133)
        Me.GroupBox52.Controls.Add(Me.Label134)
        Me.GroupBox52.Controls.Add(Me.Label135)
        Me.GroupBox52.Controls.Add(Me.Label136)
        Me.GroupBox52.Controls.Add(Me.Label137)
        Me.GroupBox52.Controls.Add(Me.Label138)
        Me.GroupBox52.Controls.Add(Me.Label144)
        Me.GroupBox52.Controls.Add(Me.Label145)
        Me.GroupBox52.Controls.Add(Me.Label146)
        Me.GroupBox52.Controls.Add(Me.Label147)
        Me.GroupBox52.Controls.Add(Me.ShapeContainer7)
        Me.GroupBox52.ForeColor = System.Drawing.Color.Black
        Me.GroupBox52.Location = New System.Drawing.Point(6, 304)
        Me.GroupBox52.Name = "GroupBox52"
        Me.GroupBox52.Size = New System.Drawing.Size(747, 201)
        Me.GroupBox52.TabIndex = 14
        Me.GroupBox52.TabStop = False
        Me.GroupBox52.Text = "バルコニー"
        '
        'Check老朽Ｂ存４４
        '
        Me.Check老朽Ｂ存４４.AutoSize = True
        Me.Check老朽Ｂ存４４.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存４４.Location = New System.Drawing.Point(563, 102)
        Me.Check老朽Ｂ存４４.Name = "Check老朽Ｂ存４４"
        Me.Check老朽Ｂ存４４.Size = New System.Drawing.Size(120, 16)
        Me.Check老朽Ｂ存４４.TabIndex = 117
        Me.Check老朽Ｂ存４４.Text = "シール切れ・剥落"
        Me.Check老朽Ｂ存４４.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存４３
        '
        Me.Check老朽Ｂ存４３.AutoSize = True
        Me.Check老朽Ｂ存４３.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存４３.Location = New System.Drawing.Point(498, 102)
        Me.Check老朽Ｂ存４３.Name = "Check老朽Ｂ存４３"
        Me.Check老朽Ｂ存４３.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽Ｂ存４３.TabIndex = 115
        Me.Check老朽Ｂ存４３.Text = "緩み"
        Me.Check老朽Ｂ存４３.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存５２
        '
        Me.Check老朽Ｂ存５２.AutoSize = True
        Me.Check老朽Ｂ存５２.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存５２.Location = New System.Drawing.Point(435, 122)
        Me.Check老朽Ｂ存５２.Name = "Check老朽Ｂ存５２"
        Me.Check老朽Ｂ存５２.Size = New System.Drawing.Size(132, 16)
        Me.Check老朽Ｂ存５２.TabIndex = 114
        Me.Check老朽Ｂ存５２.Text = "排水の仕組みが無い"
        Me.Check老朽Ｂ存５２.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存３６
        '
        Me.Check老朽Ｂ存３６.AutoSize = True
        Me.Check老朽Ｂ存３６.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存３６.Location = New System.Drawing.Point(563, 82)
        Me.Check老朽Ｂ存３６.Name = "Check老朽Ｂ存３６"
        Me.Check老朽Ｂ存３６.Size = New System.Drawing.Size(72, 16)
        Me.Check老朽Ｂ存３６.TabIndex = 113
        Me.Check老朽Ｂ存３６.Text = "目地空き"
        Me.Check老朽Ｂ存３６.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存４２
        '
        Me.Check老朽Ｂ存４２.AutoSize = True
        Me.Check老朽Ｂ存４２.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存４２.Location = New System.Drawing.Point(435, 102)
        Me.Check老朽Ｂ存４２.Name = "Check老朽Ｂ存４２"
        Me.Check老朽Ｂ存４２.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽Ｂ存４２.TabIndex = 112
        Me.Check老朽Ｂ存４２.Text = "隙間"
        Me.Check老朽Ｂ存４２.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存２５
        '
        Me.Check老朽Ｂ存２５.AutoSize = True
        Me.Check老朽Ｂ存２５.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存２５.Location = New System.Drawing.Point(498, 62)
        Me.Check老朽Ｂ存２５.Name = "Check老朽Ｂ存２５"
        Me.Check老朽Ｂ存２５.Size = New System.Drawing.Size(84, 16)
        Me.Check老朽Ｂ存２５.TabIndex = 111
        Me.Check老朽Ｂ存２５.Text = "シール切れ"
        Me.Check老朽Ｂ存２５.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存３７
        '
        Me.Check老朽Ｂ存３７.AutoSize = True
        Me.Check老朽Ｂ存３７.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存３７.Location = New System.Drawing.Point(640, 82)
        Me.Check老朽Ｂ存３７.Name = "Check老朽Ｂ存３７"
        Me.Check老朽Ｂ存３７.Size = New System.Drawing.Size(84, 16)
        Me.Check老朽Ｂ存３７.TabIndex = 110
        Me.Check老朽Ｂ存３７.Text = "シール切れ"
        Me.Check老朽Ｂ存３７.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存１６
        '
        Me.Check老朽Ｂ存１６.AutoSize = True
        Me.Check老朽Ｂ存１６.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存１６.Location = New System.Drawing.Point(563, 42)
        Me.Check老朽Ｂ存１６.Name = "Check老朽Ｂ存１６"
        Me.Check老朽Ｂ存１６.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽Ｂ存１６.TabIndex = 109
        Me.Check老朽Ｂ存１６.Text = "腐朽"
        Me.Check老朽Ｂ存１６.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存１４
        '
        Me.Check老朽Ｂ存１４.AutoSize = True
        Me.Check老朽Ｂ存１４.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存１４.Location = New System.Drawing.Point(435, 42)
        Me.Check老朽Ｂ存１４.Name = "Check老朽Ｂ存１４"
        Me.Check老朽Ｂ存１４.Size = New System.Drawing.Size(60, 16)
        Me.Check老朽Ｂ存１４.TabIndex = 108
        Me.Check老朽Ｂ存１４.Text = "抜け節"
        Me.Check老朽Ｂ存１４.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存３５
        '
        Me.Check老朽Ｂ存３５.AutoSize = True
        Me.Check老朽Ｂ存３５.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存３５.Location = New System.Drawing.Point(498, 82)
        Me.Check老朽Ｂ存３５.Name = "Check老朽Ｂ存３５"
        Me.Check老朽Ｂ存３５.Size = New System.Drawing.Size(60, 16)
        Me.Check老朽Ｂ存３５.TabIndex = 107
        Me.Check老朽Ｂ存３５.Text = "めくれ"
        Me.Check老朽Ｂ存３５.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存２４
        '
        Me.Check老朽Ｂ存２４.AutoSize = True
        Me.Check老朽Ｂ存２４.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存２４.Location = New System.Drawing.Point(435, 62)
        Me.Check老朽Ｂ存２４.Name = "Check老朽Ｂ存２４"
        Me.Check老朽Ｂ存２４.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽Ｂ存２４.TabIndex = 102
        Me.Check老朽Ｂ存２４.Text = "欠落"
        Me.Check老朽Ｂ存２４.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存１２
        '
        Me.Check老朽Ｂ存１２.AutoSize = True
        Me.Check老朽Ｂ存１２.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存１２.Location = New System.Drawing.Point(315, 42)
        Me.Check老朽Ｂ存１２.Name = "Check老朽Ｂ存１２"
        Me.Check老朽Ｂ存１２.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽Ｂ存１２.TabIndex = 101
        Me.Check老朽Ｂ存１２.Text = "こけ"
        Me.Check老朽Ｂ存１２.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存４１
        '
        Me.Check老朽Ｂ存４１.AutoSize = True
        Me.Check老朽Ｂ存４１.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存４１.Location = New System.Drawing.Point(240, 102)
        Me.Check老朽Ｂ存４１.Name = "Check老朽Ｂ存４１"
        Me.Check老朽Ｂ存４１.Size = New System.Drawing.Size(156, 16)
        Me.Check老朽Ｂ存４１.TabIndex = 100
        Me.Check老朽Ｂ存４１.Text = "外壁面との接合部に亀裂"
        Me.Check老朽Ｂ存４１.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存２１
        '
        Me.Check老朽Ｂ存２１.AutoSize = True
        Me.Check老朽Ｂ存２１.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存２１.Location = New System.Drawing.Point(240, 62)
        Me.Check老朽Ｂ存２１.Name = "Check老朽Ｂ存２１"
        Me.Check老朽Ｂ存２１.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽Ｂ存２１.TabIndex = 99
        Me.Check老朽Ｂ存２１.Text = "こけ"
        Me.Check老朽Ｂ存２１.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存５１
        '
        Me.Check老朽Ｂ存５１.AutoSize = True
        Me.Check老朽Ｂ存５１.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存５１.Location = New System.Drawing.Point(240, 122)
        Me.Check老朽Ｂ存５１.Name = "Check老朽Ｂ存５１"
        Me.Check老朽Ｂ存５１.Size = New System.Drawing.Size(168, 16)
        Me.Check老朽Ｂ存５１.TabIndex = 98
        Me.Check老朽Ｂ存５１.Text = "壁面を伝わって流れている"
        Me.Check老朽Ｂ存５１.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存１１
        '
        Me.Check老朽Ｂ存１１.AutoSize = True
        Me.Check老朽Ｂ存１１.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存１１.Location = New System.Drawing.Point(240, 42)
        Me.Check老朽Ｂ存１１.Name = "Check老朽Ｂ存１１"
        Me.Check老朽Ｂ存１１.Size = New System.Drawing.Size(72, 16)
        Me.Check老朽Ｂ存１１.TabIndex = 96
        Me.Check老朽Ｂ存１１.Text = "水浸み痕"
        Me.Check老朽Ｂ存１１.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存３４
        '
        Me.Check老朽Ｂ存３４.AutoSize = True
        Me.Check老朽Ｂ存３４.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存３４.Location = New System.Drawing.Point(435, 82)
        Me.Check老朽Ｂ存３４.Name = "Check老朽Ｂ存３４"
        Me.Check老朽Ｂ存３４.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽Ｂ存３４.TabIndex = 94
        Me.Check老朽Ｂ存３４.Text = "ずれ"
        Me.Check老朽Ｂ存３４.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存２３
        '
        Me.Check老朽Ｂ存２３.AutoSize = True
        Me.Check老朽Ｂ存２３.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存２３.Location = New System.Drawing.Point(370, 62)
        Me.Check老朽Ｂ存２３.Name = "Check老朽Ｂ存２３"
        Me.Check老朽Ｂ存２３.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽Ｂ存２３.TabIndex = 93
        Me.Check老朽Ｂ存２３.Text = "ずれ"
        Me.Check老朽Ｂ存２３.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存１５
        '
        Me.Check老朽Ｂ存１５.AutoSize = True
        Me.Check老朽Ｂ存１５.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存１５.Location = New System.Drawing.Point(498, 42)
        Me.Check老朽Ｂ存１５.Name = "Check老朽Ｂ存１５"
        Me.Check老朽Ｂ存１５.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽Ｂ存１５.TabIndex = 92
        Me.Check老朽Ｂ存１５.Text = "ずれ"
        Me.Check老朽Ｂ存１５.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存３１
        '
        Me.Check老朽Ｂ存３１.AutoSize = True
        Me.Check老朽Ｂ存３１.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存３１.Location = New System.Drawing.Point(240, 82)
        Me.Check老朽Ｂ存３１.Name = "Check老朽Ｂ存３１"
        Me.Check老朽Ｂ存３１.Size = New System.Drawing.Size(60, 16)
        Me.Check老朽Ｂ存３１.TabIndex = 88
        Me.Check老朽Ｂ存３１.Text = "変退色"
        Me.Check老朽Ｂ存３１.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存２２
        '
        Me.Check老朽Ｂ存２２.AutoSize = True
        Me.Check老朽Ｂ存２２.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存２２.Location = New System.Drawing.Point(315, 62)
        Me.Check老朽Ｂ存２２.Name = "Check老朽Ｂ存２２"
        Me.Check老朽Ｂ存２２.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽Ｂ存２２.TabIndex = 85
        Me.Check老朽Ｂ存２２.Text = "割れ"
        Me.Check老朽Ｂ存２２.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存１３
        '
        Me.Check老朽Ｂ存１３.AutoSize = True
        Me.Check老朽Ｂ存１３.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存１３.Location = New System.Drawing.Point(370, 42)
        Me.Check老朽Ｂ存１３.Name = "Check老朽Ｂ存１３"
        Me.Check老朽Ｂ存１３.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽Ｂ存１３.TabIndex = 84
        Me.Check老朽Ｂ存１３.Text = "割れ"
        Me.Check老朽Ｂ存１３.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存３３
        '
        Me.Check老朽Ｂ存３３.AutoSize = True
        Me.Check老朽Ｂ存３３.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存３３.Location = New System.Drawing.Point(370, 82)
        Me.Check老朽Ｂ存３３.Name = "Check老朽Ｂ存３３"
        Me.Check老朽Ｂ存３３.Size = New System.Drawing.Size(60, 16)
        Me.Check老朽Ｂ存３３.TabIndex = 78
        Me.Check老朽Ｂ存３３.Text = "さび穴"
        Me.Check老朽Ｂ存３３.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存３２
        '
        Me.Check老朽Ｂ存３２.AutoSize = True
        Me.Check老朽Ｂ存３２.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存３２.Location = New System.Drawing.Point(315, 82)
        Me.Check老朽Ｂ存３２.Name = "Check老朽Ｂ存３２"
        Me.Check老朽Ｂ存３２.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽Ｂ存３２.TabIndex = 77
        Me.Check老朽Ｂ存３２.Text = "さび"
        Me.Check老朽Ｂ存３２.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存５０
        '
        Me.Check老朽Ｂ存５０.AutoSize = True
        Me.Check老朽Ｂ存５０.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存５０.Location = New System.Drawing.Point(198, 122)
        Me.Check老朽Ｂ存５０.Name = "Check老朽Ｂ存５０"
        Me.Check老朽Ｂ存５０.Size = New System.Drawing.Size(15, 14)
        Me.Check老朽Ｂ存５０.TabIndex = 69
        Me.Check老朽Ｂ存５０.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存４０
        '
        Me.Check老朽Ｂ存４０.AutoSize = True
        Me.Check老朽Ｂ存４０.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存４０.Location = New System.Drawing.Point(198, 102)
        Me.Check老朽Ｂ存４０.Name = "Check老朽Ｂ存４０"
        Me.Check老朽Ｂ存４０.Size = New System.Drawing.Size(15, 14)
        Me.Check老朽Ｂ存４０.TabIndex = 68
        Me.Check老朽Ｂ存４０.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存３０
        '
        Me.Check老朽Ｂ存３０.AutoSize = True
        Me.Check老朽Ｂ存３０.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存３０.Location = New System.Drawing.Point(198, 82)
        Me.Check老朽Ｂ存３０.Name = "Check老朽Ｂ存３０"
        Me.Check老朽Ｂ存３０.Size = New System.Drawing.Size(15, 14)
        Me.Check老朽Ｂ存３０.TabIndex = 67
        Me.Check老朽Ｂ存３０.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存２０
        '
        Me.Check老朽Ｂ存２０.AutoSize = True
        Me.Check老朽Ｂ存２０.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存２０.Location = New System.Drawing.Point(198, 62)
        Me.Check老朽Ｂ存２０.Name = "Check老朽Ｂ存２０"
        Me.Check老朽Ｂ存２０.Size = New System.Drawing.Size(15, 14)
        Me.Check老朽Ｂ存２０.TabIndex = 66
        Me.Check老朽Ｂ存２０.UseVisualStyleBackColor = False
        '
        'Check老朽Ｂ存１０
        '
        Me.Check老朽Ｂ存１０.AutoSize = True
        Me.Check老朽Ｂ存１０.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽Ｂ存１０.Location = New System.Drawing.Point(198, 42)
        Me.Check老朽Ｂ存１０.Name = "Check老朽Ｂ存１０"
        Me.Check老朽Ｂ存１０.Size = New System.Drawing.Size(15, 14)
        Me.Check老朽Ｂ存１０.TabIndex = 65
        Me.Check老朽Ｂ存１０.UseVisualStyleBackColor = False
        '
        'Text老朽Ｂ存事象
        '
        Me.Text老朽Ｂ存事象.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text老朽Ｂ存事象.Location = New System.Drawing.Point(190, 144)
        Me.Text老朽Ｂ存事象.Multiline = True
        Me.Text老朽Ｂ存事象.Name = "Text老朽Ｂ存事象"
        Me.Text老朽Ｂ存事象.Size = New System.Drawing.Size(510, 42)
        Me.Text老朽Ｂ存事象.TabIndex = 63
        Me.Text老朽Ｂ存事象.Tag = "93"
        Me.Text老朽Ｂ存事象.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "３" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "４" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "５" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "６"
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.BackColor = System.Drawing.SystemColors.Control
        Me.Label132.Location = New System.Drawing.Point(85, 43)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(77, 12)
        Me.Label132.TabIndex = 61
        Me.Label132.Text = "木製板、合板"
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.BackColor = System.Drawing.SystemColors.Control
        Me.Label133.Location = New System.Drawing.Point(85, 63)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(89, 12)
        Me.Label133.TabIndex = 60
        Me.Label133.Text = "窯業系ｻｲﾃﾞｨﾝｸﾞ"
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.BackColor = System.Drawing.SystemColors.Control
        Me.Label134.Location = New System.Drawing.Point(85, 103)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(89, 12)
        Me.Label134.TabIndex = 59
        Me.Label134.Text = "外壁との接合部"
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.BackColor = System.Drawing.SystemColors.Control
        Me.Label135.Location = New System.Drawing.Point(85, 83)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(77, 12)
        Me.Label135.TabIndex = 58
        Me.Label135.Text = "金属ｻｲﾃﾞｨﾝｸﾞ"
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.BackColor = System.Drawing.SystemColors.Control
        Me.Label136.Location = New System.Drawing.Point(15, 75)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(53, 12)
        Me.Label136.TabIndex = 57
        Me.Label136.Text = "手すり壁"
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.BackColor = System.Drawing.SystemColors.Control
        Me.Label137.Location = New System.Drawing.Point(15, 124)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(41, 12)
        Me.Label137.TabIndex = 56
        Me.Label137.Text = "床排水"
        '
        'Label138
        '
        Me.Label138.BackColor = System.Drawing.SystemColors.Control
        Me.Label138.Location = New System.Drawing.Point(14, 148)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(162, 28)
        Me.Label138.TabIndex = 55
        Me.Label138.Text = "上記のほか、老朽していると思われる部位及び劣化事象"
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.BackColor = System.Drawing.SystemColors.Control
        Me.Label144.Location = New System.Drawing.Point(440, 23)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(53, 12)
        Me.Label144.TabIndex = 49
        Me.Label144.Text = "劣化事象"
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.BackColor = System.Drawing.SystemColors.Control
        Me.Label145.Location = New System.Drawing.Point(179, 23)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(53, 12)
        Me.Label145.TabIndex = 48
        Me.Label145.Text = "存在部位"
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.BackColor = System.Drawing.SystemColors.Control
        Me.Label146.Location = New System.Drawing.Point(85, 23)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(77, 12)
        Me.Label146.TabIndex = 47
        Me.Label146.Text = "材料、部材等"
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.BackColor = System.Drawing.SystemColors.Control
        Me.Label147.Location = New System.Drawing.Point(26, 23)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(41, 12)
        Me.Label147.TabIndex = 46
        Me.Label147.Text = "部　位"
        '
        'ShapeContainer7
        '
        Me.ShapeContainer7.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer7.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer7.Name = "ShapeContainer7"
        Me.ShapeContainer7.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape78, Me.LineShape81, Me.LineShape82, Me.LineShape83, Me.LineShape84, Me.LineShape85, Me.LineShape86, Me.LineShape87, Me.LineShape88, Me.LineShape89, Me.LineShape90, Me.LineShape91, Me.LineShape92})
        Me.ShapeContainer7.Size = New System.Drawing.Size(741, 183)
        Me.ShapeContainer7.TabIndex = 0
        Me.ShapeContainer7.TabStop = False
        '
        'LineShape78
        '
        Me.LineShape78.Name = "LineShape73"
        Me.LineShape78.X1 = 8
        Me.LineShape78.X2 = 735
        Me.LineShape78.Y1 = 175
        Me.LineShape78.Y2 = 175
        '
        'LineShape81
        '
        Me.LineShape81.Name = "LineShape70"
        Me.LineShape81.X1 = 8
        Me.LineShape81.X2 = 735
        Me.LineShape81.Y1 = 124
        Me.LineShape81.Y2 = 124
        '
        'LineShape82
        '
        Me.LineShape82.Name = "LineShape69"
        Me.LineShape82.X1 = 8
        Me.LineShape82.X2 = 735
        Me.LineShape82.Y1 = 104
        Me.LineShape82.Y2 = 104
        '
        'LineShape83
        '
        Me.LineShape83.Name = "LineShape68"
        Me.LineShape83.X1 = 78
        Me.LineShape83.X2 = 735
        Me.LineShape83.Y1 = 84
        Me.LineShape83.Y2 = 84
        '
        'LineShape84
        '
        Me.LineShape84.Name = "LineShape67"
        Me.LineShape84.X1 = 78
        Me.LineShape84.X2 = 735
        Me.LineShape84.Y1 = 64
        Me.LineShape84.Y2 = 64
        '
        'LineShape85
        '
        Me.LineShape85.Name = "LineShape66"
        Me.LineShape85.X1 = 78
        Me.LineShape85.X2 = 735
        Me.LineShape85.Y1 = 44
        Me.LineShape85.Y2 = 44
        '
        'LineShape86
        '
        Me.LineShape86.Name = "LineShape65"
        Me.LineShape86.X1 = 8
        Me.LineShape86.X2 = 735
        Me.LineShape86.Y1 = 24
        Me.LineShape86.Y2 = 24
        '
        'LineShape87
        '
        Me.LineShape87.Name = "LineShape64"
        Me.LineShape87.X1 = 8
        Me.LineShape87.X2 = 735
        Me.LineShape87.Y1 = 4
        Me.LineShape87.Y2 = 4
        '
        'LineShape88
        '
        Me.LineShape88.Name = "LineShape63"
        Me.LineShape88.X1 = 735
        Me.LineShape88.X2 = 735
        Me.LineShape88.Y1 = 4
        Me.LineShape88.Y2 = 175
        '
        'LineShape89
        '
        Me.LineShape89.Name = "LineShape62"
        Me.LineShape89.X1 = 230
        Me.LineShape89.X2 = 230
        Me.LineShape89.Y1 = 4
        Me.LineShape89.Y2 = 124
        '
        'LineShape90
        '
        Me.LineShape90.Name = "LineShape61"
        Me.LineShape90.X1 = 174
        Me.LineShape90.X2 = 174
        Me.LineShape90.Y1 = 4
        Me.LineShape90.Y2 = 175
        '
        'LineShape91
        '
        Me.LineShape91.Name = "LineShape60"
        Me.LineShape91.X1 = 78
        Me.LineShape91.X2 = 78
        Me.LineShape91.Y1 = 4
        Me.LineShape91.Y2 = 104
        '
        'LineShape92
        '
        Me.LineShape92.Name = "LineShape53"
        Me.LineShape92.X1 = 8
        Me.LineShape92.X2 = 8
        Me.LineShape92.Y1 = 4
        Me.LineShape92.Y2 = 175
        '
        'GroupBox51
        '
        Me.GroupBox51.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox51.Controls.Add(Me.Check老朽外存９５)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存９４)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存８３)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存９３)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存７６)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存８２)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存６５)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存７７)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存５６)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存５４)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存７５)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存１５)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存２４)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存３５)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存４５)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存６４)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存５２)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存８１)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存６１)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存９１)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存９２)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存５１)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存２２)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存７４)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存６３)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存５５)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存４４)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存３４)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存２３)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存７１)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存４１)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存３１)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存６２)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存５３)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存４３)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存３３)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存１４)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存２１)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存１３)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存７３)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存７２)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存３２)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存４２)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存１２)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存９０)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存８０)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存７０)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存６０)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存５０)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存４０)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存３０)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存２０)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存１０)
        Me.GroupBox51.Controls.Add(Me.Check老朽外存１１)
        Me.GroupBox51.Controls.Add(Me.Text老朽外存事象)
        Me.GroupBox51.Controls.Add(Me.Label130)
        Me.GroupBox51.Controls.Add(Me.Label129)
        Me.GroupBox51.Controls.Add(Me.Label128)
        Me.GroupBox51.Controls.Add(Me.Label127)
        Me.GroupBox51.Controls.Add(Me.Label126)
        Me.GroupBox51.Controls.Add(Me.Label125)
        Me.GroupBox51.Controls.Add(Me.Label124)
        Me.GroupBox51.Controls.Add(Me.Label123)
        Me.GroupBox51.Controls.Add(Me.Label122)
        Me.GroupBox51.Controls.Add(Me.Label121)
        Me.GroupBox51.Controls.Add(Me.Label120)
        Me.GroupBox51.Controls.Add(Me.Label119)
        Me.GroupBox51.Controls.Add(Me.Label118)
        Me.GroupBox51.Controls.Add(Me.Label117)
        Me.GroupBox51.Controls.Add(Me.Label116)
        Me.GroupBox51.Controls.Add(Me.Label115)
        Me.GroupBox51.Controls.Add(Me.Label114)
        Me.GroupBox51.Controls.Add(Me.ShapeContainer6)
        Me.GroupBox51.ForeColor = System.Drawing.Color.Black
        Me.GroupBox51.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox51.Name = "GroupBox51"
        Me.GroupBox51.Size = New System.Drawing.Size(747, 280)
        Me.GroupBox51.TabIndex = 13
        Me.GroupBox51.TabStop = False
        Me.GroupBox51.Text = "外　部"
        '
        'Check老朽外存９５
        '
        Me.Check老朽外存９５.AutoSize = True
        Me.Check老朽外存９５.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存９５.Location = New System.Drawing.Point(498, 202)
        Me.Check老朽外存９５.Name = "Check老朽外存９５"
        Me.Check老朽外存９５.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存９５.TabIndex = 117
        Me.Check老朽外存９５.Text = "蟻害"
        Me.Check老朽外存９５.UseVisualStyleBackColor = False
        '
        'Check老朽外存９４
        '
        Me.Check老朽外存９４.AutoSize = True
        Me.Check老朽外存９４.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存９４.Location = New System.Drawing.Point(435, 202)
        Me.Check老朽外存９４.Name = "Check老朽外存９４"
        Me.Check老朽外存９４.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存９４.TabIndex = 116
        Me.Check老朽外存９４.Text = "蟻道"
        Me.Check老朽外存９４.UseVisualStyleBackColor = False
        '
        'Check老朽外存８３
        '
        Me.Check老朽外存８３.AutoSize = True
        Me.Check老朽外存８３.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存８３.Location = New System.Drawing.Point(435, 182)
        Me.Check老朽外存８３.Name = "Check老朽外存８３"
        Me.Check老朽外存８３.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存８３.TabIndex = 115
        Me.Check老朽外存８３.Text = "剥落"
        Me.Check老朽外存８３.UseVisualStyleBackColor = False
        '
        'Check老朽外存９３
        '
        Me.Check老朽外存９３.AutoSize = True
        Me.Check老朽外存９３.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存９３.Location = New System.Drawing.Point(370, 202)
        Me.Check老朽外存９３.Name = "Check老朽外存９３"
        Me.Check老朽外存９３.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存９３.TabIndex = 114
        Me.Check老朽外存９３.Text = "腐朽"
        Me.Check老朽外存９３.UseVisualStyleBackColor = False
        '
        'Check老朽外存７６
        '
        Me.Check老朽外存７６.AutoSize = True
        Me.Check老朽外存７６.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存７６.Location = New System.Drawing.Point(563, 162)
        Me.Check老朽外存７６.Name = "Check老朽外存７６"
        Me.Check老朽外存７６.Size = New System.Drawing.Size(72, 16)
        Me.Check老朽外存７６.TabIndex = 113
        Me.Check老朽外存７６.Text = "目地空き"
        Me.Check老朽外存７６.UseVisualStyleBackColor = False
        '
        'Check老朽外存８２
        '
        Me.Check老朽外存８２.AutoSize = True
        Me.Check老朽外存８２.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存８２.Location = New System.Drawing.Point(315, 182)
        Me.Check老朽外存８２.Name = "Check老朽外存８２"
        Me.Check老朽外存８２.Size = New System.Drawing.Size(114, 16)
        Me.Check老朽外存８２.TabIndex = 112
        Me.Check老朽外存８２.Text = "0.3mm以上の亀裂"
        Me.Check老朽外存８２.UseVisualStyleBackColor = False
        '
        'Check老朽外存６５
        '
        Me.Check老朽外存６５.AutoSize = True
        Me.Check老朽外存６５.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存６５.Location = New System.Drawing.Point(498, 142)
        Me.Check老朽外存６５.Name = "Check老朽外存６５"
        Me.Check老朽外存６５.Size = New System.Drawing.Size(84, 16)
        Me.Check老朽外存６５.TabIndex = 111
        Me.Check老朽外存６５.Text = "シール切れ"
        Me.Check老朽外存６５.UseVisualStyleBackColor = False
        '
        'Check老朽外存７７
        '
        Me.Check老朽外存７７.AutoSize = True
        Me.Check老朽外存７７.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存７７.Location = New System.Drawing.Point(640, 162)
        Me.Check老朽外存７７.Name = "Check老朽外存７７"
        Me.Check老朽外存７７.Size = New System.Drawing.Size(84, 16)
        Me.Check老朽外存７７.TabIndex = 110
        Me.Check老朽外存７７.Text = "シール切れ"
        Me.Check老朽外存７７.UseVisualStyleBackColor = False
        '
        'Check老朽外存５６
        '
        Me.Check老朽外存５６.AutoSize = True
        Me.Check老朽外存５６.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存５６.Location = New System.Drawing.Point(563, 122)
        Me.Check老朽外存５６.Name = "Check老朽外存５６"
        Me.Check老朽外存５６.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存５６.TabIndex = 109
        Me.Check老朽外存５６.Text = "腐朽"
        Me.Check老朽外存５６.UseVisualStyleBackColor = False
        '
        'Check老朽外存５４
        '
        Me.Check老朽外存５４.AutoSize = True
        Me.Check老朽外存５４.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存５４.Location = New System.Drawing.Point(435, 122)
        Me.Check老朽外存５４.Name = "Check老朽外存５４"
        Me.Check老朽外存５４.Size = New System.Drawing.Size(60, 16)
        Me.Check老朽外存５４.TabIndex = 108
        Me.Check老朽外存５４.Text = "抜け節"
        Me.Check老朽外存５４.UseVisualStyleBackColor = False
        '
        'Check老朽外存７５
        '
        Me.Check老朽外存７５.AutoSize = True
        Me.Check老朽外存７５.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存７５.Location = New System.Drawing.Point(498, 162)
        Me.Check老朽外存７５.Name = "Check老朽外存７５"
        Me.Check老朽外存７５.Size = New System.Drawing.Size(60, 16)
        Me.Check老朽外存７５.TabIndex = 107
        Me.Check老朽外存７５.Text = "めくれ"
        Me.Check老朽外存７５.UseVisualStyleBackColor = False
        '
        'Check老朽外存１５
        '
        Me.Check老朽外存１５.AutoSize = True
        Me.Check老朽外存１５.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存１５.Location = New System.Drawing.Point(498, 42)
        Me.Check老朽外存１５.Name = "Check老朽外存１５"
        Me.Check老朽外存１５.Size = New System.Drawing.Size(60, 16)
        Me.Check老朽外存１５.TabIndex = 106
        Me.Check老朽外存１５.Text = "めくれ"
        Me.Check老朽外存１５.UseVisualStyleBackColor = False
        '
        'Check老朽外存２４
        '
        Me.Check老朽外存２４.AutoSize = True
        Me.Check老朽外存２４.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存２４.Location = New System.Drawing.Point(435, 62)
        Me.Check老朽外存２４.Name = "Check老朽外存２４"
        Me.Check老朽外存２４.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存２４.TabIndex = 105
        Me.Check老朽外存２４.Text = "欠落"
        Me.Check老朽外存２４.UseVisualStyleBackColor = False
        '
        'Check老朽外存３５
        '
        Me.Check老朽外存３５.AutoSize = True
        Me.Check老朽外存３５.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存３５.Location = New System.Drawing.Point(498, 82)
        Me.Check老朽外存３５.Name = "Check老朽外存３５"
        Me.Check老朽外存３５.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存３５.TabIndex = 104
        Me.Check老朽外存３５.Text = "欠落"
        Me.Check老朽外存３５.UseVisualStyleBackColor = False
        '
        'Check老朽外存４５
        '
        Me.Check老朽外存４５.AutoSize = True
        Me.Check老朽外存４５.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存４５.Location = New System.Drawing.Point(498, 102)
        Me.Check老朽外存４５.Name = "Check老朽外存４５"
        Me.Check老朽外存４５.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存４５.TabIndex = 103
        Me.Check老朽外存４５.Text = "欠落"
        Me.Check老朽外存４５.UseVisualStyleBackColor = False
        '
        'Check老朽外存６４
        '
        Me.Check老朽外存６４.AutoSize = True
        Me.Check老朽外存６４.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存６４.Location = New System.Drawing.Point(435, 142)
        Me.Check老朽外存６４.Name = "Check老朽外存６４"
        Me.Check老朽外存６４.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存６４.TabIndex = 102
        Me.Check老朽外存６４.Text = "欠落"
        Me.Check老朽外存６４.UseVisualStyleBackColor = False
        '
        'Check老朽外存５２
        '
        Me.Check老朽外存５２.AutoSize = True
        Me.Check老朽外存５２.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存５２.Location = New System.Drawing.Point(315, 122)
        Me.Check老朽外存５２.Name = "Check老朽外存５２"
        Me.Check老朽外存５２.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存５２.TabIndex = 101
        Me.Check老朽外存５２.Text = "こけ"
        Me.Check老朽外存５２.UseVisualStyleBackColor = False
        '
        'Check老朽外存８１
        '
        Me.Check老朽外存８１.AutoSize = True
        Me.Check老朽外存８１.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存８１.Location = New System.Drawing.Point(240, 182)
        Me.Check老朽外存８１.Name = "Check老朽外存８１"
        Me.Check老朽外存８１.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存８１.TabIndex = 100
        Me.Check老朽外存８１.Text = "こけ"
        Me.Check老朽外存８１.UseVisualStyleBackColor = False
        '
        'Check老朽外存６１
        '
        Me.Check老朽外存６１.AutoSize = True
        Me.Check老朽外存６１.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存６１.Location = New System.Drawing.Point(240, 142)
        Me.Check老朽外存６１.Name = "Check老朽外存６１"
        Me.Check老朽外存６１.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存６１.TabIndex = 99
        Me.Check老朽外存６１.Text = "こけ"
        Me.Check老朽外存６１.UseVisualStyleBackColor = False
        '
        'Check老朽外存９１
        '
        Me.Check老朽外存９１.AutoSize = True
        Me.Check老朽外存９１.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存９１.Location = New System.Drawing.Point(240, 202)
        Me.Check老朽外存９１.Name = "Check老朽外存９１"
        Me.Check老朽外存９１.Size = New System.Drawing.Size(72, 16)
        Me.Check老朽外存９１.TabIndex = 98
        Me.Check老朽外存９１.Text = "水浸み痕"
        Me.Check老朽外存９１.UseVisualStyleBackColor = False
        '
        'Check老朽外存９２
        '
        Me.Check老朽外存９２.AutoSize = True
        Me.Check老朽外存９２.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存９２.Location = New System.Drawing.Point(315, 202)
        Me.Check老朽外存９２.Name = "Check老朽外存９２"
        Me.Check老朽外存９２.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存９２.TabIndex = 97
        Me.Check老朽外存９２.Text = "こけ"
        Me.Check老朽外存９２.UseVisualStyleBackColor = False
        '
        'Check老朽外存５１
        '
        Me.Check老朽外存５１.AutoSize = True
        Me.Check老朽外存５１.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存５１.Location = New System.Drawing.Point(240, 122)
        Me.Check老朽外存５１.Name = "Check老朽外存５１"
        Me.Check老朽外存５１.Size = New System.Drawing.Size(72, 16)
        Me.Check老朽外存５１.TabIndex = 96
        Me.Check老朽外存５１.Text = "水浸み痕"
        Me.Check老朽外存５１.UseVisualStyleBackColor = False
        '
        'Check老朽外存２２
        '
        Me.Check老朽外存２２.AutoSize = True
        Me.Check老朽外存２２.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存２２.Location = New System.Drawing.Point(315, 62)
        Me.Check老朽外存２２.Name = "Check老朽外存２２"
        Me.Check老朽外存２２.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存２２.TabIndex = 95
        Me.Check老朽外存２２.Text = "欠け"
        Me.Check老朽外存２２.UseVisualStyleBackColor = False
        '
        'Check老朽外存７４
        '
        Me.Check老朽外存７４.AutoSize = True
        Me.Check老朽外存７４.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存７４.Location = New System.Drawing.Point(435, 162)
        Me.Check老朽外存７４.Name = "Check老朽外存７４"
        Me.Check老朽外存７４.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存７４.TabIndex = 94
        Me.Check老朽外存７４.Text = "ずれ"
        Me.Check老朽外存７４.UseVisualStyleBackColor = False
        '
        'Check老朽外存６３
        '
        Me.Check老朽外存６３.AutoSize = True
        Me.Check老朽外存６３.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存６３.Location = New System.Drawing.Point(370, 142)
        Me.Check老朽外存６３.Name = "Check老朽外存６３"
        Me.Check老朽外存６３.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存６３.TabIndex = 93
        Me.Check老朽外存６３.Text = "ずれ"
        Me.Check老朽外存６３.UseVisualStyleBackColor = False
        '
        'Check老朽外存５５
        '
        Me.Check老朽外存５５.AutoSize = True
        Me.Check老朽外存５５.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存５５.Location = New System.Drawing.Point(498, 122)
        Me.Check老朽外存５５.Name = "Check老朽外存５５"
        Me.Check老朽外存５５.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存５５.TabIndex = 92
        Me.Check老朽外存５５.Text = "ずれ"
        Me.Check老朽外存５５.UseVisualStyleBackColor = False
        '
        'Check老朽外存４４
        '
        Me.Check老朽外存４４.AutoSize = True
        Me.Check老朽外存４４.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存４４.Location = New System.Drawing.Point(435, 102)
        Me.Check老朽外存４４.Name = "Check老朽外存４４"
        Me.Check老朽外存４４.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存４４.TabIndex = 91
        Me.Check老朽外存４４.Text = "ずれ"
        Me.Check老朽外存４４.UseVisualStyleBackColor = False
        '
        'Check老朽外存３４
        '
        Me.Check老朽外存３４.AutoSize = True
        Me.Check老朽外存３４.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存３４.Location = New System.Drawing.Point(435, 82)
        Me.Check老朽外存３４.Name = "Check老朽外存３４"
        Me.Check老朽外存３４.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存３４.TabIndex = 90
        Me.Check老朽外存３４.Text = "ずれ"
        Me.Check老朽外存３４.UseVisualStyleBackColor = False
        '
        'Check老朽外存２３
        '
        Me.Check老朽外存２３.AutoSize = True
        Me.Check老朽外存２３.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存２３.Location = New System.Drawing.Point(370, 62)
        Me.Check老朽外存２３.Name = "Check老朽外存２３"
        Me.Check老朽外存２３.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽外存２３.TabIndex = 89
        Me.Check老朽外存２３.Text = "ずれ"
        Me.Check老朽外存２３.UseVisualStyleBackColor = False
        '
        'Check老朽外存７１
        '
        Me.Check老朽外存７１.AutoSize = True
        Me.Check老朽外存７１.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存７１.Location = New System.Drawing.Point(240, 162)
        Me.Check老朽外存７１.Name = "Check老朽外存７１"
        Me.Check老朽外存７１.Size = New System.Drawing.Size(60, 16)
        Me.Check老朽外存７１.TabIndex = 88
        Me.Check老朽外存７１.Text = "変退色"
        Me.Check老朽外存７１.UseVisualStyleBackColor = False
        '
        'Check老朽外存４１
        '
        Me.Check老朽外存４１.AutoSize = True
        Me.Check老朽外存４１.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽外存４１.Location = New System.Drawing.Point(240, 102)
        Me.Check老朽外存４１.Name = "Check老朽外存４１"
        Me.Check老朽外存４１.Size = New System.Drawing.Size(60, 16)
        Me.Check老朽外存４１.TabIndex = 87
        Me.Check老朽外存４１.Text = "変退色"
        Me.Check老朽外存４１.UseVisualStyleBackColor = False
        '
        'Check老朽外存３１
        '
        Me.Check老朽外存３１.AutoSize = True
    End Sub
End Class
