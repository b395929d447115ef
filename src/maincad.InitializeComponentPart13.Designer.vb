Partial Class maincad
    Inherits System.Windows.Forms.Form

    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart13()
        '
        'Label接合精密１階
        '
        Me.Label接合精密１階.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label接合精密１階.Location = New System.Drawing.Point(3, 6)
        Me.Label接合精密１階.Name = "Label接合精密１階"
        Me.Label接合精密１階.Size = New System.Drawing.Size(25, 12)
        Me.Label接合精密１階.TabIndex = 37
        Me.Label接合精密１階.Text = "１階"
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox7.Controls.Add(Me.Radio接合金物計算無)
        Me.GroupBox7.Controls.Add(Me.Radio接合金物計算有)
        Me.GroupBox7.Controls.Add(Me.Check概要接合部)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Black
        Me.GroupBox7.Location = New System.Drawing.Point(345, 5)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(96, 75)
        Me.GroupBox7.TabIndex = 20
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "接合金物"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox6.Controls.Add(Me.Radio加筆改完了)
        Me.GroupBox6.Controls.Add(Me.Radio加筆改診断)
        Me.GroupBox6.Controls.Add(Me.Radio加筆診断時)
        Me.GroupBox6.Controls.Add(Me.Radio加筆補強後)
        Me.GroupBox6.Controls.Add(Me.Radio加筆補強前)
        Me.GroupBox6.Controls.Add(Me.Radio加筆無し)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Black
        Me.GroupBox6.Location = New System.Drawing.Point(226, 5)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(113, 75)
        Me.GroupBox6.TabIndex = 19
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "表紙に加筆"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox5.Controls.Add(Me.Radio枠組工法)
        Me.GroupBox5.Controls.Add(Me.Radio伝統構法)
        Me.GroupBox5.Controls.Add(Me.Radio在来軸組)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(119, 5)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(101, 75)
        Me.GroupBox5.TabIndex = 18
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "工　法"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.Radio精密診断)
        Me.GroupBox4.Controls.Add(Me.Radio一般診断)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(10, 5)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(103, 75)
        Me.GroupBox4.TabIndex = 17
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "診断方法"
        '
        'Radio精密診断
        '
        Me.Radio精密診断.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio精密診断.Location = New System.Drawing.Point(6, 43)
        Me.Radio精密診断.Name = "Radio精密診断"
        Me.Radio精密診断.Size = New System.Drawing.Size(91, 20)
        Me.Radio精密診断.TabIndex = 3
        Me.Radio精密診断.TabStop = True
        Me.Radio精密診断.Text = "精密診断法１"
        Me.Radio精密診断.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio精密診断.UseVisualStyleBackColor = True
        '
        'Radio一般診断
        '
        Me.Radio一般診断.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio一般診断.Location = New System.Drawing.Point(6, 18)
        Me.Radio一般診断.Name = "Radio一般診断"
        Me.Radio一般診断.Size = New System.Drawing.Size(91, 20)
        Me.Radio一般診断.TabIndex = 2
        Me.Radio一般診断.TabStop = True
        Me.Radio一般診断.Text = "一般診断法"
        Me.Radio一般診断.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio一般診断.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox18.Controls.Add(Me.Text１間寸法)
        Me.GroupBox18.Controls.Add(Me.Label13)
        Me.GroupBox18.ForeColor = System.Drawing.Color.Black
        Me.GroupBox18.Location = New System.Drawing.Point(449, 365)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(81, 39)
        Me.GroupBox18.TabIndex = 16
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "寸法 mm"
        '
        'Text１間寸法
        '
        Me.Text１間寸法.Location = New System.Drawing.Point(33, 15)
        Me.Text１間寸法.Name = "Text１間寸法"
        Me.Text１間寸法.Size = New System.Drawing.Size(45, 19)
        Me.Text１間寸法.TabIndex = 7
        Me.Text１間寸法.Tag = "8"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(3, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(31, 12)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "１間="
        '
        'GroupBox16
        '
        Me.GroupBox16.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox16.Controls.Add(Me.Radio偏心１５)
        Me.GroupBox16.Controls.Add(Me.Radio偏心３０)
        Me.GroupBox16.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox16.ForeColor = System.Drawing.Color.Black
        Me.GroupBox16.Location = New System.Drawing.Point(533, 366)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(79, 39)
        Me.GroupBox16.TabIndex = 14
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "許容偏心率"
        '
        'Radio偏心１５
        '
        Me.Radio偏心１５.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio偏心１５.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio偏心１５.Location = New System.Drawing.Point(40, 15)
        Me.Radio偏心１５.Name = "Radio偏心１５"
        Me.Radio偏心１５.Size = New System.Drawing.Size(35, 20)
        Me.Radio偏心１５.TabIndex = 4
        Me.Radio偏心１５.TabStop = True
        Me.Radio偏心１５.Text = "0.15"
        Me.Radio偏心１５.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio偏心１５.UseVisualStyleBackColor = True
        '
        'Radio偏心３０
        '
        Me.Radio偏心３０.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio偏心３０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio偏心３０.Location = New System.Drawing.Point(5, 15)
        Me.Radio偏心３０.Name = "Radio偏心３０"
        Me.Radio偏心３０.Size = New System.Drawing.Size(35, 20)
        Me.Radio偏心３０.TabIndex = 3
        Me.Radio偏心３０.TabStop = True
        Me.Radio偏心３０.Text = "0.30"
        Me.Radio偏心３０.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio偏心３０.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox15.Controls.Add(Me.Check９００未満算定)
        Me.GroupBox15.ForeColor = System.Drawing.Color.Black
        Me.GroupBox15.Location = New System.Drawing.Point(310, 365)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(133, 39)
        Me.GroupBox15.TabIndex = 13
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "L=600～900mm未満壁"
        '
        'Check９００未満算定
        '
        Me.Check９００未満算定.AutoSize = True
        Me.Check９００未満算定.Location = New System.Drawing.Point(8, 18)
        Me.Check９００未満算定.Name = "Check９００未満算定"
        Me.Check９００未満算定.Size = New System.Drawing.Size(120, 16)
        Me.Check９００未満算定.TabIndex = 6
        Me.Check９００未満算定.Text = "耐力壁として算定"
        Me.Check９００未満算定.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox14.Controls.Add(Me.Check非木造割増)
        Me.GroupBox14.Controls.Add(Me.Radio３階建)
        Me.GroupBox14.Controls.Add(Me.Radio２階建)
        Me.GroupBox14.Controls.Add(Me.Radio平家建)
        Me.GroupBox14.ForeColor = System.Drawing.Color.Black
        Me.GroupBox14.Location = New System.Drawing.Point(310, 272)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(133, 87)
        Me.GroupBox14.TabIndex = 12
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "階数"
        '
        'Check非木造割増
        '
        Me.Check非木造割増.AutoSize = True
        Me.Check非木造割増.Location = New System.Drawing.Point(8, 62)
        Me.Check非木造割増.Name = "Check非木造割増"
        Me.Check非木造割増.Size = New System.Drawing.Size(108, 16)
        Me.Check非木造割増.TabIndex = 5
        Me.Check非木造割増.Text = "１階非木造割増"
        Me.Check非木造割増.UseVisualStyleBackColor = True
        '
        'Radio３階建
        '
        Me.Radio３階建.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio３階建.Location = New System.Drawing.Point(66, 15)
        Me.Radio３階建.Name = "Radio３階建"
        Me.Radio３階建.Size = New System.Drawing.Size(59, 20)
        Me.Radio３階建.TabIndex = 4
        Me.Radio３階建.TabStop = True
        Me.Radio３階建.Text = "３階建"
        Me.Radio３階建.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio３階建.UseVisualStyleBackColor = True
        '
        'Radio２階建
        '
        Me.Radio２階建.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio２階建.Location = New System.Drawing.Point(8, 15)
        Me.Radio２階建.Name = "Radio２階建"
        Me.Radio２階建.Size = New System.Drawing.Size(59, 20)
        Me.Radio２階建.TabIndex = 3
        Me.Radio２階建.TabStop = True
        Me.Radio２階建.Text = "２階建"
        Me.Radio２階建.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio２階建.UseVisualStyleBackColor = True
        '
        'Radio平家建
        '
        Me.Radio平家建.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio平家建.Location = New System.Drawing.Point(8, 36)
        Me.Radio平家建.Name = "Radio平家建"
        Me.Radio平家建.Size = New System.Drawing.Size(59, 20)
        Me.Radio平家建.TabIndex = 2
        Me.Radio平家建.TabStop = True
        Me.Radio平家建.Text = "平家建"
        Me.Radio平家建.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio平家建.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox13.Controls.Add(Me.Text建物仕様外壁)
        Me.GroupBox13.Controls.Add(Me.Text建物仕様屋根)
        Me.GroupBox13.Controls.Add(Me.Label2)
        Me.GroupBox13.Controls.Add(Me.Label1)
        Me.GroupBox13.Controls.Add(Me.Radio非常に重い建物)
        Me.GroupBox13.Controls.Add(Me.Radio重い建物)
        Me.GroupBox13.Controls.Add(Me.Radio軽い建物)
        Me.GroupBox13.ForeColor = System.Drawing.Color.Black
        Me.GroupBox13.Location = New System.Drawing.Point(10, 272)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(294, 132)
        Me.GroupBox13.TabIndex = 11
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "建物仕様"
        '
        'Text建物仕様外壁
        '
        Me.Text建物仕様外壁.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text建物仕様外壁.Location = New System.Drawing.Point(48, 103)
        Me.Text建物仕様外壁.Name = "Text建物仕様外壁"
        Me.Text建物仕様外壁.Size = New System.Drawing.Size(233, 19)
        Me.Text建物仕様外壁.TabIndex = 8
        Me.Text建物仕様外壁.Tag = "2"
        '
        'Text建物仕様屋根
        '
        Me.Text建物仕様屋根.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text建物仕様屋根.Location = New System.Drawing.Point(48, 78)
        Me.Text建物仕様屋根.Name = "Text建物仕様屋根"
        Me.Text建物仕様屋根.Size = New System.Drawing.Size(233, 19)
        Me.Text建物仕様屋根.TabIndex = 7
        Me.Text建物仕様屋根.Tag = "1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "外壁"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 81)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "屋根"
        '
        'Radio非常に重い建物
        '
        Me.Radio非常に重い建物.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio非常に重い建物.Location = New System.Drawing.Point(12, 53)
        Me.Radio非常に重い建物.Name = "Radio非常に重い建物"
        Me.Radio非常に重い建物.Size = New System.Drawing.Size(270, 20)
        Me.Radio非常に重い建物.TabIndex = 4
        Me.Radio非常に重い建物.TabStop = True
        Me.Radio非常に重い建物.Text = "非常に重い建物（土葺瓦屋根など）"
        Me.Radio非常に重い建物.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio非常に重い建物.UseVisualStyleBackColor = True
        '
        'Radio重い建物
        '
        Me.Radio重い建物.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio重い建物.Location = New System.Drawing.Point(12, 33)
        Me.Radio重い建物.Name = "Radio重い建物"
        Me.Radio重い建物.Size = New System.Drawing.Size(270, 20)
        Me.Radio重い建物.TabIndex = 3
        Me.Radio重い建物.TabStop = True
        Me.Radio重い建物.Text = "重い建物（桟瓦葺などの屋根）"
        Me.Radio重い建物.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio重い建物.UseVisualStyleBackColor = True
        '
        'Radio軽い建物
        '
        Me.Radio軽い建物.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio軽い建物.Location = New System.Drawing.Point(12, 13)
        Me.Radio軽い建物.Name = "Radio軽い建物"
        Me.Radio軽い建物.Size = New System.Drawing.Size(270, 20)
        Me.Radio軽い建物.TabIndex = 2
        Me.Radio軽い建物.TabStop = True
        Me.Radio軽い建物.Text = "軽い建物（金属板・スレート葺などの屋根）"
        Me.Radio軽い建物.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio軽い建物.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox8.Controls.Add(Me.Text軟弱地盤割増)
        Me.GroupBox8.Controls.Add(Me.Check軟弱地盤)
        Me.GroupBox8.Controls.Add(Me.Radio３種地盤)
        Me.GroupBox8.Controls.Add(Me.Radio２種地盤)
        Me.GroupBox8.Controls.Add(Me.Radio１種地盤)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Black
        Me.GroupBox8.Location = New System.Drawing.Point(10, 179)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(151, 87)
        Me.GroupBox8.TabIndex = 6
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "地盤種別"
        '
        'Check軟弱地盤
        '
        Me.Check軟弱地盤.Location = New System.Drawing.Point(89, 27)
        Me.Check軟弱地盤.Name = "Check軟弱地盤"
        Me.Check軟弱地盤.Size = New System.Drawing.Size(60, 28)
        Me.Check軟弱地盤.TabIndex = 4
        Me.Check軟弱地盤.Text = "軟弱地盤割増"
        Me.Check軟弱地盤.UseVisualStyleBackColor = True
        '
        'Radio３種地盤
        '
        Me.Radio３種地盤.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio３種地盤.Location = New System.Drawing.Point(8, 57)
        Me.Radio３種地盤.Name = "Radio３種地盤"
        Me.Radio３種地盤.Size = New System.Drawing.Size(77, 20)
        Me.Radio３種地盤.TabIndex = 3
        Me.Radio３種地盤.TabStop = True
        Me.Radio３種地盤.Text = "第３種地盤"
        Me.Radio３種地盤.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio３種地盤.UseVisualStyleBackColor = True
        '
        'Radio２種地盤
        '
        Me.Radio２種地盤.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio２種地盤.Location = New System.Drawing.Point(8, 36)
        Me.Radio２種地盤.Name = "Radio２種地盤"
        Me.Radio２種地盤.Size = New System.Drawing.Size(77, 20)
        Me.Radio２種地盤.TabIndex = 2
        Me.Radio２種地盤.TabStop = True
        Me.Radio２種地盤.Text = "第２種地盤"
        Me.Radio２種地盤.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio２種地盤.UseVisualStyleBackColor = True
        '
        'Radio１種地盤
        '
        Me.Radio１種地盤.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio１種地盤.Location = New System.Drawing.Point(8, 15)
        Me.Radio１種地盤.Name = "Radio１種地盤"
        Me.Radio１種地盤.Size = New System.Drawing.Size(77, 20)
        Me.Radio１種地盤.TabIndex = 1
        Me.Radio１種地盤.TabStop = True
        Me.Radio１種地盤.Text = "第１種地盤"
        Me.Radio１種地盤.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio１種地盤.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.Group制震金具)
        Me.TabPage2.Controls.Add(Me.Panel6)
        Me.TabPage2.Controls.Add(Me.Panel5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(824, 575)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "　壁の仕様　"
        '
        'Group制震金具
        '
        Me.Group制震金具.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Group制震金具.BackColor = System.Drawing.SystemColors.Control
        Me.Group制震金具.Controls.Add(Me.GroupBox36)
        Me.Group制震金具.Controls.Add(Me.GroupBox35)
        Me.Group制震金具.ForeColor = System.Drawing.Color.Black
        Me.Group制震金具.Location = New System.Drawing.Point(121, 40)
        Me.Group制震金具.Name = "Group制震金具"
        Me.Group制震金具.Size = New System.Drawing.Size(618, 135)
        Me.Group制震金具.TabIndex = 6
        Me.Group制震金具.TabStop = False
        Me.Group制震金具.Text = "制震金具"
        Me.Group制震金具.Visible = False
        '
        'GroupBox36
        '
        Me.GroupBox36.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox36.Controls.Add(Me.Button制震仕口読込)
        Me.GroupBox36.Controls.Add(Me.Button制震仕口登録)
        Me.GroupBox36.Controls.Add(Me.Text制震仕口剛性)
        Me.GroupBox36.Controls.Add(Me.Text制震仕口耐力)
        Me.GroupBox36.Controls.Add(Me.Label制震仕1)
        Me.GroupBox36.Controls.Add(Me.Label制震仕3)
        Me.GroupBox36.Controls.Add(Me.Label制震仕2)
        Me.GroupBox36.Controls.Add(Me.Text制震仕口)
        Me.GroupBox36.Controls.Add(Me.Check制震仕口)
        Me.GroupBox36.ForeColor = System.Drawing.Color.Black
        Me.GroupBox36.Location = New System.Drawing.Point(313, 14)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(296, 110)
        Me.GroupBox36.TabIndex = 1
        Me.GroupBox36.TabStop = False
        '
        'Button制震仕口読込
        '
        Me.Button制震仕口読込.BackColor = System.Drawing.SystemColors.Control
        Me.Button制震仕口読込.Location = New System.Drawing.Point(469, 64)
        Me.Button制震仕口読込.Name = "Button制震仕口読込"
        Me.Button制震仕口読込.Size = New System.Drawing.Size(86, 20)
        Me.Button制震仕口読込.TabIndex = 79
        Me.Button制震仕口読込.Text = "Def読込"
        Me.Button制震仕口読込.UseVisualStyleBackColor = False
        Me.Button制震仕口読込.Visible = False
        '
        'Button制震仕口登録
        '
        Me.Button制震仕口登録.BackColor = System.Drawing.SystemColors.Control
        Me.Button制震仕口登録.Location = New System.Drawing.Point(473, 85)
        Me.Button制震仕口登録.Name = "Button制震仕口登録"
        Me.Button制震仕口登録.Size = New System.Drawing.Size(86, 20)
        Me.Button制震仕口登録.TabIndex = 78
        Me.Button制震仕口登録.Text = "Def登録"
        Me.Button制震仕口登録.UseVisualStyleBackColor = False
        Me.Button制震仕口登録.Visible = False
        '
        'Text制震仕口剛性
        '
        Me.Text制震仕口剛性.Location = New System.Drawing.Point(191, 83)
        Me.Text制震仕口剛性.Name = "Text制震仕口剛性"
        Me.Text制震仕口剛性.Size = New System.Drawing.Size(89, 19)
        Me.Text制震仕口剛性.TabIndex = 76
        Me.Text制震仕口剛性.Tag = "16"
        '
        'Text制震仕口耐力
        '
        Me.Text制震仕口耐力.Location = New System.Drawing.Point(191, 58)
        Me.Text制震仕口耐力.Name = "Text制震仕口耐力"
        Me.Text制震仕口耐力.Size = New System.Drawing.Size(89, 19)
        Me.Text制震仕口耐力.TabIndex = 75
        Me.Text制震仕口耐力.Tag = "15"
        '
        'Label制震仕1
        '
        Me.Label制震仕1.AutoSize = True
        Me.Label制震仕1.BackColor = System.Drawing.SystemColors.Control
        Me.Label制震仕1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label制震仕1.Location = New System.Drawing.Point(10, 19)
        Me.Label制震仕1.Name = "Label制震仕1"
        Me.Label制震仕1.Size = New System.Drawing.Size(125, 12)
        Me.Label制震仕1.TabIndex = 74
        Me.Label制震仕1.Text = "メーカー名及び製品名"
        Me.Label制震仕1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label制震仕3
        '
        Me.Label制震仕3.AutoSize = True
        Me.Label制震仕3.BackColor = System.Drawing.SystemColors.Control
        Me.Label制震仕3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label制震仕3.Location = New System.Drawing.Point(67, 86)
        Me.Label制震仕3.Name = "Label制震仕3"
        Me.Label制震仕3.Size = New System.Drawing.Size(95, 12)
        Me.Label制震仕3.TabIndex = 73
        Me.Label制震仕3.Text = "基準剛性 kN/rad"
        Me.Label制震仕3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label制震仕2
        '
        Me.Label制震仕2.AutoSize = True
        Me.Label制震仕2.BackColor = System.Drawing.SystemColors.Control
        Me.Label制震仕2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label制震仕2.Location = New System.Drawing.Point(67, 60)
        Me.Label制震仕2.Name = "Label制震仕2"
        Me.Label制震仕2.Size = New System.Drawing.Size(71, 12)
        Me.Label制震仕2.TabIndex = 72
        Me.Label制震仕2.Text = "基準耐力 kN"
        Me.Label制震仕2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Text制震仕口
        '
        Me.Text制震仕口.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text制震仕口.Location = New System.Drawing.Point(10, 34)
        Me.Text制震仕口.Name = "Text制震仕口"
        Me.Text制震仕口.Size = New System.Drawing.Size(270, 19)
        Me.Text制震仕口.TabIndex = 2
        Me.Text制震仕口.Tag = "14"
        '
        'Check制震仕口
        '
        Me.Check制震仕口.AutoSize = True
        Me.Check制震仕口.Location = New System.Drawing.Point(10, 0)
        Me.Check制震仕口.Name = "Check制震仕口"
        Me.Check制震仕口.Size = New System.Drawing.Size(204, 16)
        Me.Check制震仕口.TabIndex = 0
        Me.Check制震仕口.Text = "制震金具（仕口タイプ）　１箇所"
        Me.Check制震仕口.UseVisualStyleBackColor = True
        '
        'GroupBox35
        '
        Me.GroupBox35.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox35.Controls.Add(Me.Label制震壁4)
        Me.GroupBox35.Controls.Add(Me.Label233)
        Me.GroupBox35.Controls.Add(Me.Button制震壁付)
        Me.GroupBox35.Controls.Add(Me.Text制震壁付間隔)
        Me.GroupBox35.Controls.Add(Me.Text制震壁付剛性)
        Me.GroupBox35.Controls.Add(Me.Text制震壁付耐力)
        Me.GroupBox35.Controls.Add(Me.Label制震壁3)
        Me.GroupBox35.Controls.Add(Me.Label制震壁2)
        Me.GroupBox35.Controls.Add(Me.Label制震壁1)
        Me.GroupBox35.Controls.Add(Me.Text制震壁付)
        Me.GroupBox35.Controls.Add(Me.Combo制震壁付)
        Me.GroupBox35.Controls.Add(Me.Check制震壁付)
        Me.GroupBox35.ForeColor = System.Drawing.Color.Black
        Me.GroupBox35.Location = New System.Drawing.Point(10, 15)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(296, 110)
        Me.GroupBox35.TabIndex = 0
        Me.GroupBox35.TabStop = False
        '
        'Label制震壁4
        '
        Me.Label制震壁4.AutoSize = True
        Me.Label制震壁4.BackColor = System.Drawing.SystemColors.Control
        Me.Label制震壁4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label制震壁4.Location = New System.Drawing.Point(10, 19)
        Me.Label制震壁4.Name = "Label制震壁4"
        Me.Label制震壁4.Size = New System.Drawing.Size(125, 12)
        Me.Label制震壁4.TabIndex = 80
        Me.Label制震壁4.Text = "メーカー名及び製品名"
        Me.Label制震壁4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label233
        '
        Me.Label233.AutoSize = True
        Me.Label233.BackColor = System.Drawing.Color.Yellow
        Me.Label233.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label233.Location = New System.Drawing.Point(485, 4)
        Me.Label233.Name = "Label233"
        Me.Label233.Size = New System.Drawing.Size(53, 12)
        Me.Label233.TabIndex = 79
        Me.Label233.Text = "基準耐力"
        Me.Label233.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label233.Visible = False
        '
        'Button制震壁付
        '
        Me.Button制震壁付.BackColor = System.Drawing.SystemColors.Control
        Me.Button制震壁付.Location = New System.Drawing.Point(526, 57)
        Me.Button制震壁付.Name = "Button制震壁付"
        Me.Button制震壁付.Size = New System.Drawing.Size(86, 20)
        Me.Button制震壁付.TabIndex = 78
        Me.Button制震壁付.Text = "設定"
        Me.Button制震壁付.UseVisualStyleBackColor = False
        Me.Button制震壁付.Visible = False
        '
        'Text制震壁付間隔
        '
        Me.Text制震壁付間隔.Location = New System.Drawing.Point(432, 73)
        Me.Text制震壁付間隔.Name = "Text制震壁付間隔"
        Me.Text制震壁付間隔.Size = New System.Drawing.Size(89, 19)
        Me.Text制震壁付間隔.TabIndex = 77
        Me.Text制震壁付間隔.Visible = False
        '
        'Text制震壁付剛性
        '
        Me.Text制震壁付剛性.Location = New System.Drawing.Point(191, 83)
        Me.Text制震壁付剛性.Name = "Text制震壁付剛性"
        Me.Text制震壁付剛性.Size = New System.Drawing.Size(89, 19)
        Me.Text制震壁付剛性.TabIndex = 76
        Me.Text制震壁付剛性.Tag = "13"
        '
        'Text制震壁付耐力
        '
        Me.Text制震壁付耐力.Location = New System.Drawing.Point(191, 58)
        Me.Text制震壁付耐力.Name = "Text制震壁付耐力"
        Me.Text制震壁付耐力.Size = New System.Drawing.Size(89, 19)
        Me.Text制震壁付耐力.TabIndex = 75
        Me.Text制震壁付耐力.Tag = "12"
        '
        'Label制震壁3
        '
        Me.Label制震壁3.AutoSize = True
        Me.Label制震壁3.BackColor = System.Drawing.SystemColors.Control
        Me.Label制震壁3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label制震壁3.Location = New System.Drawing.Point(320, 76)
        Me.Label制震壁3.Name = "Label制震壁3"
        Me.Label制震壁3.Size = New System.Drawing.Size(77, 12)
        Me.Label制震壁3.TabIndex = 74
        Me.Label制震壁3.Text = "基準柱間隔 m"
        Me.Label制震壁3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label制震壁3.Visible = False
        '
        'Label制震壁2
        '
        Me.Label制震壁2.AutoSize = True
        Me.Label制震壁2.BackColor = System.Drawing.SystemColors.Control
        Me.Label制震壁2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label制震壁2.Location = New System.Drawing.Point(67, 86)
        Me.Label制震壁2.Name = "Label制震壁2"
        Me.Label制震壁2.Size = New System.Drawing.Size(107, 12)
        Me.Label制震壁2.TabIndex = 73
        Me.Label制震壁2.Text = "基準剛性 kN/rad/m"
        Me.Label制震壁2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label制震壁1
        '
        Me.Label制震壁1.AutoSize = True
        Me.Label制震壁1.BackColor = System.Drawing.SystemColors.Control
        Me.Label制震壁1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label制震壁1.Location = New System.Drawing.Point(67, 60)
        Me.Label制震壁1.Name = "Label制震壁1"
        Me.Label制震壁1.Size = New System.Drawing.Size(83, 12)
        Me.Label制震壁1.TabIndex = 72
        Me.Label制震壁1.Text = "基準耐力 kN/m"
        Me.Label制震壁1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Text制震壁付
        '
        Me.Text制震壁付.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text制震壁付.Location = New System.Drawing.Point(10, 34)
        Me.Text制震壁付.Name = "Text制震壁付"
        Me.Text制震壁付.Size = New System.Drawing.Size(270, 19)
        Me.Text制震壁付.TabIndex = 2
        Me.Text制震壁付.Tag = "11"
        '
        'Combo制震壁付
        '
        Me.Combo制震壁付.FormattingEnabled = True
        Me.Combo制震壁付.Location = New System.Drawing.Point(530, 82)
        Me.Combo制震壁付.Name = "Combo制震壁付"
        Me.Combo制震壁付.Size = New System.Drawing.Size(270, 20)
        Me.Combo制震壁付.TabIndex = 1
        Me.Combo制震壁付.Visible = False
        '
        'Check制震壁付
        '
        Me.Check制震壁付.AutoSize = True
        Me.Check制震壁付.Location = New System.Drawing.Point(10, 0)
        Me.Check制震壁付.Name = "Check制震壁付"
        Me.Check制震壁付.Size = New System.Drawing.Size(276, 16)
        Me.Check制震壁付.TabIndex = 0
        Me.Check制震壁付.Text = "制震金具（壁取付タイプ）　１ｍ当たりに換算"
        Me.Check制震壁付.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.Button制震金具表示)
        Me.Panel6.Controls.Add(Me.Button壁倍率算定)
        Me.Panel6.Controls.Add(Me.Button仕様複写)
        Me.Panel6.Controls.Add(Me.Button壁仕様切替)
        Me.Panel6.Location = New System.Drawing.Point(208, 8)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(407, 33)
        Me.Panel6.TabIndex = 5
        '
        'Button壁倍率算定
        '
        Me.Button壁倍率算定.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁倍率算定.Location = New System.Drawing.Point(197, 3)
        Me.Button壁倍率算定.Name = "Button壁倍率算定"
        Me.Button壁倍率算定.Size = New System.Drawing.Size(93, 21)
        Me.Button壁倍率算定.TabIndex = 4
        Me.Button壁倍率算定.Tag = "3"
        Me.Button壁倍率算定.Text = "壁倍率算定"
        Me.Button壁倍率算定.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel5.AutoScroll = True
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.Panel特殊壁)
        Me.Panel5.Location = New System.Drawing.Point(3, 47)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(818, 515)
        Me.Panel5.TabIndex = 4
        '
        'Panel特殊壁
        '
        Me.Panel特殊壁.BackColor = System.Drawing.SystemColors.Control
        Me.Panel特殊壁.Controls.Add(Me.Button壁訂正Ｔ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁訂正Ｓ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁訂正Ｒ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁訂正Ｑ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁訂正Ｐ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁訂正Ｏ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁訂正Ｎ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁訂正Ｍ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁訂正Ｌ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁訂正Ｋ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁訂正Ｊ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁訂正Ｉ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁訂正Ｈ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁訂正Ｇ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁訂正Ｆ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁訂正Ｅ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁訂正Ｄ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁訂正Ｃ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁訂正Ｂ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁訂正Ａ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁複写Ｔ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁複写Ｓ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁複写Ｒ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁複写Ｑ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁複写Ｐ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁複写Ｏ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁複写Ｎ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁複写Ｍ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁複写Ｌ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁複写Ｋ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁複写Ｊ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁複写Ｉ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁複写Ｈ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁複写Ｇ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁複写Ｆ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁複写Ｅ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁複写Ｄ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁複写Ｃ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁複写Ｂ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁仕様Ｔ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁仕様Ｓ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁仕様Ｒ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁仕様Ｑ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁仕様Ｐ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁仕様Ｏ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁仕様Ｎ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁仕様Ｍ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁仕様Ｌ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁仕様Ｋ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁仕様Ｊ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁仕様Ｉ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁仕様Ｈ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁仕様Ｇ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁仕様Ｆ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁仕様Ｅ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁仕様Ｄ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁仕様Ｃ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁仕様Ｂ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁複写Ａ)
        Me.Panel特殊壁.Controls.Add(Me.Button壁仕様Ａ)
        Me.Panel特殊壁.Controls.Add(Me.Picture特殊壁)
        Me.Panel特殊壁.Location = New System.Drawing.Point(10, 0)
        Me.Panel特殊壁.Name = "Panel特殊壁"
        Me.Panel特殊壁.Size = New System.Drawing.Size(795, 2390)
        Me.Panel特殊壁.TabIndex = 3
        '
        'Button壁訂正Ｔ
        '
        Me.Button壁訂正Ｔ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁訂正Ｔ.Location = New System.Drawing.Point(593, 258)
        Me.Button壁訂正Ｔ.Name = "Button壁訂正Ｔ"
        Me.Button壁訂正Ｔ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁訂正Ｔ.TabIndex = 60
        Me.Button壁訂正Ｔ.Tag = "20"
        Me.Button壁訂正Ｔ.Text = "訂　正"
        Me.Button壁訂正Ｔ.UseVisualStyleBackColor = False
        '
        'Button壁訂正Ｓ
        '
        Me.Button壁訂正Ｓ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁訂正Ｓ.Location = New System.Drawing.Point(593, 233)
        Me.Button壁訂正Ｓ.Name = "Button壁訂正Ｓ"
        Me.Button壁訂正Ｓ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁訂正Ｓ.TabIndex = 59
        Me.Button壁訂正Ｓ.Tag = "19"
        Me.Button壁訂正Ｓ.Text = "訂　正"
        Me.Button壁訂正Ｓ.UseVisualStyleBackColor = False
        '
        'Button壁訂正Ｒ
        '
        Me.Button壁訂正Ｒ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁訂正Ｒ.Location = New System.Drawing.Point(594, 206)
        Me.Button壁訂正Ｒ.Name = "Button壁訂正Ｒ"
        Me.Button壁訂正Ｒ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁訂正Ｒ.TabIndex = 58
        Me.Button壁訂正Ｒ.Tag = "18"
        Me.Button壁訂正Ｒ.Text = "訂　正"
        Me.Button壁訂正Ｒ.UseVisualStyleBackColor = False
        '
        'Button壁訂正Ｑ
        '
        Me.Button壁訂正Ｑ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁訂正Ｑ.Location = New System.Drawing.Point(594, 178)
        Me.Button壁訂正Ｑ.Name = "Button壁訂正Ｑ"
        Me.Button壁訂正Ｑ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁訂正Ｑ.TabIndex = 57
        Me.Button壁訂正Ｑ.Tag = "17"
        Me.Button壁訂正Ｑ.Text = "訂　正"
        Me.Button壁訂正Ｑ.UseVisualStyleBackColor = False
        '
        'Button壁訂正Ｐ
        '
        Me.Button壁訂正Ｐ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁訂正Ｐ.Location = New System.Drawing.Point(594, 152)
        Me.Button壁訂正Ｐ.Name = "Button壁訂正Ｐ"
        Me.Button壁訂正Ｐ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁訂正Ｐ.TabIndex = 56
        Me.Button壁訂正Ｐ.Tag = "16"
        Me.Button壁訂正Ｐ.Text = "訂　正"
        Me.Button壁訂正Ｐ.UseVisualStyleBackColor = False
        '
        'Button壁訂正Ｏ
        '
        Me.Button壁訂正Ｏ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁訂正Ｏ.Location = New System.Drawing.Point(594, 126)
        Me.Button壁訂正Ｏ.Name = "Button壁訂正Ｏ"
        Me.Button壁訂正Ｏ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁訂正Ｏ.TabIndex = 55
        Me.Button壁訂正Ｏ.Tag = "15"
        Me.Button壁訂正Ｏ.Text = "訂　正"
        Me.Button壁訂正Ｏ.UseVisualStyleBackColor = False
        '
        'Button壁訂正Ｎ
        '
        Me.Button壁訂正Ｎ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁訂正Ｎ.Location = New System.Drawing.Point(594, 99)
        Me.Button壁訂正Ｎ.Name = "Button壁訂正Ｎ"
        Me.Button壁訂正Ｎ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁訂正Ｎ.TabIndex = 54
        Me.Button壁訂正Ｎ.Tag = "14"
        Me.Button壁訂正Ｎ.Text = "訂　正"
        Me.Button壁訂正Ｎ.UseVisualStyleBackColor = False
        '
        'Button壁訂正Ｍ
        '
        Me.Button壁訂正Ｍ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁訂正Ｍ.Location = New System.Drawing.Point(594, 72)
        Me.Button壁訂正Ｍ.Name = "Button壁訂正Ｍ"
        Me.Button壁訂正Ｍ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁訂正Ｍ.TabIndex = 53
        Me.Button壁訂正Ｍ.Tag = "13"
        Me.Button壁訂正Ｍ.Text = "訂　正"
        Me.Button壁訂正Ｍ.UseVisualStyleBackColor = False
        '
        'Button壁訂正Ｌ
        '
        Me.Button壁訂正Ｌ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁訂正Ｌ.Location = New System.Drawing.Point(594, 45)
        Me.Button壁訂正Ｌ.Name = "Button壁訂正Ｌ"
        Me.Button壁訂正Ｌ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁訂正Ｌ.TabIndex = 52
        Me.Button壁訂正Ｌ.Tag = "12"
        Me.Button壁訂正Ｌ.Text = "訂　正"
        Me.Button壁訂正Ｌ.UseVisualStyleBackColor = False
        '
        'Button壁訂正Ｋ
        '
        Me.Button壁訂正Ｋ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁訂正Ｋ.Location = New System.Drawing.Point(594, 18)
        Me.Button壁訂正Ｋ.Name = "Button壁訂正Ｋ"
        Me.Button壁訂正Ｋ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁訂正Ｋ.TabIndex = 51
        Me.Button壁訂正Ｋ.Tag = "11"
        Me.Button壁訂正Ｋ.Text = "訂　正"
        Me.Button壁訂正Ｋ.UseVisualStyleBackColor = False
        '
        'Button壁訂正Ｊ
        '
        Me.Button壁訂正Ｊ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁訂正Ｊ.Location = New System.Drawing.Point(520, 258)
        Me.Button壁訂正Ｊ.Name = "Button壁訂正Ｊ"
        Me.Button壁訂正Ｊ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁訂正Ｊ.TabIndex = 50
        Me.Button壁訂正Ｊ.Tag = "10"
        Me.Button壁訂正Ｊ.Text = "訂　正"
        Me.Button壁訂正Ｊ.UseVisualStyleBackColor = False
        '
        'Button壁訂正Ｉ
        '
        Me.Button壁訂正Ｉ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁訂正Ｉ.Location = New System.Drawing.Point(520, 233)
        Me.Button壁訂正Ｉ.Name = "Button壁訂正Ｉ"
        Me.Button壁訂正Ｉ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁訂正Ｉ.TabIndex = 49
        Me.Button壁訂正Ｉ.Tag = "9"
        Me.Button壁訂正Ｉ.Text = "訂　正"
        Me.Button壁訂正Ｉ.UseVisualStyleBackColor = False
        '
        'Button壁訂正Ｈ
        '
        Me.Button壁訂正Ｈ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁訂正Ｈ.Location = New System.Drawing.Point(520, 206)
        Me.Button壁訂正Ｈ.Name = "Button壁訂正Ｈ"
        Me.Button壁訂正Ｈ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁訂正Ｈ.TabIndex = 48
        Me.Button壁訂正Ｈ.Tag = "8"
        Me.Button壁訂正Ｈ.Text = "訂　正"
        Me.Button壁訂正Ｈ.UseVisualStyleBackColor = False
        '
        'Button壁訂正Ｇ
        '
        Me.Button壁訂正Ｇ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁訂正Ｇ.Location = New System.Drawing.Point(520, 178)
        Me.Button壁訂正Ｇ.Name = "Button壁訂正Ｇ"
        Me.Button壁訂正Ｇ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁訂正Ｇ.TabIndex = 47
        Me.Button壁訂正Ｇ.Tag = "7"
        Me.Button壁訂正Ｇ.Text = "訂　正"
        Me.Button壁訂正Ｇ.UseVisualStyleBackColor = False
        '
        'Button壁訂正Ｆ
        '
        Me.Button壁訂正Ｆ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁訂正Ｆ.Location = New System.Drawing.Point(520, 152)
        Me.Button壁訂正Ｆ.Name = "Button壁訂正Ｆ"
        Me.Button壁訂正Ｆ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁訂正Ｆ.TabIndex = 46
        Me.Button壁訂正Ｆ.Tag = "6"
        Me.Button壁訂正Ｆ.Text = "訂　正"
        Me.Button壁訂正Ｆ.UseVisualStyleBackColor = False
        '
        'Button壁訂正Ｅ
        '
        Me.Button壁訂正Ｅ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁訂正Ｅ.Location = New System.Drawing.Point(520, 126)
        Me.Button壁訂正Ｅ.Name = "Button壁訂正Ｅ"
        Me.Button壁訂正Ｅ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁訂正Ｅ.TabIndex = 45
        Me.Button壁訂正Ｅ.Tag = "5"
        Me.Button壁訂正Ｅ.Text = "訂　正"
        Me.Button壁訂正Ｅ.UseVisualStyleBackColor = False
        '
        'Button壁訂正Ｄ
        '
        Me.Button壁訂正Ｄ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁訂正Ｄ.Location = New System.Drawing.Point(520, 99)
        Me.Button壁訂正Ｄ.Name = "Button壁訂正Ｄ"
        Me.Button壁訂正Ｄ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁訂正Ｄ.TabIndex = 44
        Me.Button壁訂正Ｄ.Tag = "4"
        Me.Button壁訂正Ｄ.Text = "訂　正"
        Me.Button壁訂正Ｄ.UseVisualStyleBackColor = False
        '
        'Button壁訂正Ｃ
        '
        Me.Button壁訂正Ｃ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁訂正Ｃ.Location = New System.Drawing.Point(520, 72)
        Me.Button壁訂正Ｃ.Name = "Button壁訂正Ｃ"
        Me.Button壁訂正Ｃ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁訂正Ｃ.TabIndex = 43
        Me.Button壁訂正Ｃ.Tag = "3"
        Me.Button壁訂正Ｃ.Text = "訂　正"
        Me.Button壁訂正Ｃ.UseVisualStyleBackColor = False
        '
        'Button壁訂正Ｂ
        '
        Me.Button壁訂正Ｂ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁訂正Ｂ.Location = New System.Drawing.Point(520, 45)
        Me.Button壁訂正Ｂ.Name = "Button壁訂正Ｂ"
        Me.Button壁訂正Ｂ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁訂正Ｂ.TabIndex = 42
        Me.Button壁訂正Ｂ.Tag = "2"
        Me.Button壁訂正Ｂ.Text = "訂　正"
        Me.Button壁訂正Ｂ.UseVisualStyleBackColor = False
        '
        'Button壁訂正Ａ
        '
        Me.Button壁訂正Ａ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁訂正Ａ.Location = New System.Drawing.Point(520, 18)
        Me.Button壁訂正Ａ.Name = "Button壁訂正Ａ"
        Me.Button壁訂正Ａ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁訂正Ａ.TabIndex = 41
        Me.Button壁訂正Ａ.Tag = "1"
        Me.Button壁訂正Ａ.Text = "訂　正"
        Me.Button壁訂正Ａ.UseVisualStyleBackColor = False
        '
        'Button壁複写Ｔ
        '
        Me.Button壁複写Ｔ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁複写Ｔ.Location = New System.Drawing.Point(422, 250)
        Me.Button壁複写Ｔ.Name = "Button壁複写Ｔ"
        Me.Button壁複写Ｔ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁複写Ｔ.TabIndex = 39
        Me.Button壁複写Ｔ.Tag = "20"
        Me.Button壁複写Ｔ.Text = "複　写"
        Me.Button壁複写Ｔ.UseVisualStyleBackColor = False
        '
        'Button壁複写Ｓ
        '
        Me.Button壁複写Ｓ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁複写Ｓ.Location = New System.Drawing.Point(422, 225)
        Me.Button壁複写Ｓ.Name = "Button壁複写Ｓ"
        Me.Button壁複写Ｓ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁複写Ｓ.TabIndex = 38
        Me.Button壁複写Ｓ.Tag = "19"
        Me.Button壁複写Ｓ.Text = "複　写"
        Me.Button壁複写Ｓ.UseVisualStyleBackColor = False
        '
        'Button壁複写Ｒ
        '
        Me.Button壁複写Ｒ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁複写Ｒ.Location = New System.Drawing.Point(423, 198)
        Me.Button壁複写Ｒ.Name = "Button壁複写Ｒ"
        Me.Button壁複写Ｒ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁複写Ｒ.TabIndex = 37
        Me.Button壁複写Ｒ.Tag = "18"
        Me.Button壁複写Ｒ.Text = "複　写"
        Me.Button壁複写Ｒ.UseVisualStyleBackColor = False
        '
        'Button壁複写Ｑ
        '
        Me.Button壁複写Ｑ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁複写Ｑ.Location = New System.Drawing.Point(423, 170)
        Me.Button壁複写Ｑ.Name = "Button壁複写Ｑ"
        Me.Button壁複写Ｑ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁複写Ｑ.TabIndex = 36
        Me.Button壁複写Ｑ.Tag = "17"
        Me.Button壁複写Ｑ.Text = "複　写"
        Me.Button壁複写Ｑ.UseVisualStyleBackColor = False
        '
        'Button壁複写Ｐ
        '
        Me.Button壁複写Ｐ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁複写Ｐ.Location = New System.Drawing.Point(423, 144)
        Me.Button壁複写Ｐ.Name = "Button壁複写Ｐ"
        Me.Button壁複写Ｐ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁複写Ｐ.TabIndex = 35
        Me.Button壁複写Ｐ.Tag = "16"
        Me.Button壁複写Ｐ.Text = "複　写"
        Me.Button壁複写Ｐ.UseVisualStyleBackColor = False
        '
        'Button壁複写Ｏ
        '
        Me.Button壁複写Ｏ.BackColor = System.Drawing.SystemColors.Control
    End Sub
End Class
