Partial Class SankozuSansyo
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        '
        'Radio聞取基礎２
        '
        Me.Radio聞取基礎２.Name = "Radio聞取基礎２"
        Me.Radio聞取基礎２.Size = New System.Drawing.Size(191, 16)
        Me.Radio聞取基礎２.TabIndex = 2
        Me.Radio聞取基礎２.TabStop = True
        Me.Radio聞取基礎２.Text = "基礎は無筋コンクリート布基礎"
        Me.Radio聞取基礎２.UseVisualStyleBackColor = False
        '
        'Radio聞取基礎１
        '
        Me.Radio聞取基礎１.AutoSize = True
        Me.Radio聞取基礎１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio聞取基礎１.Location = New System.Drawing.Point(18, 14)
        Me.Radio聞取基礎１.Name = "Radio聞取基礎１"
        Me.Radio聞取基礎１.Size = New System.Drawing.Size(191, 16)
        Me.Radio聞取基礎１.TabIndex = 1
        Me.Radio聞取基礎１.TabStop = True
        Me.Radio聞取基礎１.Text = "基礎は鉄筋コンクリート布基礎"
        Me.Radio聞取基礎１.UseVisualStyleBackColor = False
        '
        'GroupBox41
        '
        Me.GroupBox41.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox41.Controls.Add(Me.Label101)
        Me.GroupBox41.Controls.Add(Me.Label104)
        Me.GroupBox41.Controls.Add(Me.Text聞取土塗厚)
        Me.GroupBox41.Controls.Add(Me.Radio聞取土塗３)
        Me.GroupBox41.Controls.Add(Me.Radio聞取土塗２)
        Me.GroupBox41.Controls.Add(Me.Radio聞取土塗１)
        Me.GroupBox41.ForeColor = System.Drawing.Color.Black
        Me.GroupBox41.Location = New System.Drawing.Point(393, 7)
        Me.GroupBox41.Name = "GroupBox41"
        Me.GroupBox41.Size = New System.Drawing.Size(377, 75)
        Me.GroupBox41.TabIndex = 22
        Me.GroupBox41.TabStop = False
        Me.GroupBox41.Text = "土塗り壁の有無"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.BackColor = System.Drawing.SystemColors.Control
        Me.Label101.Location = New System.Drawing.Point(320, 16)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(17, 12)
        Me.Label101.TabIndex = 43
        Me.Label101.Text = "cm"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.BackColor = System.Drawing.SystemColors.Control
        Me.Label104.Location = New System.Drawing.Point(220, 16)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(53, 12)
        Me.Label104.TabIndex = 40
        Me.Label104.Text = "壁の厚さ"
        '
        'Text聞取土塗厚
        '
        Me.Text聞取土塗厚.Location = New System.Drawing.Point(279, 13)
        Me.Text聞取土塗厚.Name = "Text聞取土塗厚"
        Me.Text聞取土塗厚.Size = New System.Drawing.Size(38, 19)
        Me.Text聞取土塗厚.TabIndex = 39
        Me.Text聞取土塗厚.Tag = "83"
        '
        'Radio聞取土塗３
        '
        Me.Radio聞取土塗３.AutoSize = True
        Me.Radio聞取土塗３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio聞取土塗３.Location = New System.Drawing.Point(18, 50)
        Me.Radio聞取土塗３.Name = "Radio聞取土塗３"
        Me.Radio聞取土塗３.Size = New System.Drawing.Size(107, 16)
        Me.Radio聞取土塗３.TabIndex = 3
        Me.Radio聞取土塗３.TabStop = True
        Me.Radio聞取土塗３.Text = "土塗り壁は不明"
        Me.Radio聞取土塗３.UseVisualStyleBackColor = False
        '
        'Radio聞取土塗２
        '
        Me.Radio聞取土塗２.AutoSize = True
        Me.Radio聞取土塗２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio聞取土塗２.Location = New System.Drawing.Point(18, 32)
        Me.Radio聞取土塗２.Name = "Radio聞取土塗２"
        Me.Radio聞取土塗２.Size = New System.Drawing.Size(83, 16)
        Me.Radio聞取土塗２.TabIndex = 2
        Me.Radio聞取土塗２.TabStop = True
        Me.Radio聞取土塗２.Text = "土塗り壁無"
        Me.Radio聞取土塗２.UseVisualStyleBackColor = False
        '
        'Radio聞取土塗１
        '
        Me.Radio聞取土塗１.AutoSize = True
        Me.Radio聞取土塗１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio聞取土塗１.Location = New System.Drawing.Point(18, 14)
        Me.Radio聞取土塗１.Name = "Radio聞取土塗１"
        Me.Radio聞取土塗１.Size = New System.Drawing.Size(83, 16)
        Me.Radio聞取土塗１.TabIndex = 1
        Me.Radio聞取土塗１.TabStop = True
        Me.Radio聞取土塗１.Text = "土塗り壁有"
        Me.Radio聞取土塗１.UseVisualStyleBackColor = False
        '
        'GroupBox40
        '
        Me.GroupBox40.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox40.Controls.Add(Me.Label99)
        Me.GroupBox40.Controls.Add(Me.Label100)
        Me.GroupBox40.Controls.Add(Me.Label102)
        Me.GroupBox40.Controls.Add(Me.Text聞取筋２)
        Me.GroupBox40.Controls.Add(Me.Text聞取筋１)
        Me.GroupBox40.Controls.Add(Me.Radio聞取筋３)
        Me.GroupBox40.Controls.Add(Me.Radio聞取筋２)
        Me.GroupBox40.Controls.Add(Me.Radio聞取筋１)
        Me.GroupBox40.ForeColor = System.Drawing.Color.Black
        Me.GroupBox40.Location = New System.Drawing.Point(10, 6)
        Me.GroupBox40.Name = "GroupBox40"
        Me.GroupBox40.Size = New System.Drawing.Size(377, 75)
        Me.GroupBox40.TabIndex = 21
        Me.GroupBox40.TabStop = False
        Me.GroupBox40.Text = "筋かい有無"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.BackColor = System.Drawing.SystemColors.Control
        Me.Label99.Location = New System.Drawing.Point(343, 34)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(17, 12)
        Me.Label99.TabIndex = 43
        Me.Label99.Text = "cm"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.BackColor = System.Drawing.SystemColors.Control
        Me.Label100.Location = New System.Drawing.Point(263, 34)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(35, 12)
        Me.Label100.TabIndex = 42
        Me.Label100.Text = "cm ×"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.BackColor = System.Drawing.SystemColors.Control
        Me.Label102.Location = New System.Drawing.Point(220, 16)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(89, 12)
        Me.Label102.TabIndex = 40
        Me.Label102.Text = "筋かいのサイズ"
        '
        'Text聞取筋２
        '
        Me.Text聞取筋２.Location = New System.Drawing.Point(302, 31)
        Me.Text聞取筋２.Name = "Text聞取筋２"
        Me.Text聞取筋２.Size = New System.Drawing.Size(38, 19)
        Me.Text聞取筋２.TabIndex = 39
        Me.Text聞取筋２.Tag = "82"
        '
        'Text聞取筋１
        '
        Me.Text聞取筋１.Location = New System.Drawing.Point(222, 31)
        Me.Text聞取筋１.Name = "Text聞取筋１"
        Me.Text聞取筋１.Size = New System.Drawing.Size(38, 19)
        Me.Text聞取筋１.TabIndex = 38
        Me.Text聞取筋１.Tag = "81"
        '
        'Radio聞取筋３
        '
        Me.Radio聞取筋３.AutoSize = True
        Me.Radio聞取筋３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio聞取筋３.Location = New System.Drawing.Point(18, 50)
        Me.Radio聞取筋３.Name = "Radio聞取筋３"
        Me.Radio聞取筋３.Size = New System.Drawing.Size(95, 16)
        Me.Radio聞取筋３.TabIndex = 3
        Me.Radio聞取筋３.TabStop = True
        Me.Radio聞取筋３.Text = "筋かいは不明"
        Me.Radio聞取筋３.UseVisualStyleBackColor = False
        '
        'Radio聞取筋２
        '
        Me.Radio聞取筋２.AutoSize = True
        Me.Radio聞取筋２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio聞取筋２.Location = New System.Drawing.Point(18, 32)
        Me.Radio聞取筋２.Name = "Radio聞取筋２"
        Me.Radio聞取筋２.Size = New System.Drawing.Size(143, 16)
        Me.Radio聞取筋２.TabIndex = 2
        Me.Radio聞取筋２.TabStop = True
        Me.Radio聞取筋２.Text = "筋かいは入っていない"
        Me.Radio聞取筋２.UseVisualStyleBackColor = False
        '
        'Radio聞取筋１
        '
        Me.Radio聞取筋１.AutoSize = True
        Me.Radio聞取筋１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio聞取筋１.Location = New System.Drawing.Point(18, 14)
        Me.Radio聞取筋１.Name = "Radio聞取筋１"
        Me.Radio聞取筋１.Size = New System.Drawing.Size(131, 16)
        Me.Radio聞取筋１.TabIndex = 1
        Me.Radio聞取筋１.TabStop = True
        Me.Radio聞取筋１.Text = "筋かいは入っていた"
        Me.Radio聞取筋１.UseVisualStyleBackColor = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.Panel4)
        Me.TabPage4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabPage4.Location = New System.Drawing.Point(4, 21)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(802, 753)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "地盤・地形状況特定"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.GroupBox48)
        Me.Panel4.Controls.Add(Me.GroupBox47)
        Me.Panel4.Location = New System.Drawing.Point(10, 15)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(780, 410)
        Me.Panel4.TabIndex = 0
        '
        'GroupBox48
        '
        Me.GroupBox48.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox48.Controls.Add(Me.Label111)
        Me.GroupBox48.Controls.Add(Me.Label112)
        Me.GroupBox48.Controls.Add(Me.Radio地形状況４)
        Me.GroupBox48.Controls.Add(Me.Radio地形状況３)
        Me.GroupBox48.Controls.Add(Me.Radio地形状況２)
        Me.GroupBox48.Controls.Add(Me.Radio地形状況１)
        Me.GroupBox48.Controls.Add(Me.ShapeContainer5)
        Me.GroupBox48.ForeColor = System.Drawing.Color.Black
        Me.GroupBox48.Location = New System.Drawing.Point(9, 250)
        Me.GroupBox48.Name = "GroupBox48"
        Me.GroupBox48.Size = New System.Drawing.Size(759, 137)
        Me.GroupBox48.TabIndex = 26
        Me.GroupBox48.TabStop = False
        Me.GroupBox48.Text = "地　　形"
        '
        'Label111
        '
        Me.Label111.BackColor = System.Drawing.SystemColors.Control
        Me.Label111.Location = New System.Drawing.Point(95, 80)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(42, 24)
        Me.Label111.TabIndex = 50
        Me.Label111.Text = "がけ地急斜面"
        '
        'Label112
        '
        Me.Label112.BackColor = System.Drawing.SystemColors.Control
        Me.Label112.Location = New System.Drawing.Point(100, 32)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(29, 24)
        Me.Label112.TabIndex = 49
        Me.Label112.Text = "普通平坦"
        '
        'Radio地形状況４
        '
        Me.Radio地形状況４.AutoSize = True
        Me.Radio地形状況４.BackColor = System.Drawing.SystemColors.Control
        Me.Radio地形状況４.Location = New System.Drawing.Point(174, 102)
        Me.Radio地形状況４.Name = "Radio地形状況４"
        Me.Radio地形状況４.Size = New System.Drawing.Size(167, 16)
        Me.Radio地形状況４.TabIndex = 44
        Me.Radio地形状況４.TabStop = True
        Me.Radio地形状況４.Text = "特別な対策を行っていない"
        Me.Radio地形状況４.UseVisualStyleBackColor = False
        '
        'Radio地形状況３
        '
        Me.Radio地形状況３.AutoSize = True
        Me.Radio地形状況３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio地形状況３.Location = New System.Drawing.Point(174, 84)
        Me.Radio地形状況３.Name = "Radio地形状況３"
        Me.Radio地形状況３.Size = New System.Drawing.Size(131, 16)
        Me.Radio地形状況３.TabIndex = 3
        Me.Radio地形状況３.TabStop = True
        Me.Radio地形状況３.Text = "石積みがされている"
        Me.Radio地形状況３.UseVisualStyleBackColor = False
        '
        'Radio地形状況２
        '
        Me.Radio地形状況２.AutoSize = True
        Me.Radio地形状況２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio地形状況２.Location = New System.Drawing.Point(174, 66)
        Me.Radio地形状況２.Name = "Radio地形状況２"
        Me.Radio地形状況２.Size = New System.Drawing.Size(203, 16)
        Me.Radio地形状況２.TabIndex = 2
        Me.Radio地形状況２.TabStop = True
        Me.Radio地形状況２.Text = "コンクリート擁壁が施されている"
        Me.Radio地形状況２.UseVisualStyleBackColor = False
        '
        'Radio地形状況１
        '
        Me.Radio地形状況１.AutoSize = True
        Me.Radio地形状況１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio地形状況１.Location = New System.Drawing.Point(174, 35)
        Me.Radio地形状況１.Name = "Radio地形状況１"
        Me.Radio地形状況１.Size = New System.Drawing.Size(179, 16)
        Me.Radio地形状況１.TabIndex = 1
        Me.Radio地形状況１.TabStop = True
        Me.Radio地形状況１.Text = "がけ地・急傾斜地以外の地盤"
        Me.Radio地形状況１.UseVisualStyleBackColor = False
        '
        'ShapeContainer5
        '
        Me.ShapeContainer5.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer5.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer5.Name = "ShapeContainer5"
        Me.ShapeContainer5.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape54, Me.LineShape55, Me.LineShape56, Me.LineShape57, Me.LineShape58, Me.LineShape59})
        Me.ShapeContainer5.Size = New System.Drawing.Size(753, 119)
        Me.ShapeContainer5.TabIndex = 52
        Me.ShapeContainer5.TabStop = False
        '
        'LineShape54
        '
        Me.LineShape54.Name = "LineShape51"
        Me.LineShape54.X1 = 72
        Me.LineShape54.X2 = 690
        Me.LineShape54.Y1 = 106
        Me.LineShape54.Y2 = 106
        '
        'LineShape55
        '
        Me.LineShape55.Name = "LineShape50"
        Me.LineShape55.X1 = 72
        Me.LineShape55.X2 = 690
        Me.LineShape55.Y1 = 47
        Me.LineShape55.Y2 = 47
        '
        'LineShape56
        '
        Me.LineShape56.Name = "LineShape49"
        Me.LineShape56.X1 = 72
        Me.LineShape56.X2 = 690
        Me.LineShape56.Y1 = 6
        Me.LineShape56.Y2 = 6
        '
        'LineShape57
        '
        Me.LineShape57.Name = "LineShape48"
        Me.LineShape57.X1 = 690
        Me.LineShape57.X2 = 690
        Me.LineShape57.Y1 = 6
        Me.LineShape57.Y2 = 106
        '
        'LineShape58
        '
        Me.LineShape58.Name = "LineShape47"
        Me.LineShape58.X1 = 150
        Me.LineShape58.X2 = 150
        Me.LineShape58.Y1 = 6
        Me.LineShape58.Y2 = 106
        '
        'LineShape59
        '
        Me.LineShape59.Name = "LineShape46"
        Me.LineShape59.X1 = 72
        Me.LineShape59.X2 = 72
        Me.LineShape59.Y1 = 6
        Me.LineShape59.Y2 = 106
        '
        'GroupBox47
        '
        Me.GroupBox47.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox47.Controls.Add(Me.Radio地盤状況11)
        Me.GroupBox47.Controls.Add(Me.Radio地盤状況10)
        Me.GroupBox47.Controls.Add(Me.Label197)
        Me.GroupBox47.Controls.Add(Me.Label109)
        Me.GroupBox47.Controls.Add(Me.Label108)
        Me.GroupBox47.Controls.Add(Me.Label107)
        Me.GroupBox47.Controls.Add(Me.Radio地盤状況８)
        Me.GroupBox47.Controls.Add(Me.Radio地盤状況７)
        Me.GroupBox47.Controls.Add(Me.Radio地盤状況６)
        Me.GroupBox47.Controls.Add(Me.Radio地盤状況５)
        Me.GroupBox47.Controls.Add(Me.Radio地盤状況４)
        Me.GroupBox47.Controls.Add(Me.Radio地盤状況３)
        Me.GroupBox47.Controls.Add(Me.Radio地盤状況２)
        Me.GroupBox47.Controls.Add(Me.Radio地盤状況１)
        Me.GroupBox47.Controls.Add(Me.ShapeContainer4)
        Me.GroupBox47.ForeColor = System.Drawing.Color.Black
        Me.GroupBox47.Location = New System.Drawing.Point(9, 8)
        Me.GroupBox47.Name = "GroupBox47"
        Me.GroupBox47.Size = New System.Drawing.Size(759, 235)
        Me.GroupBox47.TabIndex = 25
        Me.GroupBox47.TabStop = False
        Me.GroupBox47.Text = "地　　盤"
        '
        'Label197
        '
        Me.Label197.AutoSize = True
        Me.Label197.BackColor = System.Drawing.SystemColors.Control
        Me.Label197.Location = New System.Drawing.Point(82, 178)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(65, 12)
        Me.Label197.TabIndex = 53
        Me.Label197.Text = "非常に悪い"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.BackColor = System.Drawing.SystemColors.Control
        Me.Label109.Location = New System.Drawing.Point(100, 120)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(29, 12)
        Me.Label109.TabIndex = 51
        Me.Label109.Text = "悪い"
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.BackColor = System.Drawing.SystemColors.Control
        Me.Label108.Location = New System.Drawing.Point(100, 55)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(29, 12)
        Me.Label108.TabIndex = 50
        Me.Label108.Text = "普通"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.BackColor = System.Drawing.SystemColors.Control
        Me.Label107.Location = New System.Drawing.Point(100, 38)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(29, 12)
        Me.Label107.TabIndex = 49
        Me.Label107.Text = "良い"
        '
        'Radio地盤状況８
        '
        Me.Radio地盤状況８.AutoSize = True
        Me.Radio地盤状況８.BackColor = System.Drawing.SystemColors.Control
        Me.Radio地盤状況８.Location = New System.Drawing.Point(174, 196)
        Me.Radio地盤状況８.Name = "Radio地盤状況８"
        Me.Radio地盤状況８.Size = New System.Drawing.Size(179, 16)
        Me.Radio地盤状況８.TabIndex = 48
        Me.Radio地盤状況８.TabStop = True
        Me.Radio地盤状況８.Text = "液状化の可能性のあるところ"
        Me.Radio地盤状況８.UseVisualStyleBackColor = False
        Me.Radio地盤状況８.Visible = False
        '
        'Radio地盤状況７
        '
        Me.Radio地盤状況７.AutoSize = True
        Me.Radio地盤状況７.BackColor = System.Drawing.SystemColors.Control
        Me.Radio地盤状況７.Location = New System.Drawing.Point(174, 160)
        Me.Radio地盤状況７.Name = "Radio地盤状況７"
        Me.Radio地盤状況７.Size = New System.Drawing.Size(497, 16)
        Me.Radio地盤状況７.TabIndex = 47
        Me.Radio地盤状況７.TabStop = True
        Me.Radio地盤状況７.Text = "海･川･池･沼･水田等の埋立地、丘陵地の盛土地で小規模な造成工事によるもの 軟弱地盤"
        Me.Radio地盤状況７.UseVisualStyleBackColor = False
        '
        'Radio地盤状況６
        '
        Me.Radio地盤状況６.AutoSize = True
        Me.Radio地盤状況６.BackColor = System.Drawing.SystemColors.Control
        Me.Radio地盤状況６.Location = New System.Drawing.Point(174, 178)
        Me.Radio地盤状況６.Name = "Radio地盤状況６"
        Me.Radio地盤状況６.Size = New System.Drawing.Size(185, 16)
        Me.Radio地盤状況６.TabIndex = 46
        Me.Radio地盤状況６.TabStop = True
        Me.Radio地盤状況６.Text = "30mより深い沖積層（軟弱層）"
        Me.Radio地盤状況６.UseVisualStyleBackColor = False
        '
        'Radio地盤状況５
        '
        Me.Radio地盤状況５.AutoSize = True
        Me.Radio地盤状況５.BackColor = System.Drawing.SystemColors.Control
        Me.Radio地盤状況５.Location = New System.Drawing.Point(174, 120)
        Me.Radio地盤状況５.Name = "Radio地盤状況５"
        Me.Radio地盤状況５.Size = New System.Drawing.Size(395, 16)
        Me.Radio地盤状況５.TabIndex = 45
        Me.Radio地盤状況５.TabStop = True
        Me.Radio地盤状況５.Text = "埋立地及び盛土地で大規模な造成工事（転圧・地盤改良）によるもの"
        Me.Radio地盤状況５.UseVisualStyleBackColor = False
        '
        'Radio地盤状況４
        '
        Me.Radio地盤状況４.AutoSize = True
        Me.Radio地盤状況４.BackColor = System.Drawing.SystemColors.Control
        Me.Radio地盤状況４.Location = New System.Drawing.Point(174, 102)
        Me.Radio地盤状況４.Name = "Radio地盤状況４"
        Me.Radio地盤状況４.Size = New System.Drawing.Size(197, 16)
        Me.Radio地盤状況４.TabIndex = 44
        Me.Radio地盤状況４.TabStop = True
        Me.Radio地盤状況４.Text = "30mよりも浅い沖積層（軟弱層）"
        Me.Radio地盤状況４.UseVisualStyleBackColor = False
        '
        'Radio地盤状況３
        '
        Me.Radio地盤状況３.AutoSize = True
        Me.Radio地盤状況３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio地盤状況３.Location = New System.Drawing.Point(174, 79)
        Me.Radio地盤状況３.Name = "Radio地盤状況３"
        Me.Radio地盤状況３.Size = New System.Drawing.Size(107, 16)
        Me.Radio地盤状況３.TabIndex = 3
        Me.Radio地盤状況３.TabStop = True
        Me.Radio地盤状況３.Text = "下記以外の地盤"
        Me.Radio地盤状況３.UseVisualStyleBackColor = False
        '
        'Radio地盤状況２
        '
        Me.Radio地盤状況２.AutoSize = True
        Me.Radio地盤状況２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio地盤状況２.Location = New System.Drawing.Point(174, 43)
        Me.Radio地盤状況２.Name = "Radio地盤状況２"
        Me.Radio地盤状況２.Size = New System.Drawing.Size(359, 16)
        Me.Radio地盤状況２.TabIndex = 2
        Me.Radio地盤状況２.TabStop = True
        Me.Radio地盤状況２.Text = "設計仕様書のある地盤改良（ラップル、表層改良、柱状改良）"
        Me.Radio地盤状況２.UseVisualStyleBackColor = False
        '
        'Radio地盤状況１
        '
        Me.Radio地盤状況１.AutoSize = True
        Me.Radio地盤状況１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio地盤状況１.Location = New System.Drawing.Point(174, 25)
        Me.Radio地盤状況１.Name = "Radio地盤状況１"
        Me.Radio地盤状況１.Size = New System.Drawing.Size(191, 16)
        Me.Radio地盤状況１.TabIndex = 1
        Me.Radio地盤状況１.TabStop = True
        Me.Radio地盤状況１.Text = "洪積台地または同等以上の地盤"
        Me.Radio地盤状況１.UseVisualStyleBackColor = False
        '
        'ShapeContainer4
        '
        Me.ShapeContainer4.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer4.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer4.Name = "ShapeContainer4"
        Me.ShapeContainer4.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape52, Me.LineShape51, Me.LineShape50, Me.LineShape49, Me.LineShape48, Me.LineShape47, Me.LineShape46})
        Me.ShapeContainer4.Size = New System.Drawing.Size(753, 217)
        Me.ShapeContainer4.TabIndex = 52
        Me.ShapeContainer4.TabStop = False
        '
        'LineShape52
        '
        Me.LineShape52.Name = "LineShape52"
        Me.LineShape52.X1 = 72
        Me.LineShape52.X2 = 690
        Me.LineShape52.Y1 = 201
        Me.LineShape52.Y2 = 201
        '
        'LineShape51
        '
        Me.LineShape51.Name = "LineShape51"
        Me.LineShape51.X1 = 72
        Me.LineShape51.X2 = 690
        Me.LineShape51.Y1 = 142
        Me.LineShape51.Y2 = 142
        '
        'LineShape50
        '
        Me.LineShape50.Name = "LineShape50"
        Me.LineShape50.X1 = 72
        Me.LineShape50.X2 = 690
        Me.LineShape50.Y1 = 83
        Me.LineShape50.Y2 = 83
        '
        'LineShape49
        '
        Me.LineShape49.Name = "LineShape49"
        Me.LineShape49.X1 = 72
        Me.LineShape49.X2 = 690
        Me.LineShape49.Y1 = 6
        Me.LineShape49.Y2 = 6
        '
        'LineShape48
        '
        Me.LineShape48.Name = "LineShape48"
        Me.LineShape48.X1 = 690
        Me.LineShape48.X2 = 690
        Me.LineShape48.Y1 = 6
        Me.LineShape48.Y2 = 201
        '
        'LineShape47
        '
        Me.LineShape47.Name = "LineShape47"
        Me.LineShape47.X1 = 150
        Me.LineShape47.X2 = 150
        Me.LineShape47.Y1 = 6
        Me.LineShape47.Y2 = 201
        '
        'LineShape46
        '
        Me.LineShape46.Name = "LineShape46"
        Me.LineShape46.X1 = 72
        Me.LineShape46.X2 = 72
        Me.LineShape46.Y1 = 6
        Me.LineShape46.Y2 = 201
        '
        'TabPage5
        '
        Me.TabPage5.AutoScroll = True
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage5.Controls.Add(Me.Panel5)
        Me.TabPage5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabPage5.Location = New System.Drawing.Point(4, 21)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(802, 753)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "伝統構法・老朽度"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.Control
        Me.Panel5.Controls.Add(Me.GroupBox50)
        Me.Panel5.Controls.Add(Me.GroupBox49)
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(780, 918)
        Me.Panel5.TabIndex = 0
        '
        'GroupBox50
        '
        Me.GroupBox50.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox50.Controls.Add(Me.Button存在部位クリア)
        Me.GroupBox50.Controls.Add(Me.GroupBox53)
        Me.GroupBox50.Controls.Add(Me.GroupBox52)
        Me.GroupBox50.Controls.Add(Me.GroupBox51)
        Me.GroupBox50.ForeColor = System.Drawing.Color.Black
        Me.GroupBox50.Location = New System.Drawing.Point(9, 130)
        Me.GroupBox50.Name = "GroupBox50"
        Me.GroupBox50.Size = New System.Drawing.Size(759, 760)
        Me.GroupBox50.TabIndex = 12
        Me.GroupBox50.TabStop = False
        Me.GroupBox50.Text = "老朽度"
        '
        'Button存在部位クリア
        '
        Me.Button存在部位クリア.Location = New System.Drawing.Point(600, 0)
        Me.Button存在部位クリア.Name = "Button存在部位クリア"
        Me.Button存在部位クリア.Size = New System.Drawing.Size(150, 20)
        Me.Button存在部位クリア.TabIndex = 16
        Me.Button存在部位クリア.Text = "存在部位クリア"
        Me.Button存在部位クリア.UseVisualStyleBackColor = True
        '
        'GroupBox53
        '
        Me.GroupBox53.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox53.Controls.Add(Me.Check老朽内存３６)
        Me.GroupBox53.Controls.Add(Me.Label159)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存３５)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存５３)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存５２)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存６１)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存５１)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存４３)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存３４)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存２２)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存７１)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存４１)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存３１)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存３３)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存１４)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存２１)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存１３)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存７３)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存７２)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存３２)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存４２)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存１２)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存７０)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存６０)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存５０)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存４０)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存３０)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存２０)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存１０)
        Me.GroupBox53.Controls.Add(Me.Check老朽内存１１)
        Me.GroupBox53.Controls.Add(Me.Text老朽内存事象)
        Me.GroupBox53.Controls.Add(Me.Label131)
        Me.GroupBox53.Controls.Add(Me.Label139)
        Me.GroupBox53.Controls.Add(Me.Label140)
        Me.GroupBox53.Controls.Add(Me.Label141)
        Me.GroupBox53.Controls.Add(Me.Label142)
        Me.GroupBox53.Controls.Add(Me.Label143)
        Me.GroupBox53.Controls.Add(Me.Label148)
        Me.GroupBox53.Controls.Add(Me.Label149)
        Me.GroupBox53.Controls.Add(Me.Label150)
        Me.GroupBox53.Controls.Add(Me.Label151)
        Me.GroupBox53.Controls.Add(Me.Label152)
        Me.GroupBox53.Controls.Add(Me.Label153)
        Me.GroupBox53.Controls.Add(Me.Label154)
        Me.GroupBox53.Controls.Add(Me.Label155)
        Me.GroupBox53.Controls.Add(Me.Label156)
        Me.GroupBox53.Controls.Add(Me.Label157)
        Me.GroupBox53.Controls.Add(Me.Label158)
        Me.GroupBox53.Controls.Add(Me.ShapeContainer8)
        Me.GroupBox53.ForeColor = System.Drawing.Color.Black
        Me.GroupBox53.Location = New System.Drawing.Point(6, 511)
        Me.GroupBox53.Name = "GroupBox53"
        Me.GroupBox53.Size = New System.Drawing.Size(747, 242)
        Me.GroupBox53.TabIndex = 15
        Me.GroupBox53.TabStop = False
        Me.GroupBox53.Text = "内　部"
        '
        'Check老朽内存３６
        '
        Me.Check老朽内存３６.AutoSize = True
        Me.Check老朽内存３６.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存３６.Location = New System.Drawing.Point(563, 82)
        Me.Check老朽内存３６.Name = "Check老朽内存３６"
        Me.Check老朽内存３６.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽内存３６.TabIndex = 115
        Me.Check老朽内存３６.Text = "蟻害"
        Me.Check老朽内存３６.UseVisualStyleBackColor = False
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.BackColor = System.Drawing.SystemColors.Control
        Me.Label159.Location = New System.Drawing.Point(48, 153)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(29, 12)
        Me.Label159.TabIndex = 114
        Me.Label159.Text = "床下"
        '
        'Check老朽内存３５
        '
        Me.Check老朽内存３５.AutoSize = True
        Me.Check老朽内存３５.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存３５.Location = New System.Drawing.Point(498, 82)
        Me.Check老朽内存３５.Name = "Check老朽内存３５"
        Me.Check老朽内存３５.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽内存３５.TabIndex = 109
        Me.Check老朽内存３５.Text = "腐朽"
        Me.Check老朽内存３５.UseVisualStyleBackColor = False
        '
        'Check老朽内存５３
        '
        Me.Check老朽内存５３.AutoSize = True
        Me.Check老朽内存５３.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存５３.Location = New System.Drawing.Point(435, 122)
        Me.Check老朽内存５３.Name = "Check老朽内存５３"
        Me.Check老朽内存５３.Size = New System.Drawing.Size(60, 16)
        Me.Check老朽内存５３.TabIndex = 108
        Me.Check老朽内存５３.Text = "床鳴り"
        Me.Check老朽内存５３.UseVisualStyleBackColor = False
        '
        'Check老朽内存５２
        '
        Me.Check老朽内存５２.AutoSize = True
        Me.Check老朽内存５２.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存５２.Location = New System.Drawing.Point(315, 122)
        Me.Check老朽内存５２.Name = "Check老朽内存５２"
        Me.Check老朽内存５２.Size = New System.Drawing.Size(84, 16)
        Me.Check老朽内存５２.TabIndex = 101
        Me.Check老朽内存５２.Text = "過度の振動"
        Me.Check老朽内存５２.UseVisualStyleBackColor = False
        '
        'Check老朽内存６１
        '
        Me.Check老朽内存６１.AutoSize = True
        Me.Check老朽内存６１.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存６１.Location = New System.Drawing.Point(240, 142)
        Me.Check老朽内存６１.Name = "Check老朽内存６１"
        Me.Check老朽内存６１.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽内存６１.TabIndex = 99
        Me.Check老朽内存６１.Text = "亀裂"
        Me.Check老朽内存６１.UseVisualStyleBackColor = False
        '
        'Check老朽内存５１
        '
        Me.Check老朽内存５１.AutoSize = True
        Me.Check老朽内存５１.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存５１.Location = New System.Drawing.Point(240, 122)
        Me.Check老朽内存５１.Name = "Check老朽内存５１"
        Me.Check老朽内存５１.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽内存５１.TabIndex = 96
        Me.Check老朽内存５１.Text = "傾斜"
        Me.Check老朽内存５１.UseVisualStyleBackColor = False
        '
        'Check老朽内存４３
        '
        Me.Check老朽内存４３.AutoSize = True
        Me.Check老朽内存４３.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存４３.Location = New System.Drawing.Point(435, 102)
        Me.Check老朽内存４３.Name = "Check老朽内存４３"
        Me.Check老朽内存４３.Size = New System.Drawing.Size(60, 16)
        Me.Check老朽内存４３.TabIndex = 91
        Me.Check老朽内存４３.Text = "床鳴り"
        Me.Check老朽内存４３.UseVisualStyleBackColor = False
        '
        'Check老朽内存３４
        '
        Me.Check老朽内存３４.AutoSize = True
        Me.Check老朽内存３４.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存３４.Location = New System.Drawing.Point(435, 82)
        Me.Check老朽内存３４.Name = "Check老朽内存３４"
        Me.Check老朽内存３４.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽内存３４.TabIndex = 90
        Me.Check老朽内存３４.Text = "カビ"
        Me.Check老朽内存３４.UseVisualStyleBackColor = False
        '
        'Check老朽内存２２
        '
        Me.Check老朽内存２２.AutoSize = True
        Me.Check老朽内存２２.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存２２.Location = New System.Drawing.Point(380, 62)
        Me.Check老朽内存２２.Name = "Check老朽内存２２"
        Me.Check老朽内存２２.Size = New System.Drawing.Size(96, 16)
        Me.Check老朽内存２２.TabIndex = 89
        Me.Check老朽内存２２.Text = "タイルの割れ"
        Me.Check老朽内存２２.UseVisualStyleBackColor = False
        '
        'Check老朽内存７１
        '
        Me.Check老朽内存７１.AutoSize = True
        Me.Check老朽内存７１.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存７１.Location = New System.Drawing.Point(240, 162)
        Me.Check老朽内存７１.Name = "Check老朽内存７１"
        Me.Check老朽内存７１.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽内存７１.TabIndex = 88
        Me.Check老朽内存７１.Text = "腐朽"
        Me.Check老朽内存７１.UseVisualStyleBackColor = False
        '
        'Check老朽内存４１
        '
        Me.Check老朽内存４１.AutoSize = True
        Me.Check老朽内存４１.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存４１.Location = New System.Drawing.Point(240, 102)
        Me.Check老朽内存４１.Name = "Check老朽内存４１"
        Me.Check老朽内存４１.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽内存４１.TabIndex = 87
        Me.Check老朽内存４１.Text = "傾斜"
        Me.Check老朽内存４１.UseVisualStyleBackColor = False
        '
        'Check老朽内存３１
        '
        Me.Check老朽内存３１.AutoSize = True
        Me.Check老朽内存３１.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存３１.Location = New System.Drawing.Point(240, 82)
        Me.Check老朽内存３１.Name = "Check老朽内存３１"
        Me.Check老朽内存３１.Size = New System.Drawing.Size(72, 16)
        Me.Check老朽内存３１.TabIndex = 86
        Me.Check老朽内存３１.Text = "水浸み痕"
        Me.Check老朽内存３１.UseVisualStyleBackColor = False
        '
        'Check老朽内存３３
        '
        Me.Check老朽内存３３.AutoSize = True
        Me.Check老朽内存３３.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存３３.Location = New System.Drawing.Point(380, 82)
        Me.Check老朽内存３３.Name = "Check老朽内存３３"
        Me.Check老朽内存３３.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽内存３３.TabIndex = 82
        Me.Check老朽内存３３.Text = "亀裂"
        Me.Check老朽内存３３.UseVisualStyleBackColor = False
        '
        'Check老朽内存１４
        '
        Me.Check老朽内存１４.AutoSize = True
        Me.Check老朽内存１４.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存１４.Location = New System.Drawing.Point(435, 42)
        Me.Check老朽内存１４.Name = "Check老朽内存１４"
        Me.Check老朽内存１４.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽内存１４.TabIndex = 81
        Me.Check老朽内存１４.Text = "カビ"
        Me.Check老朽内存１４.UseVisualStyleBackColor = False
        '
        'Check老朽内存２１
        '
        Me.Check老朽内存２１.AutoSize = True
        Me.Check老朽内存２１.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存２１.Location = New System.Drawing.Point(240, 62)
        Me.Check老朽内存２１.Name = "Check老朽内存２１"
        Me.Check老朽内存２１.Size = New System.Drawing.Size(84, 16)
        Me.Check老朽内存２１.TabIndex = 80
        Me.Check老朽内存２１.Text = "目地の亀裂"
        Me.Check老朽内存２１.UseVisualStyleBackColor = False
        '
        'Check老朽内存１３
        '
        Me.Check老朽内存１３.AutoSize = True
        Me.Check老朽内存１３.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存１３.Location = New System.Drawing.Point(380, 42)
        Me.Check老朽内存１３.Name = "Check老朽内存１３"
        Me.Check老朽内存１３.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽内存１３.TabIndex = 79
        Me.Check老朽内存１３.Text = "亀裂"
        Me.Check老朽内存１３.UseVisualStyleBackColor = False
        '
        'Check老朽内存７３
        '
        Me.Check老朽内存７３.AutoSize = True
        Me.Check老朽内存７３.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存７３.Location = New System.Drawing.Point(380, 162)
        Me.Check老朽内存７３.Name = "Check老朽内存７３"
        Me.Check老朽内存７３.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽内存７３.TabIndex = 78
        Me.Check老朽内存７３.Text = "蟻害"
        Me.Check老朽内存７３.UseVisualStyleBackColor = False
        '
        'Check老朽内存７２
        '
        Me.Check老朽内存７２.AutoSize = True
        Me.Check老朽内存７２.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存７２.Location = New System.Drawing.Point(315, 162)
        Me.Check老朽内存７２.Name = "Check老朽内存７２"
        Me.Check老朽内存７２.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽内存７２.TabIndex = 77
        Me.Check老朽内存７２.Text = "蟻道"
        Me.Check老朽内存７２.UseVisualStyleBackColor = False
        '
        'Check老朽内存３２
        '
        Me.Check老朽内存３２.AutoSize = True
        Me.Check老朽内存３２.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存３２.Location = New System.Drawing.Point(315, 82)
        Me.Check老朽内存３２.Name = "Check老朽内存３２"
        Me.Check老朽内存３２.Size = New System.Drawing.Size(48, 16)
        Me.Check老朽内存３２.TabIndex = 76
        Me.Check老朽内存３２.Text = "変色"
        Me.Check老朽内存３２.UseVisualStyleBackColor = False
        '
        'Check老朽内存４２
        '
        Me.Check老朽内存４２.AutoSize = True
        Me.Check老朽内存４２.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存４２.Location = New System.Drawing.Point(315, 102)
        Me.Check老朽内存４２.Name = "Check老朽内存４２"
        Me.Check老朽内存４２.Size = New System.Drawing.Size(84, 16)
        Me.Check老朽内存４２.TabIndex = 75
        Me.Check老朽内存４２.Text = "過度の振動"
        Me.Check老朽内存４２.UseVisualStyleBackColor = False
        '
        'Check老朽内存１２
        '
        Me.Check老朽内存１２.AutoSize = True
        Me.Check老朽内存１２.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存１２.Location = New System.Drawing.Point(315, 42)
        Me.Check老朽内存１２.Name = "Check老朽内存１２"
        Me.Check老朽内存１２.Size = New System.Drawing.Size(60, 16)
        Me.Check老朽内存１２.TabIndex = 74
        Me.Check老朽内存１２.Text = "はがれ"
        Me.Check老朽内存１２.UseVisualStyleBackColor = False
        '
        'Check老朽内存７０
        '
        Me.Check老朽内存７０.AutoSize = True
        Me.Check老朽内存７０.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存７０.Location = New System.Drawing.Point(198, 162)
        Me.Check老朽内存７０.Name = "Check老朽内存７０"
        Me.Check老朽内存７０.Size = New System.Drawing.Size(15, 14)
        Me.Check老朽内存７０.TabIndex = 71
        Me.Check老朽内存７０.UseVisualStyleBackColor = False
        '
        'Check老朽内存６０
        '
        Me.Check老朽内存６０.AutoSize = True
        Me.Check老朽内存６０.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存６０.Location = New System.Drawing.Point(198, 142)
        Me.Check老朽内存６０.Name = "Check老朽内存６０"
        Me.Check老朽内存６０.Size = New System.Drawing.Size(15, 14)
        Me.Check老朽内存６０.TabIndex = 70
        Me.Check老朽内存６０.UseVisualStyleBackColor = False
        '
        'Check老朽内存５０
        '
        Me.Check老朽内存５０.AutoSize = True
        Me.Check老朽内存５０.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存５０.Location = New System.Drawing.Point(198, 122)
        Me.Check老朽内存５０.Name = "Check老朽内存５０"
        Me.Check老朽内存５０.Size = New System.Drawing.Size(15, 14)
        Me.Check老朽内存５０.TabIndex = 69
        Me.Check老朽内存５０.UseVisualStyleBackColor = False
        '
        'Check老朽内存４０
        '
        Me.Check老朽内存４０.AutoSize = True
        Me.Check老朽内存４０.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存４０.Location = New System.Drawing.Point(198, 102)
        Me.Check老朽内存４０.Name = "Check老朽内存４０"
        Me.Check老朽内存４０.Size = New System.Drawing.Size(15, 14)
        Me.Check老朽内存４０.TabIndex = 68
        Me.Check老朽内存４０.UseVisualStyleBackColor = False
        '
        'Check老朽内存３０
        '
        Me.Check老朽内存３０.AutoSize = True
        Me.Check老朽内存３０.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存３０.Location = New System.Drawing.Point(198, 82)
        Me.Check老朽内存３０.Name = "Check老朽内存３０"
        Me.Check老朽内存３０.Size = New System.Drawing.Size(15, 14)
        Me.Check老朽内存３０.TabIndex = 67
        Me.Check老朽内存３０.UseVisualStyleBackColor = False
        '
        'Check老朽内存２０
        '
        Me.Check老朽内存２０.AutoSize = True
        Me.Check老朽内存２０.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存２０.Location = New System.Drawing.Point(198, 62)
        Me.Check老朽内存２０.Name = "Check老朽内存２０"
        Me.Check老朽内存２０.Size = New System.Drawing.Size(15, 14)
        Me.Check老朽内存２０.TabIndex = 66
        Me.Check老朽内存２０.UseVisualStyleBackColor = False
        '
        'Check老朽内存１０
        '
        Me.Check老朽内存１０.AutoSize = True
        Me.Check老朽内存１０.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存１０.Location = New System.Drawing.Point(198, 42)
        Me.Check老朽内存１０.Name = "Check老朽内存１０"
        Me.Check老朽内存１０.Size = New System.Drawing.Size(15, 14)
        Me.Check老朽内存１０.TabIndex = 65
        Me.Check老朽内存１０.UseVisualStyleBackColor = False
        '
        'Check老朽内存１１
        '
        Me.Check老朽内存１１.AutoSize = True
        Me.Check老朽内存１１.BackColor = System.Drawing.SystemColors.Control
        Me.Check老朽内存１１.Location = New System.Drawing.Point(240, 42)
        Me.Check老朽内存１１.Name = "Check老朽内存１１"
        Me.Check老朽内存１１.Size = New System.Drawing.Size(72, 16)
        Me.Check老朽内存１１.TabIndex = 64
        Me.Check老朽内存１１.Text = "水浸み痕"
        Me.Check老朽内存１１.UseVisualStyleBackColor = False
        '
        'Text老朽内存事象
        '
        Me.Text老朽内存事象.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text老朽内存事象.Location = New System.Drawing.Point(190, 184)
        Me.Text老朽内存事象.Multiline = True
        Me.Text老朽内存事象.Name = "Text老朽内存事象"
        Me.Text老朽内存事象.Size = New System.Drawing.Size(510, 42)
        Me.Text老朽内存事象.TabIndex = 63
        Me.Text老朽内存事象.Tag = "94"
        Me.Text老朽内存事象.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４" & _
            "５６７８９０" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "３" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "４" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "５" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "６"
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.BackColor = System.Drawing.SystemColors.Control
        Me.Label131.Location = New System.Drawing.Point(90, 103)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(41, 12)
        Me.Label131.TabIndex = 62
        Me.Label131.Text = "一般室"
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.BackColor = System.Drawing.SystemColors.Control
        Me.Label139.Location = New System.Drawing.Point(90, 123)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(29, 12)
        Me.Label139.TabIndex = 61
        Me.Label139.Text = "廊下"
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.BackColor = System.Drawing.SystemColors.Control
        Me.Label140.Location = New System.Drawing.Point(90, 143)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(29, 12)
        Me.Label140.TabIndex = 60
        Me.Label140.Text = "基礎"
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.BackColor = System.Drawing.SystemColors.Control
        Me.Label141.Location = New System.Drawing.Point(48, 75)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(29, 12)
        Me.Label141.TabIndex = 59
        Me.Label141.Text = "浴室"
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.BackColor = System.Drawing.SystemColors.Control
        Me.Label142.Location = New System.Drawing.Point(90, 163)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(53, 12)
        Me.Label142.TabIndex = 58
        Me.Label142.Text = "床下部材"
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.BackColor = System.Drawing.SystemColors.Control
        Me.Label143.Location = New System.Drawing.Point(45, 44)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(41, 12)
        Me.Label143.TabIndex = 57
        Me.Label143.Text = "一般室"
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.BackColor = System.Drawing.SystemColors.Control
        Me.Label148.Location = New System.Drawing.Point(48, 115)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(29, 12)
        Me.Label148.TabIndex = 56
        Me.Label148.Text = "床面"
        '
        'Label149
        '
        Me.Label149.BackColor = System.Drawing.SystemColors.Control
        Me.Label149.Location = New System.Drawing.Point(14, 188)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(162, 28)
        Me.Label149.TabIndex = 55
        Me.Label149.Text = "上記のほか、老朽していると思われる部位及び劣化事象"
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.BackColor = System.Drawing.SystemColors.Control
        Me.Label150.Location = New System.Drawing.Point(90, 83)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(65, 12)
        Me.Label150.TabIndex = 54
        Me.Label150.Text = "タイル以外"
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.BackColor = System.Drawing.SystemColors.Control
        Me.Label151.Location = New System.Drawing.Point(18, 133)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(17, 12)
        Me.Label151.TabIndex = 53
        Me.Label151.Text = "床"
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.BackColor = System.Drawing.SystemColors.Control
        Me.Label152.Location = New System.Drawing.Point(90, 43)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(65, 12)
        Me.Label152.TabIndex = 52
        Me.Label152.Text = "内壁、窓下"
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.BackColor = System.Drawing.SystemColors.Control
        Me.Label153.Location = New System.Drawing.Point(90, 63)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(53, 12)
        Me.Label153.TabIndex = 51
        Me.Label153.Text = "タイル壁"
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.BackColor = System.Drawing.SystemColors.Control
        Me.Label154.Location = New System.Drawing.Point(12, 63)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(29, 12)
        Me.Label154.TabIndex = 50
        Me.Label154.Text = "内壁"
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.BackColor = System.Drawing.SystemColors.Control
        Me.Label155.Location = New System.Drawing.Point(440, 23)
        Me.Label155.Name = "Label155"
    End Sub

End Class
