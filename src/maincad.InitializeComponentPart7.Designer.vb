Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Me.Radio接合一般２.Size = New System.Drawing.Size(30, 30)
        Me.Radio接合一般２.TabIndex = 17
        Me.Radio接合一般２.TabStop = True
        Me.Radio接合一般２.Text = "Ⅱ"
        Me.Radio接合一般２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio接合一般２, "羽子板ﾎﾞﾙﾄ、山形ﾌﾟﾚｰﾄVP、かど金物CP-T、CP-L、込み栓")
        Me.Radio接合一般２.UseVisualStyleBackColor = True
        'Radio接合一般１
        Me.Radio接合一般１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接合一般１.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio接合一般１.Location = New System.Drawing.Point(8, 30)
        Me.Radio接合一般１.Name = "Radio接合一般１"
        Me.Radio接合一般１.Size = New System.Drawing.Size(30, 30)
        Me.Radio接合一般１.TabIndex = 16
        Me.Radio接合一般１.TabStop = True
        Me.Radio接合一般１.Text = "Ⅰ"
        Me.Radio接合一般１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio接合一般１, "平12建告1460号に適合する仕様")
        Me.Radio接合一般１.UseVisualStyleBackColor = True
        'Radio接合精密２階４
        Me.Radio接合精密２階４.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接合精密２階４.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio接合精密２階４.Location = New System.Drawing.Point(100, 2)
        Me.Radio接合精密２階４.Name = "Radio接合精密２階４"
        Me.Radio接合精密２階４.Size = New System.Drawing.Size(25, 20)
        Me.Radio接合精密２階４.TabIndex = 30
        Me.Radio接合精密２階４.TabStop = True
        Me.Radio接合精密２階４.Text = "Ⅳ"
        Me.Radio接合精密２階４.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio接合精密２階４, "ほぞ差し、釘打ち、かすがい等")
        Me.Radio接合精密２階４.UseVisualStyleBackColor = True
        'Radio接合精密２階３
        Me.Radio接合精密２階３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接合精密２階３.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio接合精密２階３.Location = New System.Drawing.Point(76, 2)
        Me.Radio接合精密２階３.Name = "Radio接合精密２階３"
        Me.Radio接合精密２階３.Size = New System.Drawing.Size(25, 20)
        Me.Radio接合精密２階３.TabIndex = 29
        Me.Radio接合精密２階３.TabStop = True
        Me.Radio接合精密２階３.Text = "Ⅲ"
        Me.Radio接合精密２階３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio接合精密２階３, "ほぞ差し、釘打ち、かすがい等（構面の両端が、通し柱の場合）")
        Me.Radio接合精密２階３.UseVisualStyleBackColor = True
        'Radio接合精密２階２
        Me.Radio接合精密２階２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接合精密２階２.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio接合精密２階２.Location = New System.Drawing.Point(52, 2)
        Me.Radio接合精密２階２.Name = "Radio接合精密２階２"
        Me.Radio接合精密２階２.Size = New System.Drawing.Size(25, 20)
        Me.Radio接合精密２階２.TabIndex = 28
        Me.Radio接合精密２階２.TabStop = True
        Me.Radio接合精密２階２.Text = "Ⅱ"
        Me.Radio接合精密２階２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio接合精密２階２, "羽子板ﾎﾞﾙﾄ、山形ﾌﾟﾚｰﾄVP、かど金物CP-T、CP-L、込み栓")
        Me.Radio接合精密２階２.UseVisualStyleBackColor = True
        'Radio接合精密２階１
        Me.Radio接合精密２階１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接合精密２階１.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio接合精密２階１.Location = New System.Drawing.Point(28, 2)
        Me.Radio接合精密２階１.Name = "Radio接合精密２階１"
        Me.Radio接合精密２階１.Size = New System.Drawing.Size(25, 20)
        Me.Radio接合精密２階１.TabIndex = 27
        Me.Radio接合精密２階１.TabStop = True
        Me.Radio接合精密２階１.Text = "Ⅰ"
        Me.Radio接合精密２階１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio接合精密２階１, "平12建告1460号に適合する仕様")
        Me.Radio接合精密２階１.UseVisualStyleBackColor = True
        'Radio接合精密３階４
        Me.Radio接合精密３階４.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接合精密３階４.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio接合精密３階４.Location = New System.Drawing.Point(100, 2)
        Me.Radio接合精密３階４.Name = "Radio接合精密３階４"
        Me.Radio接合精密３階４.Size = New System.Drawing.Size(25, 20)
        Me.Radio接合精密３階４.TabIndex = 23
        Me.Radio接合精密３階４.TabStop = True
        Me.Radio接合精密３階４.Text = "Ⅳ"
        Me.Radio接合精密３階４.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio接合精密３階４, "ほぞ差し、釘打ち、かすがい等")
        Me.Radio接合精密３階４.UseVisualStyleBackColor = True
        'Radio接合精密３階３
        Me.Radio接合精密３階３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接合精密３階３.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio接合精密３階３.Location = New System.Drawing.Point(76, 2)
        Me.Radio接合精密３階３.Name = "Radio接合精密３階３"
        Me.Radio接合精密３階３.Size = New System.Drawing.Size(25, 20)
        Me.Radio接合精密３階３.TabIndex = 22
        Me.Radio接合精密３階３.TabStop = True
        Me.Radio接合精密３階３.Text = "Ⅲ"
        Me.Radio接合精密３階３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio接合精密３階３, "ほぞ差し、釘打ち、かすがい等（構面の両端が、通し柱の場合）")
        Me.Radio接合精密３階３.UseVisualStyleBackColor = True
        'Radio接合精密３階２
        Me.Radio接合精密３階２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接合精密３階２.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio接合精密３階２.Location = New System.Drawing.Point(52, 2)
        Me.Radio接合精密３階２.Name = "Radio接合精密３階２"
        Me.Radio接合精密３階２.Size = New System.Drawing.Size(25, 20)
        Me.Radio接合精密３階２.TabIndex = 21
        Me.Radio接合精密３階２.TabStop = True
        Me.Radio接合精密３階２.Text = "Ⅱ"
        Me.Radio接合精密３階２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio接合精密３階２, "羽子板ﾎﾞﾙﾄ、山形ﾌﾟﾚｰﾄVP、かど金物CP-T、CP-L、込み栓")
        Me.Radio接合精密３階２.UseVisualStyleBackColor = True
        'Radio接合精密３階１
        Me.Radio接合精密３階１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接合精密３階１.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio接合精密３階１.Location = New System.Drawing.Point(28, 2)
        Me.Radio接合精密３階１.Name = "Radio接合精密３階１"
        Me.Radio接合精密３階１.Size = New System.Drawing.Size(25, 20)
        Me.Radio接合精密３階１.TabIndex = 20
        Me.Radio接合精密３階１.TabStop = True
        Me.Radio接合精密３階１.Text = "Ⅰ"
        Me.Radio接合精密３階１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio接合精密３階１, "平12建告1460号に適合する仕様")
        Me.Radio接合精密３階１.UseVisualStyleBackColor = True
        'Radio接合精密１階４
        Me.Radio接合精密１階４.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接合精密１階４.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio接合精密１階４.Location = New System.Drawing.Point(100, 2)
        Me.Radio接合精密１階４.Name = "Radio接合精密１階４"
        Me.Radio接合精密１階４.Size = New System.Drawing.Size(25, 20)
        Me.Radio接合精密１階４.TabIndex = 41
        Me.Radio接合精密１階４.TabStop = True
        Me.Radio接合精密１階４.Text = "Ⅳ"
        Me.Radio接合精密１階４.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio接合精密１階４, "ほぞ差し、釘打ち、かすがい等")
        Me.Radio接合精密１階４.UseVisualStyleBackColor = True
        'Radio接合精密１階３
        Me.Radio接合精密１階３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接合精密１階３.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio接合精密１階３.Location = New System.Drawing.Point(76, 2)
        Me.Radio接合精密１階３.Name = "Radio接合精密１階３"
        Me.Radio接合精密１階３.Size = New System.Drawing.Size(25, 20)
        Me.Radio接合精密１階３.TabIndex = 40
        Me.Radio接合精密１階３.TabStop = True
        Me.Radio接合精密１階３.Text = "Ⅲ"
        Me.Radio接合精密１階３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio接合精密１階３, "ほぞ差し、釘打ち、かすがい等（構面の両端が、通し柱の場合）")
        Me.Radio接合精密１階３.UseVisualStyleBackColor = True
        'Radio接合精密１階２
        Me.Radio接合精密１階２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接合精密１階２.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio接合精密１階２.Location = New System.Drawing.Point(52, 2)
        Me.Radio接合精密１階２.Name = "Radio接合精密１階２"
        Me.Radio接合精密１階２.Size = New System.Drawing.Size(25, 20)
        Me.Radio接合精密１階２.TabIndex = 39
        Me.Radio接合精密１階２.TabStop = True
        Me.Radio接合精密１階２.Text = "Ⅱ"
        Me.Radio接合精密１階２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio接合精密１階２, "羽子板ﾎﾞﾙﾄ、山形ﾌﾟﾚｰﾄVP、かど金物CP-T、CP-L、込み栓")
        Me.Radio接合精密１階２.UseVisualStyleBackColor = True
        'Radio接合精密１階１
        Me.Radio接合精密１階１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接合精密１階１.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio接合精密１階１.Location = New System.Drawing.Point(28, 2)
        Me.Radio接合精密１階１.Name = "Radio接合精密１階１"
        Me.Radio接合精密１階１.Size = New System.Drawing.Size(25, 20)
        Me.Radio接合精密１階１.TabIndex = 38
        Me.Radio接合精密１階１.TabStop = True
        Me.Radio接合精密１階１.Text = "Ⅰ"
        Me.Radio接合精密１階１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio接合精密１階１, "平12建告1460号に適合する仕様")
        Me.Radio接合精密１階１.UseVisualStyleBackColor = True
        'Button形状割増係数
        Me.Button形状割増係数.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button形状割増係数.Location = New System.Drawing.Point(67, 16)
        Me.Button形状割増係数.Name = "Button形状割増係数"
        Me.Button形状割増係数.Size = New System.Drawing.Size(18, 20)
        Me.Button形状割増係数.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.Button形状割増係数, "割増係数の説明")
        Me.Button形状割増係数.UseVisualStyleBackColor = False
        'Button接合係数一括変換
        Me.Button接合係数一括変換.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button接合係数一括変換.Location = New System.Drawing.Point(109, 0)
        Me.Button接合係数一括変換.Name = "Button接合係数一括変換"
        Me.Button接合係数一括変換.Size = New System.Drawing.Size(20, 15)
        Me.Button接合係数一括変換.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.Button接合係数一括変換, "接合部仕様の一括変換")
        Me.Button接合係数一括変換.UseVisualStyleBackColor = False
        'Button壁仕設新３０
        Me.Button壁仕設新３０.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕設新３０.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button壁仕設新３０.Location = New System.Drawing.Point(495, 163)
        Me.Button壁仕設新３０.Name = "Button壁仕設新３０"
        Me.Button壁仕設新３０.Size = New System.Drawing.Size(45, 20)
        Me.Button壁仕設新３０.TabIndex = 26
        Me.Button壁仕設新３０.Text = "外要C"
        Me.ToolTip1.SetToolTip(Me.Button壁仕設新３０, "外壁要素からコピー")
        Me.Button壁仕設新３０.UseVisualStyleBackColor = False
        Me.Button壁仕設新３０.Visible = False
        'Button壁仕設新１０
        Me.Button壁仕設新１０.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕設新１０.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button壁仕設新１０.Location = New System.Drawing.Point(493, 138)
        Me.Button壁仕設新１０.Name = "Button壁仕設新１０"
        Me.Button壁仕設新１０.Size = New System.Drawing.Size(45, 20)
        Me.Button壁仕設新１０.TabIndex = 25
        Me.Button壁仕設新１０.Text = "内要C"
        Me.ToolTip1.SetToolTip(Me.Button壁仕設新１０, "内壁要素からコピー")
        Me.Button壁仕設新１０.UseVisualStyleBackColor = False
        Me.Button壁仕設新１０.Visible = False
        'Text軟弱地盤割増
        Me.Text軟弱地盤割増.Location = New System.Drawing.Point(108, 57)
        Me.Text軟弱地盤割増.Name = "Text軟弱地盤割増"
        Me.Text軟弱地盤割増.Size = New System.Drawing.Size(35, 19)
        Me.Text軟弱地盤割増.TabIndex = 9
        Me.Text軟弱地盤割増.Tag = "6"
        Me.ToolTip1.SetToolTip(Me.Text軟弱地盤割増, "1.0以上1.5以下※値を変更したら評点再計算")
        'サブパネルButton
        Me.サブパネルButton.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.サブパネルButton.Location = New System.Drawing.Point(4, 40)
        Me.サブパネルButton.Name = "サブパネルButton"
        Me.サブパネルButton.Size = New System.Drawing.Size(60, 22)
        Me.サブパネルButton.TabIndex = 3
        Me.サブパネルButton.Text = "ｻﾌﾞﾊﾟﾈﾙ"
        Me.ToolTip1.SetToolTip(Me.サブパネルButton, "サブパネル表示")
        Me.サブパネルButton.UseVisualStyleBackColor = True
        'Button評点再計算
        Me.Button評点再計算.BackColor = System.Drawing.SystemColors.Control
        Me.Button評点再計算.Location = New System.Drawing.Point(692, 385)
        Me.Button評点再計算.Name = "Button評点再計算"
        Me.Button評点再計算.Size = New System.Drawing.Size(99, 20)
        Me.Button評点再計算.TabIndex = 35
        Me.Button評点再計算.Text = "評点再計算"
        Me.ToolTip1.SetToolTip(Me.Button評点再計算, "概要等を修正した場合に使用")
        Me.Button評点再計算.UseVisualStyleBackColor = False
        'Button評点
        Me.Button評点.BackColor = System.Drawing.SystemColors.Control
        Me.Button評点.Location = New System.Drawing.Point(692, 366)
        Me.Button評点.Name = "Button評点"
        Me.Button評点.Size = New System.Drawing.Size(38, 20)
        Me.Button評点.TabIndex = 33
        Me.Button評点.Text = "評点"
        Me.ToolTip1.SetToolTip(Me.Button評点, "評点の一覧表を表示")
        Me.Button評点.UseVisualStyleBackColor = False
        'Radio略算必耐２
        Me.Radio略算必耐２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio略算必耐２.Location = New System.Drawing.Point(64, 3)
        Me.Radio略算必耐２.Name = "Radio略算必耐２"
        Me.Radio略算必耐２.Size = New System.Drawing.Size(59, 20)
        Me.Radio略算必耐２.TabIndex = 9
        Me.Radio略算必耐２.TabStop = True
        Me.Radio略算必耐２.Text = "必耐２"
        Me.Radio略算必耐２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio略算必耐２, "表3.3")
        Me.Radio略算必耐２.UseVisualStyleBackColor = True
        'Radio略算必耐１
        Me.Radio略算必耐１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio略算必耐１.Location = New System.Drawing.Point(2, 3)
        Me.Radio略算必耐１.Name = "Radio略算必耐１"
        Me.Radio略算必耐１.Size = New System.Drawing.Size(59, 20)
        Me.Radio略算必耐１.TabIndex = 8
        Me.Radio略算必耐１.TabStop = True
        Me.Radio略算必耐１.Text = "必耐１"
        Me.Radio略算必耐１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio略算必耐１, "表3.1")
        Me.Radio略算必耐１.UseVisualStyleBackColor = True
        'Radio必要耐力４５
        Me.Radio必要耐力４５.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio必要耐力４５.Location = New System.Drawing.Point(39, 13)
        Me.Radio必要耐力４５.Name = "Radio必要耐力４５"
        Me.Radio必要耐力４５.Size = New System.Drawing.Size(35, 20)
        Me.Radio必要耐力４５.TabIndex = 10
        Me.Radio必要耐力４５.TabStop = True
        Me.Radio必要耐力４５.Text = "4/5"
        Me.Radio必要耐力４５.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio必要耐力４５, "小数点第３位を四捨五入")
        Me.Radio必要耐力４５.UseVisualStyleBackColor = True
        'Radio必要耐力切上
        Me.Radio必要耐力切上.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio必要耐力切上.Location = New System.Drawing.Point(3, 13)
        Me.Radio必要耐力切上.Name = "Radio必要耐力切上"
        Me.Radio必要耐力切上.Size = New System.Drawing.Size(37, 20)
        Me.Radio必要耐力切上.TabIndex = 9
        Me.Radio必要耐力切上.TabStop = True
        Me.Radio必要耐力切上.Text = "切上"
        Me.Radio必要耐力切上.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio必要耐力切上, "小数点第３位を切上")
        Me.Radio必要耐力切上.UseVisualStyleBackColor = True
        'Radio建物階数
        Me.Radio建物階数.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio建物階数.Location = New System.Drawing.Point(6, 51)
        Me.Radio建物階数.Name = "Radio建物階数"
        Me.Radio建物階数.Size = New System.Drawing.Size(120, 20)
        Me.Radio建物階数.TabIndex = 9
        Me.Radio建物階数.TabStop = True
        Me.Radio建物階数.Text = "建物の階数"
        Me.Radio建物階数.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio建物階数, "建物の階数による" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "耐力低減係数を採用する")
        Me.Radio建物階数.UseVisualStyleBackColor = True
        'Radio壁位置階数
        Me.Radio壁位置階数.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁位置階数.Location = New System.Drawing.Point(6, 25)
        Me.Radio壁位置階数.Name = "Radio壁位置階数"
        Me.Radio壁位置階数.Size = New System.Drawing.Size(120, 20)
        Me.Radio壁位置階数.TabIndex = 8
        Me.Radio壁位置階数.TabStop = True
        Me.Radio壁位置階数.Text = "壁位置の階数"
        Me.Radio壁位置階数.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio壁位置階数, "各壁の位置による階数として" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "耐力低減係数を採用する")
        Me.Radio壁位置階数.UseVisualStyleBackColor = True
        'Radio床仕様３
        Me.Radio床仕様３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio床仕様３.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio床仕様３.Location = New System.Drawing.Point(4, 34)
        Me.Radio床仕様３.Name = "Radio床仕様３"
        Me.Radio床仕様３.Size = New System.Drawing.Size(25, 20)
        Me.Radio床仕様３.TabIndex = 7
        Me.Radio床仕様３.TabStop = True
        Me.Radio床仕様３.Text = "Ⅲ"
        Me.Radio床仕様３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio床仕様３, "火打ちなし")
        Me.Radio床仕様３.UseVisualStyleBackColor = True
        'Radio床仕様２
        Me.Radio床仕様２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio床仕様２.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio床仕様２.Location = New System.Drawing.Point(30, 15)
        Me.Radio床仕様２.Name = "Radio床仕様２"
        Me.Radio床仕様２.Size = New System.Drawing.Size(25, 20)
        Me.Radio床仕様２.TabIndex = 6
        Me.Radio床仕様２.TabStop = True
        Me.Radio床仕様２.Text = "Ⅱ"
        Me.Radio床仕様２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio床仕様２, "火打ち＋荒板")
        Me.Radio床仕様２.UseVisualStyleBackColor = True
        'Radio床仕様１
        Me.Radio床仕様１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio床仕様１.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio床仕様１.Location = New System.Drawing.Point(4, 15)
        Me.Radio床仕様１.Name = "Radio床仕様１"
        Me.Radio床仕様１.Size = New System.Drawing.Size(25, 20)
        Me.Radio床仕様１.TabIndex = 5
        Me.Radio床仕様１.TabStop = True
        Me.Radio床仕様１.Text = "Ⅰ"
        Me.Radio床仕様１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio床仕様１, "合板")
        Me.Radio床仕様１.UseVisualStyleBackColor = True
        'Radio加筆改完了
        Me.Radio加筆改完了.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio加筆改完了.Location = New System.Drawing.Point(57, 52)
        Me.Radio加筆改完了.Name = "Radio加筆改完了"
        Me.Radio加筆改完了.Size = New System.Drawing.Size(50, 20)
        Me.Radio加筆改完了.TabIndex = 9
        Me.Radio加筆改完了.TabStop = True
        Me.Radio加筆改完了.Text = "改完了"
        Me.Radio加筆改完了.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio加筆改完了, "表紙に「改修工事完了時」と印刷")
        Me.Radio加筆改完了.UseVisualStyleBackColor = True
        'Radio加筆改診断
        Me.Radio加筆改診断.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio加筆改診断.Location = New System.Drawing.Point(57, 32)
        Me.Radio加筆改診断.Name = "Radio加筆改診断"
        Me.Radio加筆改診断.Size = New System.Drawing.Size(50, 20)
        Me.Radio加筆改診断.TabIndex = 8
        Me.Radio加筆改診断.TabStop = True
        Me.Radio加筆改診断.Text = "改診断"
        Me.Radio加筆改診断.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio加筆改診断, "表紙に「改修耐震診断時」と印刷")
        Me.Radio加筆改診断.UseVisualStyleBackColor = True
        'Radio加筆診断時
        Me.Radio加筆診断時.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio加筆診断時.Location = New System.Drawing.Point(57, 12)
        Me.Radio加筆診断時.Name = "Radio加筆診断時"
        Me.Radio加筆診断時.Size = New System.Drawing.Size(50, 20)
        Me.Radio加筆診断時.TabIndex = 7
        Me.Radio加筆診断時.TabStop = True
        Me.Radio加筆診断時.Text = "診断時"
        Me.Radio加筆診断時.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio加筆診断時, "表紙に「耐震診断時」と印刷")
        Me.Radio加筆診断時.UseVisualStyleBackColor = True
        'Radio加筆補強後
        Me.Radio加筆補強後.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio加筆補強後.Location = New System.Drawing.Point(6, 52)
        Me.Radio加筆補強後.Name = "Radio加筆補強後"
        Me.Radio加筆補強後.Size = New System.Drawing.Size(50, 20)
        Me.Radio加筆補強後.TabIndex = 6
        Me.Radio加筆補強後.TabStop = True
        Me.Radio加筆補強後.Text = "補強後"
        Me.Radio加筆補強後.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio加筆補強後, "表紙に「改修補強後」と印刷")
        Me.Radio加筆補強後.UseVisualStyleBackColor = True
        'Radio加筆補強前
        Me.Radio加筆補強前.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio加筆補強前.Location = New System.Drawing.Point(6, 32)
        Me.Radio加筆補強前.Name = "Radio加筆補強前"
        Me.Radio加筆補強前.Size = New System.Drawing.Size(50, 20)
        Me.Radio加筆補強前.TabIndex = 5
        Me.Radio加筆補強前.TabStop = True
        Me.Radio加筆補強前.Text = "補強前"
        Me.Radio加筆補強前.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio加筆補強前, "表紙に「改修補強前」と印刷")
        Me.Radio加筆補強前.UseVisualStyleBackColor = True
        'Radio加筆無し
        Me.Radio加筆無し.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio加筆無し.Location = New System.Drawing.Point(6, 12)
        Me.Radio加筆無し.Name = "Radio加筆無し"
        Me.Radio加筆無し.Size = New System.Drawing.Size(50, 20)
        Me.Radio加筆無し.TabIndex = 4
        Me.Radio加筆無し.TabStop = True
        Me.Radio加筆無し.Text = "無し"
        Me.Radio加筆無し.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio加筆無し, "通常、表紙に何も印刷しない")
        Me.Radio加筆無し.UseVisualStyleBackColor = True
        'Radio枠組工法
        Me.Radio枠組工法.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio枠組工法.Location = New System.Drawing.Point(6, 52)
        Me.Radio枠組工法.Name = "Radio枠組工法"
        Me.Radio枠組工法.Size = New System.Drawing.Size(91, 20)
        Me.Radio枠組工法.TabIndex = 5
        Me.Radio枠組工法.TabStop = True
        Me.Radio枠組工法.Text = "枠組壁工法"
        Me.Radio枠組工法.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio枠組工法, "方法１")
        Me.Radio枠組工法.UseVisualStyleBackColor = True
        'Radio伝統構法
        Me.Radio伝統構法.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio伝統構法.Location = New System.Drawing.Point(6, 32)
        Me.Radio伝統構法.Name = "Radio伝統構法"
        Me.Radio伝統構法.Size = New System.Drawing.Size(91, 20)
        Me.Radio伝統構法.TabIndex = 4
        Me.Radio伝統構法.TabStop = True
        Me.Radio伝統構法.Text = "伝統的構法"
        Me.Radio伝統構法.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio伝統構法, "方法２")
        Me.Radio伝統構法.UseVisualStyleBackColor = True
        'Radio在来軸組
        Me.Radio在来軸組.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio在来軸組.Location = New System.Drawing.Point(6, 12)
        Me.Radio在来軸組.Name = "Radio在来軸組"
        Me.Radio在来軸組.Size = New System.Drawing.Size(91, 20)
        Me.Radio在来軸組.TabIndex = 3
        Me.Radio在来軸組.TabStop = True
        Me.Radio在来軸組.Text = "在来軸組構法"
        Me.Radio在来軸組.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio在来軸組, "方法１")
        Me.Radio在来軸組.UseVisualStyleBackColor = True
        'Button無開口率建物長
        Me.Button無開口率建物長.BackColor = System.Drawing.SystemColors.Control
        Me.Button無開口率建物長.Location = New System.Drawing.Point(171, 17)
        Me.Button無開口率建物長.Name = "Button無開口率建物長"
        Me.Button無開口率建物長.Size = New System.Drawing.Size(122, 20)
        Me.Button無開口率建物長.TabIndex = 36
        Me.Button無開口率建物長.Text = "建物長さ算定"
        Me.ToolTip1.SetToolTip(Me.Button無開口率建物長, "建物長さは注意して採用する")
        Me.Button無開口率建物長.UseVisualStyleBackColor = False
        'Checkαwy3
        Me.Checkαwy3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Checkαwy3.Location = New System.Drawing.Point(235, 34)
        Me.Checkαwy3.Name = "Checkαwy3"
        Me.Checkαwy3.Size = New System.Drawing.Size(30, 22)
        Me.Checkαwy3.TabIndex = 57
        Me.Checkαwy3.Tag = "6"
        Me.Checkαwy3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Checkαwy3, "垂れ壁・腰壁を補強していない耐震補強設計")
        Me.Checkαwy3.UseVisualStyleBackColor = True
        'Checkαwy2
        Me.Checkαwy2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Checkαwy2.Location = New System.Drawing.Point(235, 59)
        Me.Checkαwy2.Name = "Checkαwy2"
        Me.Checkαwy2.Size = New System.Drawing.Size(30, 22)
        Me.Checkαwy2.TabIndex = 56
        Me.Checkαwy2.Tag = "5"
        Me.Checkαwy2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Checkαwy2, "垂れ壁・腰壁を補強していない耐震補強設計")
        Me.Checkαwy2.UseVisualStyleBackColor = True
        'Checkαwy1
        Me.Checkαwy1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Checkαwy1.Location = New System.Drawing.Point(235, 84)
        Me.Checkαwy1.Name = "Checkαwy1"
        Me.Checkαwy1.Size = New System.Drawing.Size(30, 22)
        Me.Checkαwy1.TabIndex = 55
        Me.Checkαwy1.Tag = "4"
        Me.Checkαwy1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Checkαwy1, "垂れ壁・腰壁を補強していない耐震補強設計")
        Me.Checkαwy1.UseVisualStyleBackColor = True
        'Checkαwx3
        Me.Checkαwx3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Checkαwx3.Location = New System.Drawing.Point(235, 34)
        Me.Checkαwx3.Name = "Checkαwx3"
        Me.Checkαwx3.Size = New System.Drawing.Size(30, 22)
        Me.Checkαwx3.TabIndex = 57
        Me.Checkαwx3.Tag = "3"
        Me.Checkαwx3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Checkαwx3, "垂れ壁・腰壁を補強していない耐震補強設計")
        Me.Checkαwx3.UseVisualStyleBackColor = True
        'Checkαwx2
        Me.Checkαwx2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Checkαwx2.Location = New System.Drawing.Point(235, 59)
        Me.Checkαwx2.Name = "Checkαwx2"
        Me.Checkαwx2.Size = New System.Drawing.Size(30, 22)
        Me.Checkαwx2.TabIndex = 56
        Me.Checkαwx2.Tag = "2"
        Me.Checkαwx2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Checkαwx2, "垂れ壁・腰壁を補強していない耐震補強設計")
        Me.Checkαwx2.UseVisualStyleBackColor = True
        'Checkαwx1
        Me.Checkαwx1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Checkαwx1.Location = New System.Drawing.Point(235, 84)
        Me.Checkαwx1.Name = "Checkαwx1"
        Me.Checkαwx1.Size = New System.Drawing.Size(30, 22)
        Me.Checkαwx1.TabIndex = 55
        Me.Checkαwx1.Tag = "1"
        Me.Checkαwx1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Checkαwx1, "垂れ壁・腰壁を補強していない耐震補強設計")
        Me.Checkαwx1.UseVisualStyleBackColor = True
        'ButtonＤＦ元
        Me.ButtonＤＦ元.Location = New System.Drawing.Point(546, 342)
        Me.ButtonＤＦ元.Name = "ButtonＤＦ元"
        Me.ButtonＤＦ元.Size = New System.Drawing.Size(162, 25)
        Me.ButtonＤＦ元.TabIndex = 72
        Me.ButtonＤＦ元.Text = "デフォルト"
        Me.ToolTip1.SetToolTip(Me.ButtonＤＦ元, "床面積算定された" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "デフォルト状態に戻します")
        Me.ButtonＤＦ元.UseVisualStyleBackColor = True
        Me.ButtonＤＦ元.Visible = False
        'Check考慮無床面有
        Me.Check考慮無床面有.AutoSize = True
        Me.Check考慮無床面有.BackColor = System.Drawing.SystemColors.Control
        Me.Check考慮無床面有.Location = New System.Drawing.Point(565, 11)
        Me.Check考慮無床面有.Name = "Check考慮無床面有"
        Me.Check考慮無床面有.Size = New System.Drawing.Size(216, 16)
        Me.Check考慮無床面有.TabIndex = 70
        Me.Check考慮無床面有.Text = "考慮無床面積がある場合の計算方法"
        Me.ToolTip1.SetToolTip(Me.Check考慮無床面有, "必要耐力用床面積の算定方法を変更（操作説明書Dパターン）")
        Me.Check考慮無床面有.UseVisualStyleBackColor = False
        'Button設計者選択
        Me.Button設計者選択.Location = New System.Drawing.Point(284, 20)
        Me.Button設計者選択.Name = "Button設計者選択"
        Me.Button設計者選択.Size = New System.Drawing.Size(170, 21)
        Me.Button設計者選択.TabIndex = 32
        Me.Button設計者選択.Text = "診断者選択"
        Me.ToolTip1.SetToolTip(Me.Button設計者選択, "設計者選択画面を表示")
        Me.Button設計者選択.UseVisualStyleBackColor = True
        'Button壁仕設新１１
        Me.Button壁仕設新１１.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕設新１１.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button壁仕設新１１.Location = New System.Drawing.Point(580, 26)
        Me.Button壁仕設新１１.Name = "Button壁仕設新１１"
        Me.Button壁仕設新１１.Size = New System.Drawing.Size(27, 20)
        Me.Button壁仕設新１１.TabIndex = 24
        Me.Button壁仕設新１１.Tag = "1"
        Me.Button壁仕設新１１.Text = "編"
        Me.ToolTip1.SetToolTip(Me.Button壁仕設新１１, "要素一覧の編集")
        Me.Button壁仕設新１１.UseVisualStyleBackColor = False
        'Button壁仕設新２１
        Me.Button壁仕設新２１.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕設新２１.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button壁仕設新２１.Location = New System.Drawing.Point(580, 56)
        Me.Button壁仕設新２１.Name = "Button壁仕設新２１"
        Me.Button壁仕設新２１.Size = New System.Drawing.Size(27, 20)
        Me.Button壁仕設新２１.TabIndex = 23
        Me.Button壁仕設新２１.Tag = "2"
        Me.Button壁仕設新２１.Text = "編"
        Me.ToolTip1.SetToolTip(Me.Button壁仕設新２１, "要素一覧の編集")
        Me.Button壁仕設新２１.UseVisualStyleBackColor = False
        'Button壁仕設新３１
        Me.Button壁仕設新３１.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕設新３１.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button壁仕設新３１.Location = New System.Drawing.Point(580, 86)
        Me.Button壁仕設新３１.Name = "Button壁仕設新３１"
        Me.Button壁仕設新３１.Size = New System.Drawing.Size(27, 20)
        Me.Button壁仕設新３１.TabIndex = 22
        Me.Button壁仕設新３１.Tag = "3"
        Me.Button壁仕設新３１.Text = "編"
        Me.ToolTip1.SetToolTip(Me.Button壁仕設新３１, "要素一覧の編集")
        Me.Button壁仕設新３１.UseVisualStyleBackColor = False
        'Button他転記1
        Me.Button他転記1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button他転記1.Location = New System.Drawing.Point(5, 45)
        Me.Button他転記1.Name = "Button他転記1"
        Me.Button他転記1.Size = New System.Drawing.Size(65, 20)
        Me.Button他転記1.TabIndex = 58
        Me.Button他転記1.Tag = "4"
        Me.Button他転記1.Text = "その他"
        Me.ToolTip1.SetToolTip(Me.Button他転記1, "外壁要素に転記")
        Me.Button他転記1.UseVisualStyleBackColor = True
        'Button75転記1
        Me.Button75転記1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button75転記1.Location = New System.Drawing.Point(5, 26)
        Me.Button75転記1.Name = "Button75転記1"
        Me.Button75転記1.Size = New System.Drawing.Size(65, 20)
        Me.Button75転記1.TabIndex = 57
        Me.Button75転記1.Tag = "4"
        Me.Button75転記1.Text = "<N75@200"
        Me.ToolTip1.SetToolTip(Me.Button75転記1, "外壁要素に転記")
        Me.Button75転記1.UseVisualStyleBackColor = True
        'Button75転記2
        Me.Button75転記2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button75転記2.Location = New System.Drawing.Point(5, 71)
        Me.Button75転記2.Name = "Button75転記2"
        Me.Button75転記2.Size = New System.Drawing.Size(65, 20)
        Me.Button75転記2.TabIndex = 59
        Me.Button75転記2.Tag = "4"
        Me.Button75転記2.Text = "<N75@200"
        Me.ToolTip1.SetToolTip(Me.Button75転記2, "内壁要素に転記")
        Me.Button75転記2.UseVisualStyleBackColor = True
        'Button他転記2
        Me.Button他転記2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button他転記2.Location = New System.Drawing.Point(5, 90)
        Me.Button他転記2.Name = "Button他転記2"
        Me.Button他転記2.Size = New System.Drawing.Size(65, 20)
        Me.Button他転記2.TabIndex = 60
        Me.Button他転記2.Tag = "4"
        Me.Button他転記2.Text = "その他"
        Me.ToolTip1.SetToolTip(Me.Button他転記2, "内壁要素に転記")
        Me.Button他転記2.UseVisualStyleBackColor = True
        'Radio構造体分類3
        Me.Radio構造体分類3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio構造体分類3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio構造体分類3.Location = New System.Drawing.Point(6, 57)
        Me.Radio構造体分類3.Name = "Radio構造体分類3"
        Me.Radio構造体分類3.Size = New System.Drawing.Size(46, 20)
        Me.Radio構造体分類3.TabIndex = 7
        Me.Radio構造体分類3.TabStop = True
        Me.Radio構造体分類3.Text = "Ⅲ類"
        Me.Radio構造体分類3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio構造体分類3, "一般建築物")
        Me.Radio構造体分類3.UseVisualStyleBackColor = True
        'Radio構造体分類2
        Me.Radio構造体分類2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio構造体分類2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio構造体分類2.Location = New System.Drawing.Point(6, 36)
        Me.Radio構造体分類2.Name = "Radio構造体分類2"
        Me.Radio構造体分類2.Size = New System.Drawing.Size(46, 20)
        Me.Radio構造体分類2.TabIndex = 5
        Me.Radio構造体分類2.TabStop = True
        Me.Radio構造体分類2.Text = "Ⅱ類"
        Me.Radio構造体分類2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio構造体分類2, "官庁施設耐震安全性Ⅱ類")
        Me.Radio構造体分類2.UseVisualStyleBackColor = True
        'Radio構造体分類1
        Me.Radio構造体分類1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio構造体分類1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio構造体分類1.Location = New System.Drawing.Point(6, 15)
        Me.Radio構造体分類1.Name = "Radio構造体分類1"
        Me.Radio構造体分類1.Size = New System.Drawing.Size(46, 20)
        Me.Radio構造体分類1.TabIndex = 4
        Me.Radio構造体分類1.TabStop = True
        Me.Radio構造体分類1.Text = "Ⅰ類"
        Me.Radio構造体分類1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio構造体分類1, "官庁施設耐震安全性Ⅰ類")
        Me.Radio構造体分類1.UseVisualStyleBackColor = True
        'Button制震金具表示
        Me.Button制震金具表示.BackColor = System.Drawing.SystemColors.Control
        Me.Button制震金具表示.Location = New System.Drawing.Point(294, 3)
        Me.Button制震金具表示.Name = "Button制震金具表示"
        Me.Button制震金具表示.Size = New System.Drawing.Size(105, 21)
        Me.Button制震金具表示.TabIndex = 5
        Me.Button制震金具表示.Tag = "3"
        Me.Button制震金具表示.Text = "制震金具表示"
        Me.ToolTip1.SetToolTip(Me.Button制震金具表示, "制震金具入力欄の表示切替")
        Me.Button制震金具表示.UseVisualStyleBackColor = False
        'Button壁仕様切替
        Me.Button壁仕様切替.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕様切替.Location = New System.Drawing.Point(3, 3)
        Me.Button壁仕様切替.Name = "Button壁仕様切替"
        Me.Button壁仕様切替.Size = New System.Drawing.Size(93, 21)
        Me.Button壁仕様切替.TabIndex = 2
        Me.Button壁仕様切替.Tag = "1"
        Me.Button壁仕様切替.Text = "壁仕様欄切替"
        Me.ToolTip1.SetToolTip(Me.Button壁仕様切替, "入力欄の切替表示")
        Me.Button壁仕様切替.UseVisualStyleBackColor = False
        'Panelドラッグドロップ
        Me.Panelドラッグドロップ.AllowDrop = True
        Me.Panelドラッグドロップ.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panelドラッグドロップ.BackColor = System.Drawing.Color.Silver
        Me.Panelドラッグドロップ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panelドラッグドロップ.Controls.Add(Me.Label305)
        Me.Panelドラッグドロップ.Controls.Add(Me.ListBox1)
        Me.Panelドラッグドロップ.Controls.Add(Me.Label334)
        Me.Panelドラッグドロップ.Controls.Add(Me.ButtonDragDrop)
        Me.Panelドラッグドロップ.Location = New System.Drawing.Point(151, 565)
        Me.Panelドラッグドロップ.Name = "Panelドラッグドロップ"
        Me.Panelドラッグドロップ.Size = New System.Drawing.Size(300, 200)
        Me.Panelドラッグドロップ.TabIndex = 53
        Me.ToolTip1.SetToolTip(Me.Panelドラッグドロップ, "Drag&Dropエリア")
        Me.Panelドラッグドロップ.Visible = False
        'Label305
        Me.Label305.AutoSize = True
        Me.Label305.BackColor = System.Drawing.Color.Transparent
        Me.Label305.Location = New System.Drawing.Point(3, 22)
        Me.Label305.Name = "Label305"
        Me.Label305.Size = New System.Drawing.Size(233, 12)
        Me.Label305.TabIndex = 56
        Me.Label305.Text = "キャンセルまたはダブルクリックで閉じる"
        'ListBox1
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(14, 35)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(51, 16)
        Me.ListBox1.Sorted = True
        Me.ListBox1.TabIndex = 54
        Me.ListBox1.Visible = False
        'Label334
        Me.Label334.AutoSize = True
        Me.Label334.BackColor = System.Drawing.Color.Transparent
        Me.Label334.Location = New System.Drawing.Point(3, 3)
        Me.Label334.Name = "Label334"
        Me.Label334.Size = New System.Drawing.Size(101, 12)
        Me.Label334.TabIndex = 4
        Me.Label334.Text = "Drag＆Dropエリア"
        'ButtonDragDrop
        Me.ButtonDragDrop.Location = New System.Drawing.Point(3, 44)
        Me.ButtonDragDrop.Name = "ButtonDragDrop"
        Me.ButtonDragDrop.Size = New System.Drawing.Size(80, 25)
        Me.ButtonDragDrop.TabIndex = 0
        Me.ButtonDragDrop.Text = "キャンセル"
        Me.ButtonDragDrop.UseVisualStyleBackColor = True
        'Panel筋かい表
        Me.Panel筋かい表.BackColor = System.Drawing.Color.Teal
        Me.Panel筋かい表.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel筋かい表.Controls.Add(Me.GroupBox54)
        Me.Panel筋かい表.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel筋かい表.Location = New System.Drawing.Point(69, 201)
        Me.Panel筋かい表.Name = "Panel筋かい表"
        Me.Panel筋かい表.Size = New System.Drawing.Size(93, 90)
        Me.Panel筋かい表.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.Panel筋かい表, "ダブルクリックで非表示")
        Me.Panel筋かい表.Visible = False
        'GroupBox54
        Me.GroupBox54.BackColor = System.Drawing.Color.Teal
        Me.GroupBox54.Controls.Add(Me.Label筋かい階４)
        Me.GroupBox54.Controls.Add(Me.Label筋かい階３)
        Me.GroupBox54.Controls.Add(Me.Label筋かい階１)
        Me.GroupBox54.Controls.Add(Me.Label筋かい階２)
        Me.GroupBox54.Controls.Add(Me.Label筋かい数４)
        Me.GroupBox54.Controls.Add(Me.Label筋かい数３)
        Me.GroupBox54.Controls.Add(Me.Label筋かい数２)
        Me.GroupBox54.Controls.Add(Me.Label筋かい数１)
        Me.GroupBox54.Controls.Add(Me.ShapeContainer3)
        Me.GroupBox54.ForeColor = System.Drawing.Color.White
        Me.GroupBox54.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox54.Name = "GroupBox54"
        Me.GroupBox54.Size = New System.Drawing.Size(83, 79)
        Me.GroupBox54.TabIndex = 0
        Me.GroupBox54.TabStop = False
        Me.GroupBox54.Text = "片筋かい数"
        Me.ToolTip1.SetToolTip(Me.GroupBox54, "ダブルクリックで非表示")
        'Label筋かい階４
        Me.Label筋かい階４.AutoSize = True
        Me.Label筋かい階４.BackColor = System.Drawing.Color.Teal
        Me.Label筋かい階４.Location = New System.Drawing.Point(6, 61)
        Me.Label筋かい階４.Name = "Label筋かい階４"
        Me.Label筋かい階４.Size = New System.Drawing.Size(11, 12)
        Me.Label筋かい階４.TabIndex = 9
        Me.Label筋かい階４.Text = "1"
        Me.Label筋かい階４.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label筋かい階４, "ダブルクリックで非表示")
        'Label筋かい階３
        Me.Label筋かい階３.AutoSize = True
        Me.Label筋かい階３.BackColor = System.Drawing.Color.Teal
        Me.Label筋かい階３.Location = New System.Drawing.Point(6, 46)
        Me.Label筋かい階３.Name = "Label筋かい階３"
        Me.Label筋かい階３.Size = New System.Drawing.Size(11, 12)
        Me.Label筋かい階３.TabIndex = 8
        Me.Label筋かい階３.Text = "1"
        Me.Label筋かい階３.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label筋かい階３, "ダブルクリックで非表示")
        'Label筋かい階１
        Me.Label筋かい階１.AutoSize = True
        Me.Label筋かい階１.BackColor = System.Drawing.Color.Teal
        Me.Label筋かい階１.Location = New System.Drawing.Point(6, 16)
        Me.Label筋かい階１.Name = "Label筋かい階１"
        Me.Label筋かい階１.Size = New System.Drawing.Size(11, 12)
        Me.Label筋かい階１.TabIndex = 7
        Me.Label筋かい階１.Text = "2"
        Me.Label筋かい階１.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label筋かい階１, "ダブルクリックで非表示")
        'Label筋かい階２
        Me.Label筋かい階２.AutoSize = True
        Me.Label筋かい階２.BackColor = System.Drawing.Color.Teal
        Me.Label筋かい階２.Location = New System.Drawing.Point(6, 31)
        Me.Label筋かい階２.Name = "Label筋かい階２"
        Me.Label筋かい階２.Size = New System.Drawing.Size(11, 12)
        Me.Label筋かい階２.TabIndex = 6
        Me.Label筋かい階２.Text = "2"
        Me.Label筋かい階２.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label筋かい階２, "ダブルクリックで非表示")
        'Label筋かい数４
        Me.Label筋かい数４.BackColor = System.Drawing.Color.White
        Me.Label筋かい数４.ForeColor = System.Drawing.Color.Black
        Me.Label筋かい数４.Location = New System.Drawing.Point(46, 61)
        Me.Label筋かい数４.Name = "Label筋かい数４"
        Me.Label筋かい数４.Size = New System.Drawing.Size(32, 12)
        Me.Label筋かい数４.TabIndex = 4
        Me.Label筋かい数４.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label筋かい数３
        Me.Label筋かい数３.BackColor = System.Drawing.Color.White
        Me.Label筋かい数３.ForeColor = System.Drawing.Color.Black
        Me.Label筋かい数３.Location = New System.Drawing.Point(46, 46)
        Me.Label筋かい数３.Name = "Label筋かい数３"
        Me.Label筋かい数３.Size = New System.Drawing.Size(32, 12)
        Me.Label筋かい数３.TabIndex = 3
        Me.Label筋かい数３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label筋かい数２
        Me.Label筋かい数２.BackColor = System.Drawing.Color.White
        Me.Label筋かい数２.ForeColor = System.Drawing.Color.Black
        Me.Label筋かい数２.Location = New System.Drawing.Point(46, 31)
        Me.Label筋かい数２.Name = "Label筋かい数２"
        Me.Label筋かい数２.Size = New System.Drawing.Size(32, 12)
        Me.Label筋かい数２.TabIndex = 2
        Me.Label筋かい数２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label筋かい数１
        Me.Label筋かい数１.BackColor = System.Drawing.Color.White
        Me.Label筋かい数１.ForeColor = System.Drawing.Color.Black
        Me.Label筋かい数１.Location = New System.Drawing.Point(46, 16)
        Me.Label筋かい数１.Name = "Label筋かい数１"
        Me.Label筋かい数１.Size = New System.Drawing.Size(32, 12)
        Me.Label筋かい数１.TabIndex = 1
        Me.Label筋かい数１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'ShapeContainer3
        Me.ShapeContainer3.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer3.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer3.Name = "ShapeContainer3"
        Me.ShapeContainer3.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape14, Me.LineShape13, Me.LineShape12, Me.LineShape11, Me.LineShape10, Me.LineShape9, Me.LineShape8, Me.LineShape7, Me.LineShape6, Me.LineShape5, Me.LineShape4, Me.LineShape3})
        Me.ShapeContainer3.Size = New System.Drawing.Size(77, 61)
        Me.ShapeContainer3.TabIndex = 5
        Me.ShapeContainer3.TabStop = False
        'LineShape14
        Me.LineShape14.BorderColor = System.Drawing.Color.White
        Me.LineShape14.Name = "LineShape14"
        Me.LineShape14.X1 = 33
        Me.LineShape14.X2 = 27
        Me.LineShape14.Y1 = 47
        Me.LineShape14.Y2 = 58
        'LineShape13
        Me.LineShape13.BorderColor = System.Drawing.Color.White
        Me.LineShape13.Name = "LineShape13"
        Me.LineShape13.X1 = 21
        Me.LineShape13.X2 = 27
        Me.LineShape13.Y1 = 47
        Me.LineShape13.Y2 = 58
        'LineShape12
        Me.LineShape12.BorderColor = System.Drawing.Color.White
        Me.LineShape12.Name = "LineShape12"
        Me.LineShape12.X1 = 21
        Me.LineShape12.X2 = 33
        Me.LineShape12.Y1 = 47
        Me.LineShape12.Y2 = 47
    End Sub

End Class
