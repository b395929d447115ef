Partial Class kankyo
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(kankyo))
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.BackColor = System.Drawing.SystemColors.Control
        Me.Label80.Location = New System.Drawing.Point(103, 58)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(29, 12)
        Me.Label80.TabIndex = 20
        Me.Label80.Text = "２階"
        '
        'Text剛低基２Ｙ
        '
        Me.Text剛低基２Ｙ.Location = New System.Drawing.Point(195, 55)
        Me.Text剛低基２Ｙ.Name = "Text剛低基２Ｙ"
        Me.Text剛低基２Ｙ.Size = New System.Drawing.Size(39, 19)
        Me.Text剛低基２Ｙ.TabIndex = 19
        '
        'Text剛低基２Ｘ
        '
        Me.Text剛低基２Ｘ.Location = New System.Drawing.Point(138, 55)
        Me.Text剛低基２Ｘ.Name = "Text剛低基２Ｘ"
        Me.Text剛低基２Ｘ.Size = New System.Drawing.Size(39, 19)
        Me.Text剛低基２Ｘ.TabIndex = 18
        '
        'Text剛低基３Ｙ
        '
        Me.Text剛低基３Ｙ.Location = New System.Drawing.Point(195, 32)
        Me.Text剛低基３Ｙ.Name = "Text剛低基３Ｙ"
        Me.Text剛低基３Ｙ.Size = New System.Drawing.Size(39, 19)
        Me.Text剛低基３Ｙ.TabIndex = 17
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.BackColor = System.Drawing.SystemColors.Control
        Me.Label79.Location = New System.Drawing.Point(103, 35)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(29, 12)
        Me.Label79.TabIndex = 16
        Me.Label79.Text = "３階"
        '
        'Text剛低基３Ｘ
        '
        Me.Text剛低基３Ｘ.Location = New System.Drawing.Point(138, 32)
        Me.Text剛低基３Ｘ.Name = "Text剛低基３Ｘ"
        Me.Text剛低基３Ｘ.Size = New System.Drawing.Size(39, 19)
        Me.Text剛低基３Ｘ.TabIndex = 2
        '
        'GroupBox71
        '
        Me.GroupBox71.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox71.Controls.Add(Me.Label118)
        Me.GroupBox71.Controls.Add(Me.TextＤＸＦ文字制限)
        Me.GroupBox71.ForeColor = System.Drawing.Color.Black
        Me.GroupBox71.Location = New System.Drawing.Point(11, 16)
        Me.GroupBox71.Name = "GroupBox71"
        Me.GroupBox71.Size = New System.Drawing.Size(230, 57)
        Me.GroupBox71.TabIndex = 1
        Me.GroupBox71.TabStop = False
        Me.GroupBox71.Text = "読込文字の制限"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.BackColor = System.Drawing.SystemColors.Control
        Me.Label118.Location = New System.Drawing.Point(56, 21)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(137, 12)
        Me.Label118.TabIndex = 16
        Me.Label118.Text = "文字以上は読み込まない"
        '
        'TextＤＸＦ文字制限
        '
        Me.TextＤＸＦ文字制限.Location = New System.Drawing.Point(11, 18)
        Me.TextＤＸＦ文字制限.Name = "TextＤＸＦ文字制限"
        Me.TextＤＸＦ文字制限.Size = New System.Drawing.Size(39, 19)
        Me.TextＤＸＦ文字制限.TabIndex = 2
        '
        'GroupBox65
        '
        Me.GroupBox65.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox65.Controls.Add(Me.GroupBox68)
        Me.GroupBox65.Controls.Add(Me.GroupBox66)
        Me.GroupBox65.ForeColor = System.Drawing.Color.Black
        Me.GroupBox65.Location = New System.Drawing.Point(11, 79)
        Me.GroupBox65.Name = "GroupBox65"
        Me.GroupBox65.Size = New System.Drawing.Size(230, 142)
        Me.GroupBox65.TabIndex = 1
        Me.GroupBox65.TabStop = False
        Me.GroupBox65.Text = "出力"
        '
        'GroupBox68
        '
        Me.GroupBox68.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox68.Controls.Add(Me.RadioDXFＤＲＡＣＡＤ)
        Me.GroupBox68.Controls.Add(Me.RadioDXFＣＡＤ一般)
        Me.GroupBox68.ForeColor = System.Drawing.Color.Black
        Me.GroupBox68.Location = New System.Drawing.Point(6, 69)
        Me.GroupBox68.Name = "GroupBox68"
        Me.GroupBox68.Size = New System.Drawing.Size(217, 63)
        Me.GroupBox68.TabIndex = 3
        Me.GroupBox68.TabStop = False
        Me.GroupBox68.Text = "文字タイプ"
        '
        'RadioDXFＤＲＡＣＡＤ
        '
        Me.RadioDXFＤＲＡＣＡＤ.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioDXFＤＲＡＣＡＤ.BackColor = System.Drawing.SystemColors.Control
        Me.RadioDXFＤＲＡＣＡＤ.Location = New System.Drawing.Point(16, 39)
        Me.RadioDXFＤＲＡＣＡＤ.Name = "RadioDXFＤＲＡＣＡＤ"
        Me.RadioDXFＤＲＡＣＡＤ.Size = New System.Drawing.Size(180, 20)
        Me.RadioDXFＤＲＡＣＡＤ.TabIndex = 4
        Me.RadioDXFＤＲＡＣＡＤ.TabStop = True
        Me.RadioDXFＤＲＡＣＡＤ.Tag = "2"
        Me.RadioDXFＤＲＡＣＡＤ.Text = "特殊（DRA-CAD専用）"
        Me.RadioDXFＤＲＡＣＡＤ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioDXFＤＲＡＣＡＤ.UseVisualStyleBackColor = False
        '
        'RadioDXFＣＡＤ一般
        '
        Me.RadioDXFＣＡＤ一般.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioDXFＣＡＤ一般.BackColor = System.Drawing.SystemColors.Control
        Me.RadioDXFＣＡＤ一般.Location = New System.Drawing.Point(16, 17)
        Me.RadioDXFＣＡＤ一般.Name = "RadioDXFＣＡＤ一般"
        Me.RadioDXFＣＡＤ一般.Size = New System.Drawing.Size(180, 20)
        Me.RadioDXFＣＡＤ一般.TabIndex = 3
        Me.RadioDXFＣＡＤ一般.TabStop = True
        Me.RadioDXFＣＡＤ一般.Tag = "1"
        Me.RadioDXFＣＡＤ一般.Text = "一般ＣＡＤ"
        Me.RadioDXFＣＡＤ一般.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioDXFＣＡＤ一般.UseVisualStyleBackColor = False
        '
        'GroupBox66
        '
        Me.GroupBox66.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox66.Controls.Add(Me.Label120)
        Me.GroupBox66.Controls.Add(Me.TextＤＸＦ柱幅)
        Me.GroupBox66.ForeColor = System.Drawing.Color.Black
        Me.GroupBox66.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox66.Name = "GroupBox66"
        Me.GroupBox66.Size = New System.Drawing.Size(217, 45)
        Me.GroupBox66.TabIndex = 1
        Me.GroupBox66.TabStop = False
        Me.GroupBox66.Text = "柱幅"
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.BackColor = System.Drawing.SystemColors.Control
        Me.Label120.Location = New System.Drawing.Point(130, 19)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(17, 12)
        Me.Label120.TabIndex = 17
        Me.Label120.Text = "mm"
        '
        'TextＤＸＦ柱幅
        '
        Me.TextＤＸＦ柱幅.Location = New System.Drawing.Point(89, 16)
        Me.TextＤＸＦ柱幅.Name = "TextＤＸＦ柱幅"
        Me.TextＤＸＦ柱幅.Size = New System.Drawing.Size(39, 19)
        Me.TextＤＸＦ柱幅.TabIndex = 3
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.GroupBox40)
        Me.TabPage3.Controls.Add(Me.GroupBox37)
        Me.TabPage3.Controls.Add(Me.GroupBox34)
        Me.TabPage3.Controls.Add(Me.GroupBox32)
        Me.TabPage3.Controls.Add(Me.GroupBox36)
        Me.TabPage3.Controls.Add(Me.Label25)
        Me.TabPage3.Controls.Add(Me.GroupBox28)
        Me.TabPage3.Controls.Add(Me.GroupBox35)
        Me.TabPage3.Controls.Add(Me.GroupBox33)
        Me.TabPage3.Controls.Add(Me.GroupBox27)
        Me.TabPage3.Controls.Add(Me.GroupBox30)
        Me.TabPage3.Controls.Add(Me.GroupBox26)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(566, 398)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "耐震診断計算"
        '
        'GroupBox40
        '
        Me.GroupBox40.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox40.Controls.Add(Me.Check壁長桁数変更)
        Me.GroupBox40.ForeColor = System.Drawing.Color.Black
        Me.GroupBox40.Location = New System.Drawing.Point(6, 332)
        Me.GroupBox40.Name = "GroupBox40"
        Me.GroupBox40.Size = New System.Drawing.Size(554, 37)
        Me.GroupBox40.TabIndex = 22
        Me.GroupBox40.TabStop = False
        Me.GroupBox40.Text = "印刷または計算結果で、壁長(m)の表示を変更する"
        '
        'Check壁長桁数変更
        '
        Me.Check壁長桁数変更.AutoSize = True
        Me.Check壁長桁数変更.Location = New System.Drawing.Point(18, 17)
        Me.Check壁長桁数変更.Name = "Check壁長桁数変更"
        Me.Check壁長桁数変更.Size = New System.Drawing.Size(324, 16)
        Me.Check壁長桁数変更.TabIndex = 18
        Me.Check壁長桁数変更.Text = "長さ(m)で、小数点以下を、３桁 から ４桁 に変更する"
        Me.Check壁長桁数変更.UseVisualStyleBackColor = True
        '
        'GroupBox37
        '
        Me.GroupBox37.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox37.Controls.Add(Me.Check精算法表31)
        Me.GroupBox37.ForeColor = System.Drawing.Color.Black
        Me.GroupBox37.Location = New System.Drawing.Point(6, 203)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Size = New System.Drawing.Size(222, 37)
        Me.GroupBox37.TabIndex = 21
        Me.GroupBox37.TabStop = False
        Me.GroupBox37.Text = "精算法で充足率配置低減を使用"
        '
        'Check精算法表31
        '
        Me.Check精算法表31.AutoSize = True
        Me.Check精算法表31.Location = New System.Drawing.Point(18, 17)
        Me.Check精算法表31.Name = "Check精算法表31"
        Me.Check精算法表31.Size = New System.Drawing.Size(174, 16)
        Me.Check精算法表31.TabIndex = 18
        Me.Check精算法表31.Text = "2012年版表3.1の係数を採用"
        Me.Check精算法表31.UseVisualStyleBackColor = True
        '
        'GroupBox34
        '
        Me.GroupBox34.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox34.Controls.Add(Me.Check精密劣化低減)
        Me.GroupBox34.ForeColor = System.Drawing.Color.Black
        Me.GroupBox34.Location = New System.Drawing.Point(6, 289)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(554, 37)
        Me.GroupBox34.TabIndex = 20
        Me.GroupBox34.TabStop = False
        Me.GroupBox34.Text = "精密診断の劣化低減係数の採用方法"
        '
        'Check精密劣化低減
        '
        Me.Check精密劣化低減.AutoSize = True
        Me.Check精密劣化低減.Location = New System.Drawing.Point(18, 17)
        Me.Check精密劣化低減.Name = "Check精密劣化低減"
        Me.Check精密劣化低減.Size = New System.Drawing.Size(468, 16)
        Me.Check精密劣化低減.TabIndex = 18
        Me.Check精密劣化低減.Text = "建物全体の階数ではなく、計算する壁の位置で、最上階か、それ以外か、判定する"
        Me.Check精密劣化低減.UseVisualStyleBackColor = True
        '
        'GroupBox32
        '
        Me.GroupBox32.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox32.Controls.Add(Me.Button1)
        Me.GroupBox32.Controls.Add(Me.Text壁内法１階)
        Me.GroupBox32.Controls.Add(Me.Text壁内法２階)
        Me.GroupBox32.Controls.Add(Me.Label39)
        Me.GroupBox32.Controls.Add(Me.Label40)
        Me.GroupBox32.Controls.Add(Me.Label44)
        Me.GroupBox32.Controls.Add(Me.Text壁内法３階)
        Me.GroupBox32.ForeColor = System.Drawing.Color.Black
        Me.GroupBox32.Location = New System.Drawing.Point(421, 89)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(139, 108)
        Me.GroupBox32.TabIndex = 19
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Text = "耐力壁内法高 (m)"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(21, 84)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(89, 20)
        Me.Button1.TabIndex = 19
        Me.Button1.Text = "一括変換"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Text壁内法１階
        '
        Me.Text壁内法１階.Location = New System.Drawing.Point(65, 62)
        Me.Text壁内法１階.Name = "Text壁内法１階"
        Me.Text壁内法１階.Size = New System.Drawing.Size(45, 19)
        Me.Text壁内法１階.TabIndex = 18
        '
        'Text壁内法２階
        '
        Me.Text壁内法２階.Location = New System.Drawing.Point(65, 40)
        Me.Text壁内法２階.Name = "Text壁内法２階"
        Me.Text壁内法２階.Size = New System.Drawing.Size(45, 19)
        Me.Text壁内法２階.TabIndex = 17
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label39.Location = New System.Drawing.Point(19, 65)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(29, 12)
        Me.Label39.TabIndex = 16
        Me.Label39.Text = "１階"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(19, 43)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(29, 12)
        Me.Label40.TabIndex = 15
        Me.Label40.Text = "２階"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(19, 21)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(29, 12)
        Me.Label44.TabIndex = 14
        Me.Label44.Text = "３階"
        '
        'Text壁内法３階
        '
        Me.Text壁内法３階.Location = New System.Drawing.Point(65, 18)
        Me.Text壁内法３階.Name = "Text壁内法３階"
        Me.Text壁内法３階.Size = New System.Drawing.Size(45, 19)
        Me.Text壁内法３階.TabIndex = 1
        '
        'GroupBox36
        '
        Me.GroupBox36.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox36.Controls.Add(Me.Label27)
        Me.GroupBox36.Controls.Add(Me.Radio壁T)
        Me.GroupBox36.Controls.Add(Me.Radio壁S)
        Me.GroupBox36.Controls.Add(Me.Radio壁R)
        Me.GroupBox36.Controls.Add(Me.Radio壁Q)
        Me.GroupBox36.Controls.Add(Me.Radio壁P)
        Me.GroupBox36.Controls.Add(Me.Radio壁O)
        Me.GroupBox36.Controls.Add(Me.Radio壁N)
        Me.GroupBox36.Controls.Add(Me.Radio壁M)
        Me.GroupBox36.Controls.Add(Me.Radio壁L)
        Me.GroupBox36.Controls.Add(Me.Radio壁K)
        Me.GroupBox36.Controls.Add(Me.Radio壁J)
        Me.GroupBox36.Controls.Add(Me.Radio壁I)
        Me.GroupBox36.Controls.Add(Me.Radio壁H)
        Me.GroupBox36.Controls.Add(Me.Radio壁G)
        Me.GroupBox36.Controls.Add(Me.Radio壁F)
        Me.GroupBox36.Controls.Add(Me.Radio壁E)
        Me.GroupBox36.Controls.Add(Me.Radio壁D)
        Me.GroupBox36.Controls.Add(Me.Radio壁C)
        Me.GroupBox36.Controls.Add(Me.Radio壁B)
        Me.GroupBox36.Controls.Add(Me.Radio壁A)
        Me.GroupBox36.ForeColor = System.Drawing.Color.Black
        Me.GroupBox36.Location = New System.Drawing.Point(234, 89)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(181, 108)
        Me.GroupBox36.TabIndex = 18
        Me.GroupBox36.TabStop = False
        Me.GroupBox36.Text = "耐震改修壁表示番号"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.Location = New System.Drawing.Point(6, 89)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(151, 12)
        Me.Label27.TabIndex = 97
        Me.Label27.Text = "選択した符号以降を、改修壁"
        '
        'Radio壁T
        '
        Me.Radio壁T.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁T.BackColor = System.Drawing.Color.Lime
        Me.Radio壁T.Image = CType(resources.GetObject("Radio壁T.Image"), System.Drawing.Image)
        Me.Radio壁T.Location = New System.Drawing.Point(121, 61)
        Me.Radio壁T.Name = "Radio壁T"
        Me.Radio壁T.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁T.TabIndex = 96
        Me.Radio壁T.TabStop = True
        Me.Radio壁T.Tag = "19"
        Me.Radio壁T.UseVisualStyleBackColor = False
        '
        'Radio壁S
        '
        Me.Radio壁S.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁S.BackColor = System.Drawing.Color.Lime
        Me.Radio壁S.Image = CType(resources.GetObject("Radio壁S.Image"), System.Drawing.Image)
        Me.Radio壁S.Location = New System.Drawing.Point(98, 62)
        Me.Radio壁S.Name = "Radio壁S"
        Me.Radio壁S.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁S.TabIndex = 95
        Me.Radio壁S.TabStop = True
        Me.Radio壁S.Tag = "18"
        Me.Radio壁S.UseVisualStyleBackColor = False
        '
        'Radio壁R
        '
        Me.Radio壁R.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁R.BackColor = System.Drawing.Color.Lime
        Me.Radio壁R.Image = CType(resources.GetObject("Radio壁R.Image"), System.Drawing.Image)
        Me.Radio壁R.Location = New System.Drawing.Point(75, 61)
        Me.Radio壁R.Name = "Radio壁R"
        Me.Radio壁R.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁R.TabIndex = 94
        Me.Radio壁R.TabStop = True
        Me.Radio壁R.Tag = "17"
        Me.Radio壁R.UseVisualStyleBackColor = False
        '
        'Radio壁Q
        '
        Me.Radio壁Q.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁Q.BackColor = System.Drawing.Color.Lime
        Me.Radio壁Q.Image = CType(resources.GetObject("Radio壁Q.Image"), System.Drawing.Image)
        Me.Radio壁Q.Location = New System.Drawing.Point(52, 61)
        Me.Radio壁Q.Name = "Radio壁Q"
        Me.Radio壁Q.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁Q.TabIndex = 93
        Me.Radio壁Q.TabStop = True
        Me.Radio壁Q.Tag = "16"
        Me.Radio壁Q.UseVisualStyleBackColor = False
        '
        'Radio壁P
        '
        Me.Radio壁P.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁P.BackColor = System.Drawing.Color.Lime
        Me.Radio壁P.Image = CType(resources.GetObject("Radio壁P.Image"), System.Drawing.Image)
        Me.Radio壁P.Location = New System.Drawing.Point(29, 61)
        Me.Radio壁P.Name = "Radio壁P"
        Me.Radio壁P.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁P.TabIndex = 92
        Me.Radio壁P.TabStop = True
        Me.Radio壁P.Tag = "15"
        Me.Radio壁P.UseVisualStyleBackColor = False
        '
        'Radio壁O
        '
        Me.Radio壁O.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁O.BackColor = System.Drawing.Color.Lime
        Me.Radio壁O.Image = CType(resources.GetObject("Radio壁O.Image"), System.Drawing.Image)
        Me.Radio壁O.Location = New System.Drawing.Point(6, 61)
        Me.Radio壁O.Name = "Radio壁O"
        Me.Radio壁O.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁O.TabIndex = 91
        Me.Radio壁O.TabStop = True
        Me.Radio壁O.Tag = "14"
        Me.Radio壁O.UseVisualStyleBackColor = False
        '
        'Radio壁N
        '
        Me.Radio壁N.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁N.BackColor = System.Drawing.Color.Lime
        Me.Radio壁N.Image = CType(resources.GetObject("Radio壁N.Image"), System.Drawing.Image)
        Me.Radio壁N.Location = New System.Drawing.Point(144, 38)
        Me.Radio壁N.Name = "Radio壁N"
        Me.Radio壁N.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁N.TabIndex = 90
        Me.Radio壁N.TabStop = True
        Me.Radio壁N.Tag = "13"
        Me.Radio壁N.UseVisualStyleBackColor = False
        '
        'Radio壁M
        '
        Me.Radio壁M.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁M.BackColor = System.Drawing.Color.Lime
        Me.Radio壁M.Image = CType(resources.GetObject("Radio壁M.Image"), System.Drawing.Image)
        Me.Radio壁M.Location = New System.Drawing.Point(121, 38)
        Me.Radio壁M.Name = "Radio壁M"
        Me.Radio壁M.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁M.TabIndex = 89
        Me.Radio壁M.TabStop = True
        Me.Radio壁M.Tag = "12"
        Me.Radio壁M.UseVisualStyleBackColor = False
        '
        'Radio壁L
        '
        Me.Radio壁L.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁L.BackColor = System.Drawing.Color.Lime
        Me.Radio壁L.Image = CType(resources.GetObject("Radio壁L.Image"), System.Drawing.Image)
        Me.Radio壁L.Location = New System.Drawing.Point(98, 38)
        Me.Radio壁L.Name = "Radio壁L"
        Me.Radio壁L.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁L.TabIndex = 88
        Me.Radio壁L.TabStop = True
        Me.Radio壁L.Tag = "11"
        Me.Radio壁L.UseVisualStyleBackColor = False
        '
        'Radio壁K
        '
        Me.Radio壁K.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁K.BackColor = System.Drawing.Color.Lime
        Me.Radio壁K.Image = CType(resources.GetObject("Radio壁K.Image"), System.Drawing.Image)
        Me.Radio壁K.Location = New System.Drawing.Point(75, 38)
        Me.Radio壁K.Name = "Radio壁K"
        Me.Radio壁K.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁K.TabIndex = 87
        Me.Radio壁K.TabStop = True
        Me.Radio壁K.Tag = "10"
        Me.Radio壁K.UseVisualStyleBackColor = False
        '
        'Radio壁J
        '
        Me.Radio壁J.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁J.BackColor = System.Drawing.Color.Lime
        Me.Radio壁J.Image = CType(resources.GetObject("Radio壁J.Image"), System.Drawing.Image)
        Me.Radio壁J.Location = New System.Drawing.Point(52, 38)
        Me.Radio壁J.Name = "Radio壁J"
        Me.Radio壁J.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁J.TabIndex = 86
        Me.Radio壁J.TabStop = True
        Me.Radio壁J.Tag = "9"
        Me.Radio壁J.UseVisualStyleBackColor = False
        '
        'Radio壁I
        '
        Me.Radio壁I.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁I.BackColor = System.Drawing.Color.Lime
        Me.Radio壁I.Image = CType(resources.GetObject("Radio壁I.Image"), System.Drawing.Image)
        Me.Radio壁I.Location = New System.Drawing.Point(29, 38)
        Me.Radio壁I.Name = "Radio壁I"
        Me.Radio壁I.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁I.TabIndex = 85
        Me.Radio壁I.TabStop = True
        Me.Radio壁I.Tag = "8"
        Me.Radio壁I.UseVisualStyleBackColor = False
        '
        'Radio壁H
        '
        Me.Radio壁H.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁H.BackColor = System.Drawing.Color.Lime
        Me.Radio壁H.Image = CType(resources.GetObject("Radio壁H.Image"), System.Drawing.Image)
        Me.Radio壁H.Location = New System.Drawing.Point(6, 38)
        Me.Radio壁H.Name = "Radio壁H"
        Me.Radio壁H.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁H.TabIndex = 84
        Me.Radio壁H.TabStop = True
        Me.Radio壁H.Tag = "7"
        Me.Radio壁H.UseVisualStyleBackColor = False
        '
        'Radio壁G
        '
        Me.Radio壁G.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁G.BackColor = System.Drawing.Color.Lime
        Me.Radio壁G.Image = CType(resources.GetObject("Radio壁G.Image"), System.Drawing.Image)
        Me.Radio壁G.Location = New System.Drawing.Point(144, 15)
        Me.Radio壁G.Name = "Radio壁G"
        Me.Radio壁G.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁G.TabIndex = 83
        Me.Radio壁G.TabStop = True
        Me.Radio壁G.Tag = "6"
        Me.Radio壁G.UseVisualStyleBackColor = False
        '
        'Radio壁F
        '
        Me.Radio壁F.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁F.BackColor = System.Drawing.Color.Lime
        Me.Radio壁F.Image = CType(resources.GetObject("Radio壁F.Image"), System.Drawing.Image)
        Me.Radio壁F.Location = New System.Drawing.Point(121, 15)
        Me.Radio壁F.Name = "Radio壁F"
        Me.Radio壁F.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁F.TabIndex = 82
        Me.Radio壁F.TabStop = True
        Me.Radio壁F.Tag = "5"
        Me.Radio壁F.UseVisualStyleBackColor = False
        '
        'Radio壁E
        '
        Me.Radio壁E.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁E.BackColor = System.Drawing.Color.Lime
        Me.Radio壁E.Image = CType(resources.GetObject("Radio壁E.Image"), System.Drawing.Image)
        Me.Radio壁E.Location = New System.Drawing.Point(98, 15)
        Me.Radio壁E.Name = "Radio壁E"
        Me.Radio壁E.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁E.TabIndex = 81
        Me.Radio壁E.TabStop = True
        Me.Radio壁E.Tag = "4"
        Me.Radio壁E.UseVisualStyleBackColor = False
        '
        'Radio壁D
        '
        Me.Radio壁D.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁D.BackColor = System.Drawing.Color.Lime
        Me.Radio壁D.Image = CType(resources.GetObject("Radio壁D.Image"), System.Drawing.Image)
        Me.Radio壁D.Location = New System.Drawing.Point(75, 15)
        Me.Radio壁D.Name = "Radio壁D"
        Me.Radio壁D.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁D.TabIndex = 80
        Me.Radio壁D.TabStop = True
        Me.Radio壁D.Tag = "3"
        Me.Radio壁D.UseVisualStyleBackColor = False
        '
        'Radio壁C
        '
        Me.Radio壁C.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁C.BackColor = System.Drawing.Color.Lime
        Me.Radio壁C.Image = CType(resources.GetObject("Radio壁C.Image"), System.Drawing.Image)
        Me.Radio壁C.Location = New System.Drawing.Point(52, 15)
        Me.Radio壁C.Name = "Radio壁C"
        Me.Radio壁C.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁C.TabIndex = 79
        Me.Radio壁C.TabStop = True
        Me.Radio壁C.Tag = "2"
        Me.Radio壁C.UseVisualStyleBackColor = False
        '
        'Radio壁B
        '
        Me.Radio壁B.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁B.BackColor = System.Drawing.Color.Lime
        Me.Radio壁B.Image = CType(resources.GetObject("Radio壁B.Image"), System.Drawing.Image)
        Me.Radio壁B.Location = New System.Drawing.Point(29, 15)
        Me.Radio壁B.Name = "Radio壁B"
        Me.Radio壁B.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁B.TabIndex = 78
        Me.Radio壁B.TabStop = True
        Me.Radio壁B.Tag = "1"
        Me.Radio壁B.UseVisualStyleBackColor = False
        '
        'Radio壁A
        '
        Me.Radio壁A.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁A.BackColor = System.Drawing.Color.Lime
        Me.Radio壁A.Image = CType(resources.GetObject("Radio壁A.Image"), System.Drawing.Image)
        Me.Radio壁A.Location = New System.Drawing.Point(6, 15)
        Me.Radio壁A.Name = "Radio壁A"
        Me.Radio壁A.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁A.TabIndex = 77
        Me.Radio壁A.TabStop = True
        Me.Radio壁A.Tag = "0"
        Me.Radio壁A.UseVisualStyleBackColor = False
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(40, 173)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(163, 28)
        Me.Label25.TabIndex = 17
        Me.Label25.Text = "誤差とは始点と終点のＸ座標差又はＹ座標差をいう"
        '
        'GroupBox28
        '
        Me.GroupBox28.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox28.Controls.Add(Me.Check基礎仕様表示)
        Me.GroupBox28.ForeColor = System.Drawing.Color.Black
        Me.GroupBox28.Location = New System.Drawing.Point(234, 203)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(326, 37)
        Me.GroupBox28.TabIndex = 9
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "印刷時、２階建２階部分及び３階建３階部分の基礎仕様"
        '
        'Check基礎仕様表示
        '
        Me.Check基礎仕様表示.AutoSize = True
        Me.Check基礎仕様表示.Location = New System.Drawing.Point(36, 17)
        Me.Check基礎仕様表示.Name = "Check基礎仕様表示"
        Me.Check基礎仕様表示.Size = New System.Drawing.Size(72, 16)
        Me.Check基礎仕様表示.TabIndex = 18
        Me.Check基礎仕様表示.Text = "表示する"
        Me.Check基礎仕様表示.UseVisualStyleBackColor = True
        '
        'GroupBox35
        '
        Me.GroupBox35.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox35.Controls.Add(Me.Label42)
        Me.GroupBox35.Controls.Add(Me.Label41)
        Me.GroupBox35.Controls.Add(Me.Text斜め壁誤差)
        Me.GroupBox35.ForeColor = System.Drawing.Color.Black
        Me.GroupBox35.Location = New System.Drawing.Point(6, 132)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(222, 37)
        Me.GroupBox35.TabIndex = 8
        Me.GroupBox35.TabStop = False
        Me.GroupBox35.Text = "斜壁誤差未満長の耐力を計算しない"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(103, 17)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(17, 12)
        Me.Label42.TabIndex = 15
        Me.Label42.Text = "mm"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(34, 17)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(29, 12)
        Me.Label41.TabIndex = 14
        Me.Label41.Text = "誤差"
        '
        'Text斜め壁誤差
        '
        Me.Text斜め壁誤差.Location = New System.Drawing.Point(63, 14)
        Me.Text斜め壁誤差.Name = "Text斜め壁誤差"
        Me.Text斜め壁誤差.Size = New System.Drawing.Size(39, 19)
        Me.Text斜め壁誤差.TabIndex = 1
        '
        'GroupBox33
        '
        Me.GroupBox33.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox33.Controls.Add(Me.Check９００未満連続壁)
        Me.GroupBox33.ForeColor = System.Drawing.Color.Black
        Me.GroupBox33.Location = New System.Drawing.Point(6, 89)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(222, 37)
        Me.GroupBox33.TabIndex = 7
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "900mm未満の連続壁"
        '
        'Check９００未満連続壁
        '
        Me.Check９００未満連続壁.AutoSize = True
        Me.Check９００未満連続壁.Location = New System.Drawing.Point(18, 17)
        Me.Check９００未満連続壁.Name = "Check９００未満連続壁"
        Me.Check９００未満連続壁.Size = New System.Drawing.Size(96, 16)
        Me.Check９００未満連続壁.TabIndex = 1
        Me.Check９００未満連続壁.Text = "耐力壁で計算"
        Me.Check９００未満連続壁.UseVisualStyleBackColor = True
        '
        'GroupBox27
        '
        Me.GroupBox27.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox27.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox27.Controls.Add(Me.Check任意形状割増)
        Me.GroupBox27.ForeColor = System.Drawing.Color.Black
        Me.GroupBox27.Location = New System.Drawing.Point(421, 37)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(139, 73)
        Me.GroupBox27.TabIndex = 6
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "任意形状割増の方法"
        '
        'Check任意形状割増
        '
        Me.Check任意形状割増.BackColor = System.Drawing.SystemColors.Control
        Me.Check任意形状割増.Location = New System.Drawing.Point(12, 20)
        Me.Check任意形状割増.Name = "Check任意形状割増"
        Me.Check任意形状割増.Size = New System.Drawing.Size(120, 28)
        Me.Check任意形状割増.TabIndex = 0
        Me.Check任意形状割増.Text = "木造住宅耐震診断と補強方法に倣う"
        Me.Check任意形状割増.UseVisualStyleBackColor = False
        '
        'GroupBox30
        '
        Me.GroupBox30.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox30.Controls.Add(Me.Check精密有開口)
        Me.GroupBox30.ForeColor = System.Drawing.Color.Black
        Me.GroupBox30.Location = New System.Drawing.Point(6, 246)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(554, 37)
        Me.GroupBox30.TabIndex = 3
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "精密診断で有開口耐力壁の基準耐力"
        '
        'Check精密有開口
        '
        Me.Check精密有開口.AutoSize = True
        Me.Check精密有開口.Location = New System.Drawing.Point(18, 17)
        Me.Check精密有開口.Name = "Check精密有開口"
        Me.Check精密有開口.Size = New System.Drawing.Size(444, 16)
        Me.Check精密有開口.TabIndex = 18
        Me.Check精密有開口.Text = "開口低減係数を考慮した基準耐力で、接合低減係数・劣化低減係数を算定する"
        Me.Check精密有開口.UseVisualStyleBackColor = True
        '
        'GroupBox26
        '
        Me.GroupBox26.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox26.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox26.Controls.Add(Me.Label26)
        Me.GroupBox26.Controls.Add(Me.Check壁位置階数)
        Me.GroupBox26.ForeColor = System.Drawing.Color.Black
        Me.GroupBox26.Location = New System.Drawing.Point(6, 37)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(409, 73)
        Me.GroupBox26.TabIndex = 0
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "２階建の１階または３階建の１・２階の耐力壁で上部に床がない場合"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(29, 46)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(365, 12)
        Me.Label26.TabIndex = 13
        Me.Label26.Text = "対象壁の両端が、２階又は３階に掛かっていない場合だけとする。"
        '
        'Check壁位置階数
        '
        Me.Check壁位置階数.AutoSize = True
        Me.Check壁位置階数.Location = New System.Drawing.Point(18, 20)
        Me.Check壁位置階数.Name = "Check壁位置階数"
        Me.Check壁位置階数.Size = New System.Drawing.Size(300, 16)
        Me.Check壁位置階数.TabIndex = 0
        Me.Check壁位置階数.Text = "その壁の位置による階数として耐力低減係数を採用"
        Me.Check壁位置階数.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.GroupBox29)
        Me.TabPage4.Controls.Add(Me.GroupBox38)
        Me.TabPage4.Location = New System.Drawing.Point(4, 38)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(566, 381)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "壁倍率・Ｎ値計算"
        '
        'GroupBox29
        '
        Me.GroupBox29.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox29.Controls.Add(Me.Check壁倍率３位)
        Me.GroupBox29.Controls.Add(Me.Label29)
        Me.GroupBox29.Controls.Add(Me.Label28)
        Me.GroupBox29.Controls.Add(Me.Radio壁倍率変換２)
        Me.GroupBox29.Controls.Add(Me.Radio壁倍率変換１)
        Me.GroupBox29.Controls.Add(Me.Group壁仕様算定)
        Me.GroupBox29.ForeColor = System.Drawing.Color.Black
        Me.GroupBox29.Location = New System.Drawing.Point(11, 98)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(546, 139)
        Me.GroupBox29.TabIndex = 9
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = "壁倍率変換"
        '
        'Check壁倍率３位
        '
        Me.Check壁倍率３位.AutoSize = True
        Me.Check壁倍率３位.Location = New System.Drawing.Point(395, 35)
        Me.Check壁倍率３位.Name = "Check壁倍率３位"
        Me.Check壁倍率３位.Size = New System.Drawing.Size(144, 16)
        Me.Check壁倍率３位.TabIndex = 19
        Me.Check壁倍率３位.Text = "壁倍率小数点３位切上"
        Me.Check壁倍率３位.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Location = New System.Drawing.Point(233, 42)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(113, 12)
        Me.Label29.TabIndex = 18
        Me.Label29.Text = "一般的な変換です。"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Location = New System.Drawing.Point(233, 17)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(305, 12)
        Me.Label28.TabIndex = 17
        Me.Label28.Text = "外壁及び内壁で倍率に考慮されない部材も考慮します。"
        '
        'Radio壁倍率変換２
        '
        Me.Radio壁倍率変換２.AutoSize = True
        Me.Radio壁倍率変換２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio壁倍率変換２.Location = New System.Drawing.Point(24, 40)
        Me.Radio壁倍率変換２.Name = "Radio壁倍率変換２"
        Me.Radio壁倍率変換２.Size = New System.Drawing.Size(203, 16)
        Me.Radio壁倍率変換２.TabIndex = 10
        Me.Radio壁倍率変換２.TabStop = True
        Me.Radio壁倍率変換２.Text = "壁仕様から壁倍率を算定する場合"
        Me.Radio壁倍率変換２.UseVisualStyleBackColor = False
        '
        'Radio壁倍率変換１
        '
        Me.Radio壁倍率変換１.AutoSize = True
        Me.Radio壁倍率変換１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio壁倍率変換１.Location = New System.Drawing.Point(24, 18)
        Me.Radio壁倍率変換１.Name = "Radio壁倍率変換１"
        Me.Radio壁倍率変換１.Size = New System.Drawing.Size(185, 16)
        Me.Radio壁倍率変換１.TabIndex = 9
        Me.Radio壁倍率変換１.TabStop = True
        Me.Radio壁倍率変換１.Text = "壁強さ・基準耐力/１．９６kN"
        Me.Radio壁倍率変換１.UseVisualStyleBackColor = False
        '
        'Group壁仕様算定
        '
        Me.Group壁仕様算定.Controls.Add(Me.Checkその他ボード考慮)
        Me.Group壁仕様算定.Controls.Add(Me.Check石膏ボード考慮)
        Me.Group壁仕様算定.Controls.Add(Me.Label48)
        Me.Group壁仕様算定.ForeColor = System.Drawing.Color.Black
        Me.Group壁仕様算定.Location = New System.Drawing.Point(9, 62)
        Me.Group壁仕様算定.Name = "Group壁仕様算定"
        Me.Group壁仕様算定.Size = New System.Drawing.Size(530, 67)
        Me.Group壁仕様算定.TabIndex = 8
        Me.Group壁仕様算定.TabStop = False
        '
        'Checkその他ボード考慮
        '
        Me.Checkその他ボード考慮.AutoSize = True
        Me.Checkその他ボード考慮.Location = New System.Drawing.Point(205, 40)
        Me.Checkその他ボード考慮.Name = "Checkその他ボード考慮"
        Me.Checkその他ボード考慮.Size = New System.Drawing.Size(276, 16)
        Me.Checkその他ボード考慮.TabIndex = 18
        Me.Checkその他ボード考慮.Text = "その他、建告1100号で定められたボードを考慮"
        Me.Checkその他ボード考慮.UseVisualStyleBackColor = True
        '
        'Check石膏ボード考慮
        '
        Me.Check石膏ボード考慮.AutoSize = True
        Me.Check石膏ボード考慮.Location = New System.Drawing.Point(24, 40)
        Me.Check石膏ボード考慮.Name = "Check石膏ボード考慮"
        Me.Check石膏ボード考慮.Size = New System.Drawing.Size(120, 16)
        Me.Check石膏ボード考慮.TabIndex = 17
        Me.Check石膏ボード考慮.Text = "石膏ボードを考慮"
        Me.Check石膏ボード考慮.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(24, 21)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(377, 12)
        Me.Label48.TabIndex = 16
        Me.Label48.Text = "壁仕様から、筋かい・土塗壁・木摺り・構造用合板を、壁倍率に変更"
        '
        'GroupBox38
        '
        Me.GroupBox38.Controls.Add(Me.RadioＮ値計算２)
        Me.GroupBox38.Controls.Add(Me.RadioＮ値計算１)
        Me.GroupBox38.ForeColor = System.Drawing.Color.Black
        Me.GroupBox38.Location = New System.Drawing.Point(11, 32)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Size = New System.Drawing.Size(546, 60)
        Me.GroupBox38.TabIndex = 6
        Me.GroupBox38.TabStop = False
        Me.GroupBox38.Text = "Ｌ１＝１階 中柱 1.60 - ２階 出隅柱 0.40"
        '
        'RadioＮ値計算２
        '
        Me.RadioＮ値計算２.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioＮ値計算２.BackColor = System.Drawing.SystemColors.Control
        Me.RadioＮ値計算２.Location = New System.Drawing.Point(24, 37)
        Me.RadioＮ値計算２.Name = "RadioＮ値計算２"
        Me.RadioＮ値計算２.Size = New System.Drawing.Size(200, 20)
        Me.RadioＮ値計算２.TabIndex = 2
        Me.RadioＮ値計算２.TabStop = True
        Me.RadioＮ値計算２.Tag = "2"
        Me.RadioＮ値計算２.Text = "１．２を採用する"
        Me.RadioＮ値計算２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioＮ値計算２.UseVisualStyleBackColor = False
        '
        'RadioＮ値計算１
        '
        Me.RadioＮ値計算１.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioＮ値計算１.BackColor = System.Drawing.SystemColors.Control
        Me.RadioＮ値計算１.Location = New System.Drawing.Point(24, 16)
        Me.RadioＮ値計算１.Name = "RadioＮ値計算１"
        Me.RadioＮ値計算１.Size = New System.Drawing.Size(200, 20)
        Me.RadioＮ値計算１.TabIndex = 1
        Me.RadioＮ値計算１.TabStop = True
        Me.RadioＮ値計算１.Tag = "1"
        Me.RadioＮ値計算１.Text = "余裕を考えて１．０を採用する"
        Me.RadioＮ値計算１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioＮ値計算１.UseVisualStyleBackColor = False
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.Controls.Add(Me.GroupBox41)
        Me.TabPage5.Location = New System.Drawing.Point(4, 38)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(566, 381)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "接合部仕様"
        '
        'GroupBox41
        '
        Me.GroupBox41.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox41.Controls.Add(Me.Button金物等Def)
        Me.GroupBox41.Controls.Add(Me.Label38)
        Me.GroupBox41.Controls.Add(Me.Label37)
        Me.GroupBox41.Controls.Add(Me.Label36)
        Me.GroupBox41.Controls.Add(Me.Label35)
        Me.GroupBox41.Controls.Add(Me.Label34)
        Me.GroupBox41.Controls.Add(Me.Label33)
        Me.GroupBox41.Controls.Add(Me.Label32)
        Me.GroupBox41.Controls.Add(Me.Label31)
        Me.GroupBox41.Controls.Add(Me.Label30)
        Me.GroupBox41.Controls.Add(Me.Label77)
        Me.GroupBox41.Controls.Add(Me.Check仕様１有56超)
        Me.GroupBox41.Controls.Add(Me.Check仕様１有56)
        Me.GroupBox41.Controls.Add(Me.Check仕様１有47)
        Me.GroupBox41.Controls.Add(Me.Check仕様１有37)
        Me.GroupBox41.Controls.Add(Me.Check仕様１有28)
        Me.GroupBox41.Controls.Add(Me.Check仕様１有18)
        Me.GroupBox41.Controls.Add(Me.Label76)
        Me.GroupBox41.Controls.Add(Me.Label75)
        Me.GroupBox41.Controls.Add(Me.Label74)
        Me.GroupBox41.Controls.Add(Me.Label73)
        Me.GroupBox41.Controls.Add(Me.Label72)
        Me.GroupBox41.Controls.Add(Me.Label71)
        Me.GroupBox41.Controls.Add(Me.Label70)
        Me.GroupBox41.Controls.Add(Me.Label69)
        Me.GroupBox41.Controls.Add(Me.Label68)
        Me.GroupBox41.Controls.Add(Me.Label67)
        Me.GroupBox41.Controls.Add(Me.Label66)
        Me.GroupBox41.Controls.Add(Me.Label65)
        Me.GroupBox41.Controls.Add(Me.Label64)
        Me.GroupBox41.Controls.Add(Me.Label63)
        Me.GroupBox41.Controls.Add(Me.Label62)
        Me.GroupBox41.Controls.Add(Me.Label61)
        Me.GroupBox41.Controls.Add(Me.Label60)
        Me.GroupBox41.Controls.Add(Me.Label59)
        Me.GroupBox41.Controls.Add(Me.Label58)
        Me.GroupBox41.Controls.Add(Me.Label57)
        Me.GroupBox41.Controls.Add(Me.Label56)
        Me.GroupBox41.Controls.Add(Me.Label55)
        Me.GroupBox41.Controls.Add(Me.Label54)
        Me.GroupBox41.Controls.Add(Me.Label53)
        Me.GroupBox41.Controls.Add(Me.Text仕様１金物１１)
        Me.GroupBox41.Controls.Add(Me.Text仕様１金物１０)
        Me.GroupBox41.Controls.Add(Me.Text仕様１金物９)
        Me.GroupBox41.Controls.Add(Me.Text仕様１金物８)
        Me.GroupBox41.Controls.Add(Me.Text仕様１金物７)
        Me.GroupBox41.Controls.Add(Me.Text仕様１金物６)
        Me.GroupBox41.Controls.Add(Me.Text仕様１金物５)
        Me.GroupBox41.Controls.Add(Me.Text仕様１金物４)
        Me.GroupBox41.Controls.Add(Me.Text仕様１金物３)
        Me.GroupBox41.Controls.Add(Me.Text仕様１金物２)
        Me.GroupBox41.Controls.Add(Me.Label52)
        Me.GroupBox41.Controls.Add(Me.Label51)
        Me.GroupBox41.Controls.Add(Me.Label50)
        Me.GroupBox41.Controls.Add(Me.Label49)
        Me.GroupBox41.Controls.Add(Me.Text仕様１金物１)
        Me.GroupBox41.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox41.ForeColor = System.Drawing.Color.Black
        Me.GroupBox41.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox41.Name = "GroupBox41"
        Me.GroupBox41.Size = New System.Drawing.Size(566, 381)
        Me.GroupBox41.TabIndex = 0
        Me.GroupBox41.TabStop = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(8, 261)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(53, 12)
        Me.Label38.TabIndex = 69
        Me.Label38.Tag = ""
        Me.Label38.Text = "5.6 以下"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(8, 236)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(53, 12)
        Me.Label37.TabIndex = 68
        Me.Label37.Tag = ""
        Me.Label37.Text = "4.7 以下"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(8, 211)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(53, 12)
        Me.Label36.TabIndex = 67
        Me.Label36.Tag = ""
        Me.Label36.Text = "3.7 以下"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(8, 186)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(53, 12)
        Me.Label35.TabIndex = 66
        Me.Label35.Tag = ""
        Me.Label35.Text = "2.8 以下"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(8, 162)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(53, 12)
        Me.Label34.TabIndex = 65
        Me.Label34.Tag = ""
        Me.Label34.Text = "1.8 以下"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(8, 137)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(53, 12)
        Me.Label33.TabIndex = 64
        Me.Label33.Tag = ""
        Me.Label33.Text = "1.6 以下"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(8, 112)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(53, 12)
        Me.Label32.TabIndex = 63
        Me.Label32.Tag = ""
        Me.Label32.Text = "1.4 以下"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(8, 87)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(53, 12)
        Me.Label31.TabIndex = 62
        Me.Label31.Tag = ""
        Me.Label31.Text = "1.0 以下"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(8, 62)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(53, 12)
        Me.Label30.TabIndex = 61
        Me.Label30.Tag = ""
        Me.Label30.Text = "0.65以下"
        '
        'Label77
        '
        Me.Label77.BackColor = System.Drawing.Color.White
        Me.Label77.Location = New System.Drawing.Point(386, 308)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(172, 12)
        Me.Label77.TabIndex = 60
        Me.Label77.Text = "ホールダウン金物記号表示 ↑"
        '
        'Check仕様１有56超
        '
        Me.Check仕様１有56超.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check仕様１有56超.Location = New System.Drawing.Point(528, 281)
        Me.Check仕様１有56超.Name = "Check仕様１有56超"
        Me.Check仕様１有56超.Size = New System.Drawing.Size(30, 22)
        Me.Check仕様１有56超.TabIndex = 59
        Me.Check仕様１有56超.Tag = "6"
        Me.Check仕様１有56超.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check仕様１有56超.UseVisualStyleBackColor = True
        '
        'Check仕様１有56
        '
        Me.Check仕様１有56.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check仕様１有56.Location = New System.Drawing.Point(528, 256)
        Me.Check仕様１有56.Name = "Check仕様１有56"
    End Sub
End Class
