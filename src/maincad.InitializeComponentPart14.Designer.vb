Partial Class maincad
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart14()
        '
        'Button壁複写Ｏ
        '
        Me.Button壁複写Ｏ.Location = New System.Drawing.Point(423, 118)
        Me.Button壁複写Ｏ.Name = "Button壁複写Ｏ"
        Me.Button壁複写Ｏ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁複写Ｏ.TabIndex = 34
        Me.Button壁複写Ｏ.Tag = "15"
        Me.Button壁複写Ｏ.Text = "複　写"
        Me.Button壁複写Ｏ.UseVisualStyleBackColor = False
        '
        'Button壁複写Ｎ
        '
        Me.Button壁複写Ｎ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁複写Ｎ.Location = New System.Drawing.Point(423, 91)
        Me.Button壁複写Ｎ.Name = "Button壁複写Ｎ"
        Me.Button壁複写Ｎ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁複写Ｎ.TabIndex = 33
        Me.Button壁複写Ｎ.Tag = "14"
        Me.Button壁複写Ｎ.Text = "複　写"
        Me.Button壁複写Ｎ.UseVisualStyleBackColor = False
        '
        'Button壁複写Ｍ
        '
        Me.Button壁複写Ｍ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁複写Ｍ.Location = New System.Drawing.Point(423, 64)
        Me.Button壁複写Ｍ.Name = "Button壁複写Ｍ"
        Me.Button壁複写Ｍ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁複写Ｍ.TabIndex = 32
        Me.Button壁複写Ｍ.Tag = "13"
        Me.Button壁複写Ｍ.Text = "複　写"
        Me.Button壁複写Ｍ.UseVisualStyleBackColor = False
        '
        'Button壁複写Ｌ
        '
        Me.Button壁複写Ｌ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁複写Ｌ.Location = New System.Drawing.Point(423, 37)
        Me.Button壁複写Ｌ.Name = "Button壁複写Ｌ"
        Me.Button壁複写Ｌ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁複写Ｌ.TabIndex = 31
        Me.Button壁複写Ｌ.Tag = "12"
        Me.Button壁複写Ｌ.Text = "複　写"
        Me.Button壁複写Ｌ.UseVisualStyleBackColor = False
        '
        'Button壁複写Ｋ
        '
        Me.Button壁複写Ｋ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁複写Ｋ.Location = New System.Drawing.Point(423, 10)
        Me.Button壁複写Ｋ.Name = "Button壁複写Ｋ"
        Me.Button壁複写Ｋ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁複写Ｋ.TabIndex = 30
        Me.Button壁複写Ｋ.Tag = "11"
        Me.Button壁複写Ｋ.Text = "複　写"
        Me.Button壁複写Ｋ.UseVisualStyleBackColor = False
        '
        'Button壁複写Ｊ
        '
        Me.Button壁複写Ｊ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁複写Ｊ.Location = New System.Drawing.Point(349, 250)
        Me.Button壁複写Ｊ.Name = "Button壁複写Ｊ"
        Me.Button壁複写Ｊ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁複写Ｊ.TabIndex = 29
        Me.Button壁複写Ｊ.Tag = "10"
        Me.Button壁複写Ｊ.Text = "複　写"
        Me.Button壁複写Ｊ.UseVisualStyleBackColor = False
        '
        'Button壁複写Ｉ
        '
        Me.Button壁複写Ｉ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁複写Ｉ.Location = New System.Drawing.Point(349, 225)
        Me.Button壁複写Ｉ.Name = "Button壁複写Ｉ"
        Me.Button壁複写Ｉ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁複写Ｉ.TabIndex = 28
        Me.Button壁複写Ｉ.Tag = "9"
        Me.Button壁複写Ｉ.Text = "複　写"
        Me.Button壁複写Ｉ.UseVisualStyleBackColor = False
        '
        'Button壁複写Ｈ
        '
        Me.Button壁複写Ｈ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁複写Ｈ.Location = New System.Drawing.Point(349, 198)
        Me.Button壁複写Ｈ.Name = "Button壁複写Ｈ"
        Me.Button壁複写Ｈ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁複写Ｈ.TabIndex = 27
        Me.Button壁複写Ｈ.Tag = "8"
        Me.Button壁複写Ｈ.Text = "複　写"
        Me.Button壁複写Ｈ.UseVisualStyleBackColor = False
        '
        'Button壁複写Ｇ
        '
        Me.Button壁複写Ｇ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁複写Ｇ.Location = New System.Drawing.Point(349, 170)
        Me.Button壁複写Ｇ.Name = "Button壁複写Ｇ"
        Me.Button壁複写Ｇ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁複写Ｇ.TabIndex = 26
        Me.Button壁複写Ｇ.Tag = "7"
        Me.Button壁複写Ｇ.Text = "複　写"
        Me.Button壁複写Ｇ.UseVisualStyleBackColor = False
        '
        'Button壁複写Ｆ
        '
        Me.Button壁複写Ｆ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁複写Ｆ.Location = New System.Drawing.Point(349, 144)
        Me.Button壁複写Ｆ.Name = "Button壁複写Ｆ"
        Me.Button壁複写Ｆ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁複写Ｆ.TabIndex = 25
        Me.Button壁複写Ｆ.Tag = "6"
        Me.Button壁複写Ｆ.Text = "複　写"
        Me.Button壁複写Ｆ.UseVisualStyleBackColor = False
        '
        'Button壁複写Ｅ
        '
        Me.Button壁複写Ｅ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁複写Ｅ.Location = New System.Drawing.Point(349, 118)
        Me.Button壁複写Ｅ.Name = "Button壁複写Ｅ"
        Me.Button壁複写Ｅ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁複写Ｅ.TabIndex = 24
        Me.Button壁複写Ｅ.Tag = "5"
        Me.Button壁複写Ｅ.Text = "複　写"
        Me.Button壁複写Ｅ.UseVisualStyleBackColor = False
        '
        'Button壁複写Ｄ
        '
        Me.Button壁複写Ｄ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁複写Ｄ.Location = New System.Drawing.Point(349, 91)
        Me.Button壁複写Ｄ.Name = "Button壁複写Ｄ"
        Me.Button壁複写Ｄ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁複写Ｄ.TabIndex = 23
        Me.Button壁複写Ｄ.Tag = "4"
        Me.Button壁複写Ｄ.Text = "複　写"
        Me.Button壁複写Ｄ.UseVisualStyleBackColor = False
        '
        'Button壁複写Ｃ
        '
        Me.Button壁複写Ｃ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁複写Ｃ.Location = New System.Drawing.Point(349, 64)
        Me.Button壁複写Ｃ.Name = "Button壁複写Ｃ"
        Me.Button壁複写Ｃ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁複写Ｃ.TabIndex = 22
        Me.Button壁複写Ｃ.Tag = "3"
        Me.Button壁複写Ｃ.Text = "複　写"
        Me.Button壁複写Ｃ.UseVisualStyleBackColor = False
        '
        'Button壁複写Ｂ
        '
        Me.Button壁複写Ｂ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁複写Ｂ.Location = New System.Drawing.Point(349, 37)
        Me.Button壁複写Ｂ.Name = "Button壁複写Ｂ"
        Me.Button壁複写Ｂ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁複写Ｂ.TabIndex = 21
        Me.Button壁複写Ｂ.Tag = "2"
        Me.Button壁複写Ｂ.Text = "複　写"
        Me.Button壁複写Ｂ.UseVisualStyleBackColor = False
        '
        'Button壁仕様Ｔ
        '
        Me.Button壁仕様Ｔ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕様Ｔ.Location = New System.Drawing.Point(196, 251)
        Me.Button壁仕様Ｔ.Name = "Button壁仕様Ｔ"
        Me.Button壁仕様Ｔ.Size = New System.Drawing.Size(119, 21)
        Me.Button壁仕様Ｔ.TabIndex = 20
        Me.Button壁仕様Ｔ.Tag = "20"
        Me.Button壁仕様Ｔ.Text = "仕様一覧表呼出"
        Me.Button壁仕様Ｔ.UseVisualStyleBackColor = False
        '
        'Button壁仕様Ｓ
        '
        Me.Button壁仕様Ｓ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕様Ｓ.Location = New System.Drawing.Point(196, 225)
        Me.Button壁仕様Ｓ.Name = "Button壁仕様Ｓ"
        Me.Button壁仕様Ｓ.Size = New System.Drawing.Size(119, 21)
        Me.Button壁仕様Ｓ.TabIndex = 19
        Me.Button壁仕様Ｓ.Tag = "19"
        Me.Button壁仕様Ｓ.Text = "仕様一覧表呼出"
        Me.Button壁仕様Ｓ.UseVisualStyleBackColor = False
        '
        'Button壁仕様Ｒ
        '
        Me.Button壁仕様Ｒ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕様Ｒ.Location = New System.Drawing.Point(196, 197)
        Me.Button壁仕様Ｒ.Name = "Button壁仕様Ｒ"
        Me.Button壁仕様Ｒ.Size = New System.Drawing.Size(119, 21)
        Me.Button壁仕様Ｒ.TabIndex = 18
        Me.Button壁仕様Ｒ.Tag = "18"
        Me.Button壁仕様Ｒ.Text = "仕様一覧表呼出"
        Me.Button壁仕様Ｒ.UseVisualStyleBackColor = False
        '
        'Button壁仕様Ｑ
        '
        Me.Button壁仕様Ｑ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕様Ｑ.Location = New System.Drawing.Point(196, 170)
        Me.Button壁仕様Ｑ.Name = "Button壁仕様Ｑ"
        Me.Button壁仕様Ｑ.Size = New System.Drawing.Size(119, 21)
        Me.Button壁仕様Ｑ.TabIndex = 17
        Me.Button壁仕様Ｑ.Tag = "17"
        Me.Button壁仕様Ｑ.Text = "仕様一覧表呼出"
        Me.Button壁仕様Ｑ.UseVisualStyleBackColor = False
        '
        'Button壁仕様Ｐ
        '
        Me.Button壁仕様Ｐ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕様Ｐ.Location = New System.Drawing.Point(196, 144)
        Me.Button壁仕様Ｐ.Name = "Button壁仕様Ｐ"
        Me.Button壁仕様Ｐ.Size = New System.Drawing.Size(119, 21)
        Me.Button壁仕様Ｐ.TabIndex = 16
        Me.Button壁仕様Ｐ.Tag = "16"
        Me.Button壁仕様Ｐ.Text = "仕様一覧表呼出"
        Me.Button壁仕様Ｐ.UseVisualStyleBackColor = False
        '
        'Button壁仕様Ｏ
        '
        Me.Button壁仕様Ｏ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕様Ｏ.Location = New System.Drawing.Point(196, 118)
        Me.Button壁仕様Ｏ.Name = "Button壁仕様Ｏ"
        Me.Button壁仕様Ｏ.Size = New System.Drawing.Size(119, 21)
        Me.Button壁仕様Ｏ.TabIndex = 15
        Me.Button壁仕様Ｏ.Tag = "15"
        Me.Button壁仕様Ｏ.Text = "仕様一覧表呼出"
        Me.Button壁仕様Ｏ.UseVisualStyleBackColor = False
        '
        'Button壁仕様Ｎ
        '
        Me.Button壁仕様Ｎ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕様Ｎ.Location = New System.Drawing.Point(196, 91)
        Me.Button壁仕様Ｎ.Name = "Button壁仕様Ｎ"
        Me.Button壁仕様Ｎ.Size = New System.Drawing.Size(119, 21)
        Me.Button壁仕様Ｎ.TabIndex = 14
        Me.Button壁仕様Ｎ.Tag = "14"
        Me.Button壁仕様Ｎ.Text = "仕様一覧表呼出"
        Me.Button壁仕様Ｎ.UseVisualStyleBackColor = False
        '
        'Button壁仕様Ｍ
        '
        Me.Button壁仕様Ｍ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕様Ｍ.Location = New System.Drawing.Point(196, 64)
        Me.Button壁仕様Ｍ.Name = "Button壁仕様Ｍ"
        Me.Button壁仕様Ｍ.Size = New System.Drawing.Size(119, 21)
        Me.Button壁仕様Ｍ.TabIndex = 13
        Me.Button壁仕様Ｍ.Tag = "13"
        Me.Button壁仕様Ｍ.Text = "仕様一覧表呼出"
        Me.Button壁仕様Ｍ.UseVisualStyleBackColor = False
        '
        'Button壁仕様Ｌ
        '
        Me.Button壁仕様Ｌ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕様Ｌ.Location = New System.Drawing.Point(196, 37)
        Me.Button壁仕様Ｌ.Name = "Button壁仕様Ｌ"
        Me.Button壁仕様Ｌ.Size = New System.Drawing.Size(119, 21)
        Me.Button壁仕様Ｌ.TabIndex = 12
        Me.Button壁仕様Ｌ.Tag = "12"
        Me.Button壁仕様Ｌ.Text = "仕様一覧表呼出"
        Me.Button壁仕様Ｌ.UseVisualStyleBackColor = False
        '
        'Button壁仕様Ｋ
        '
        Me.Button壁仕様Ｋ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕様Ｋ.Location = New System.Drawing.Point(196, 10)
        Me.Button壁仕様Ｋ.Name = "Button壁仕様Ｋ"
        Me.Button壁仕様Ｋ.Size = New System.Drawing.Size(119, 21)
        Me.Button壁仕様Ｋ.TabIndex = 11
        Me.Button壁仕様Ｋ.Tag = "11"
        Me.Button壁仕様Ｋ.Text = "仕様一覧表呼出"
        Me.Button壁仕様Ｋ.UseVisualStyleBackColor = False
        '
        'Button壁仕様Ｊ
        '
        Me.Button壁仕様Ｊ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕様Ｊ.Location = New System.Drawing.Point(71, 252)
        Me.Button壁仕様Ｊ.Name = "Button壁仕様Ｊ"
        Me.Button壁仕様Ｊ.Size = New System.Drawing.Size(119, 21)
        Me.Button壁仕様Ｊ.TabIndex = 10
        Me.Button壁仕様Ｊ.Tag = "10"
        Me.Button壁仕様Ｊ.Text = "仕様一覧表呼出"
        Me.Button壁仕様Ｊ.UseVisualStyleBackColor = False
        '
        'Button壁仕様Ｉ
        '
        Me.Button壁仕様Ｉ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕様Ｉ.Location = New System.Drawing.Point(71, 225)
        Me.Button壁仕様Ｉ.Name = "Button壁仕様Ｉ"
        Me.Button壁仕様Ｉ.Size = New System.Drawing.Size(119, 21)
        Me.Button壁仕様Ｉ.TabIndex = 9
        Me.Button壁仕様Ｉ.Tag = "9"
        Me.Button壁仕様Ｉ.Text = "仕様一覧表呼出"
        Me.Button壁仕様Ｉ.UseVisualStyleBackColor = False
        '
        'Button壁仕様Ｈ
        '
        Me.Button壁仕様Ｈ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕様Ｈ.Location = New System.Drawing.Point(71, 198)
        Me.Button壁仕様Ｈ.Name = "Button壁仕様Ｈ"
        Me.Button壁仕様Ｈ.Size = New System.Drawing.Size(119, 21)
        Me.Button壁仕様Ｈ.TabIndex = 8
        Me.Button壁仕様Ｈ.Tag = "8"
        Me.Button壁仕様Ｈ.Text = "仕様一覧表呼出"
        Me.Button壁仕様Ｈ.UseVisualStyleBackColor = False
        '
        'Button壁仕様Ｇ
        '
        Me.Button壁仕様Ｇ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕様Ｇ.Location = New System.Drawing.Point(71, 171)
        Me.Button壁仕様Ｇ.Name = "Button壁仕様Ｇ"
        Me.Button壁仕様Ｇ.Size = New System.Drawing.Size(119, 21)
        Me.Button壁仕様Ｇ.TabIndex = 7
        Me.Button壁仕様Ｇ.Tag = "7"
        Me.Button壁仕様Ｇ.Text = "仕様一覧表呼出"
        Me.Button壁仕様Ｇ.UseVisualStyleBackColor = False
        '
        'Button壁仕様Ｆ
        '
        Me.Button壁仕様Ｆ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕様Ｆ.Location = New System.Drawing.Point(71, 144)
        Me.Button壁仕様Ｆ.Name = "Button壁仕様Ｆ"
        Me.Button壁仕様Ｆ.Size = New System.Drawing.Size(119, 21)
        Me.Button壁仕様Ｆ.TabIndex = 6
        Me.Button壁仕様Ｆ.Tag = "6"
        Me.Button壁仕様Ｆ.Text = "仕様一覧表呼出"
        Me.Button壁仕様Ｆ.UseVisualStyleBackColor = False
        '
        'Button壁仕様Ｅ
        '
        Me.Button壁仕様Ｅ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕様Ｅ.Location = New System.Drawing.Point(71, 118)
        Me.Button壁仕様Ｅ.Name = "Button壁仕様Ｅ"
        Me.Button壁仕様Ｅ.Size = New System.Drawing.Size(119, 21)
        Me.Button壁仕様Ｅ.TabIndex = 5
        Me.Button壁仕様Ｅ.Tag = "5"
        Me.Button壁仕様Ｅ.Text = "仕様一覧表呼出"
        Me.Button壁仕様Ｅ.UseVisualStyleBackColor = False
        '
        'Button壁仕様Ｄ
        '
        Me.Button壁仕様Ｄ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕様Ｄ.Location = New System.Drawing.Point(71, 91)
        Me.Button壁仕様Ｄ.Name = "Button壁仕様Ｄ"
        Me.Button壁仕様Ｄ.Size = New System.Drawing.Size(119, 21)
        Me.Button壁仕様Ｄ.TabIndex = 4
        Me.Button壁仕様Ｄ.Tag = "4"
        Me.Button壁仕様Ｄ.Text = "仕様一覧表呼出"
        Me.Button壁仕様Ｄ.UseVisualStyleBackColor = False
        '
        'Button壁仕様Ｃ
        '
        Me.Button壁仕様Ｃ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕様Ｃ.Location = New System.Drawing.Point(71, 64)
        Me.Button壁仕様Ｃ.Name = "Button壁仕様Ｃ"
        Me.Button壁仕様Ｃ.Size = New System.Drawing.Size(119, 21)
        Me.Button壁仕様Ｃ.TabIndex = 3
        Me.Button壁仕様Ｃ.Tag = "3"
        Me.Button壁仕様Ｃ.Text = "仕様一覧表呼出"
        Me.Button壁仕様Ｃ.UseVisualStyleBackColor = False
        '
        'Button壁仕様Ｂ
        '
        Me.Button壁仕様Ｂ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕様Ｂ.Location = New System.Drawing.Point(71, 37)
        Me.Button壁仕様Ｂ.Name = "Button壁仕様Ｂ"
        Me.Button壁仕様Ｂ.Size = New System.Drawing.Size(119, 21)
        Me.Button壁仕様Ｂ.TabIndex = 2
        Me.Button壁仕様Ｂ.Tag = "2"
        Me.Button壁仕様Ｂ.Text = "仕様一覧表呼出"
        Me.Button壁仕様Ｂ.UseVisualStyleBackColor = False
        '
        'Button壁複写Ａ
        '
        Me.Button壁複写Ａ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁複写Ａ.Location = New System.Drawing.Point(349, 10)
        Me.Button壁複写Ａ.Name = "Button壁複写Ａ"
        Me.Button壁複写Ａ.Size = New System.Drawing.Size(67, 21)
        Me.Button壁複写Ａ.TabIndex = 1
        Me.Button壁複写Ａ.Tag = "1"
        Me.Button壁複写Ａ.Text = "複　写"
        Me.Button壁複写Ａ.UseVisualStyleBackColor = False
        '
        'Button壁仕様Ａ
        '
        Me.Button壁仕様Ａ.BackColor = System.Drawing.SystemColors.Control
        Me.Button壁仕様Ａ.Location = New System.Drawing.Point(71, 10)
        Me.Button壁仕様Ａ.Name = "Button壁仕様Ａ"
        Me.Button壁仕様Ａ.Size = New System.Drawing.Size(119, 21)
        Me.Button壁仕様Ａ.TabIndex = 0
        Me.Button壁仕様Ａ.Tag = "1"
        Me.Button壁仕様Ａ.Text = "仕様一覧表呼出"
        Me.Button壁仕様Ａ.UseVisualStyleBackColor = False
        '
        'Picture特殊壁
        '
        Me.Picture特殊壁.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Picture特殊壁.BackColor = System.Drawing.SystemColors.Control
        Me.Picture特殊壁.Location = New System.Drawing.Point(0, 0)
        Me.Picture特殊壁.Name = "Picture特殊壁"
        Me.Picture特殊壁.Size = New System.Drawing.Size(795, 2390)
        Me.Picture特殊壁.TabIndex = 40
        Me.Picture特殊壁.TabStop = False
        '
        'TabPage8
        '
        Me.TabPage8.AutoScroll = True
        Me.TabPage8.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage8.Controls.Add(Me.Panel9)
        Me.TabPage8.Location = New System.Drawing.Point(4, 21)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(824, 575)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = " その他耐力 Ｑe"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.SystemColors.Control
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel9.Controls.Add(Me.Label269)
        Me.Panel9.Controls.Add(Me.Label268)
        Me.Panel9.Controls.Add(Me.Label267)
        Me.Panel9.Controls.Add(Me.Group無開口壁率)
        Me.Panel9.Controls.Add(Me.GroupBox9)
        Me.Panel9.Location = New System.Drawing.Point(56, 34)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(608, 320)
        Me.Panel9.TabIndex = 0
        '
        'Label269
        '
        Me.Label269.Location = New System.Drawing.Point(30, 185)
        Me.Label269.Name = "Label269"
        Me.Label269.Size = New System.Drawing.Size(225, 43)
        Me.Label269.TabIndex = 11
        Me.Label269.Text = "最外縁から1/4までの範囲にすべての外壁が含まれない場合には、原則として、「有開口壁長による算定」を選択する。"
        '
        'Label268
        '
        Me.Label268.AutoSize = True
        Me.Label268.Location = New System.Drawing.Point(30, 120)
        Me.Label268.Name = "Label268"
        Me.Label268.Size = New System.Drawing.Size(197, 12)
        Me.Label268.TabIndex = 10
        Me.Label268.Text = "無開口壁率の算定は、下記による。"
        Me.Label268.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label267
        '
        Me.Label267.Location = New System.Drawing.Point(30, 140)
        Me.Label267.Name = "Label267"
        Me.Label267.Size = New System.Drawing.Size(225, 43)
        Me.Label267.TabIndex = 7
        Me.Label267.Text = "例えば、Ｘ方向の場合、建物北側及び南側で、無開口壁の長さを合計し、その長さの短い方を無開口壁長さに入力する。"
        '
        'Group無開口壁率
        '
        Me.Group無開口壁率.Controls.Add(Me.Button無開口率建物長)
        Me.Group無開口壁率.Controls.Add(Me.Group無開口壁率Y)
        Me.Group無開口壁率.Controls.Add(Me.Group無開口壁率X)
        Me.Group無開口壁率.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Group無開口壁率.Location = New System.Drawing.Point(270, 13)
        Me.Group無開口壁率.Name = "Group無開口壁率"
        Me.Group無開口壁率.Size = New System.Drawing.Size(313, 288)
        Me.Group無開口壁率.TabIndex = 1
        Me.Group無開口壁率.TabStop = False
        Me.Group無開口壁率.Text = "無開口壁率による耐力係数"
        '
        'Group無開口壁率Y
        '
        Me.Group無開口壁率Y.Controls.Add(Me.Checkαwy3)
        Me.Group無開口壁率Y.Controls.Add(Me.Checkαwy2)
        Me.Group無開口壁率Y.Controls.Add(Me.Checkαwy1)
        Me.Group無開口壁率Y.Controls.Add(Me.Labelαwy3)
        Me.Group無開口壁率Y.Controls.Add(Me.Labelαwy2)
        Me.Group無開口壁率Y.Controls.Add(Me.Labelαwy1)
        Me.Group無開口壁率Y.Controls.Add(Me.Label271)
        Me.Group無開口壁率Y.Controls.Add(Me.Label287)
        Me.Group無開口壁率Y.Controls.Add(Me.Label288)
        Me.Group無開口壁率Y.Controls.Add(Me.Label291)
        Me.Group無開口壁率Y.Controls.Add(Me.Label292)
        Me.Group無開口壁率Y.Controls.Add(Me.Label293)
        Me.Group無開口壁率Y.Controls.Add(Me.Text無開壁長Y1)
        Me.Group無開口壁率Y.Controls.Add(Me.Text無開壁長Y2)
        Me.Group無開口壁率Y.Controls.Add(Me.Text無開壁長Y3)
        Me.Group無開口壁率Y.Controls.Add(Me.Text無開建長Y1)
        Me.Group無開口壁率Y.Controls.Add(Me.Text無開建長Y2)
        Me.Group無開口壁率Y.Controls.Add(Me.Text無開建長Y3)
        Me.Group無開口壁率Y.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Group無開口壁率Y.Location = New System.Drawing.Point(20, 160)
        Me.Group無開口壁率Y.Name = "Group無開口壁率Y"
        Me.Group無開口壁率Y.Size = New System.Drawing.Size(273, 115)
        Me.Group無開口壁率Y.TabIndex = 2
        Me.Group無開口壁率Y.TabStop = False
        Me.Group無開口壁率Y.Text = "Ｘ方向"
        '
        'Labelαwy3
        '
        Me.Labelαwy3.BackColor = System.Drawing.Color.White
        Me.Labelαwy3.Location = New System.Drawing.Point(180, 39)
        Me.Labelαwy3.Name = "Labelαwy3"
        Me.Labelαwy3.Size = New System.Drawing.Size(50, 12)
        Me.Labelαwy3.TabIndex = 14
        Me.Labelαwy3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labelαwy2
        '
        Me.Labelαwy2.BackColor = System.Drawing.Color.White
        Me.Labelαwy2.Location = New System.Drawing.Point(180, 64)
        Me.Labelαwy2.Name = "Labelαwy2"
        Me.Labelαwy2.Size = New System.Drawing.Size(50, 12)
        Me.Labelαwy2.TabIndex = 13
        Me.Labelαwy2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labelαwy1
        '
        Me.Labelαwy1.BackColor = System.Drawing.Color.White
        Me.Labelαwy1.Location = New System.Drawing.Point(180, 89)
        Me.Labelαwy1.Name = "Labelαwy1"
        Me.Labelαwy1.Size = New System.Drawing.Size(50, 12)
        Me.Labelαwy1.TabIndex = 12
        Me.Labelαwy1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label271
        '
        Me.Label271.Location = New System.Drawing.Point(180, 10)
        Me.Label271.Name = "Label271"
        Me.Label271.Size = New System.Drawing.Size(65, 25)
        Me.Label271.TabIndex = 11
        Me.Label271.Text = "その他耐力係数αw"
        Me.Label271.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label287
        '
        Me.Label287.AutoSize = True
        Me.Label287.Location = New System.Drawing.Point(10, 39)
        Me.Label287.Name = "Label287"
        Me.Label287.Size = New System.Drawing.Size(29, 12)
        Me.Label287.TabIndex = 10
        Me.Label287.Text = "３階"
        Me.Label287.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label288
        '
        Me.Label288.AutoSize = True
        Me.Label288.Location = New System.Drawing.Point(10, 64)
        Me.Label288.Name = "Label288"
        Me.Label288.Size = New System.Drawing.Size(29, 12)
        Me.Label288.TabIndex = 9
        Me.Label288.Text = "２階"
        Me.Label288.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label291
        '
        Me.Label291.AutoSize = True
        Me.Label291.Location = New System.Drawing.Point(10, 89)
        Me.Label291.Name = "Label291"
        Me.Label291.Size = New System.Drawing.Size(29, 12)
        Me.Label291.TabIndex = 8
        Me.Label291.Text = "１階"
        Me.Label291.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label292
        '
        Me.Label292.Location = New System.Drawing.Point(102, 10)
        Me.Label292.Name = "Label292"
        Me.Label292.Size = New System.Drawing.Size(77, 25)
        Me.Label292.TabIndex = 7
        Me.Label292.Text = "無開口壁長さ(m)"
        Me.Label292.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label293
        '
        Me.Label293.Location = New System.Drawing.Point(45, 10)
        Me.Label293.Name = "Label293"
        Me.Label293.Size = New System.Drawing.Size(53, 25)
        Me.Label293.TabIndex = 6
        Me.Label293.Text = "建物長さ(m)"
        Me.Label293.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text無開壁長Y1
        '
        Me.Text無開壁長Y1.Location = New System.Drawing.Point(111, 86)
        Me.Text無開壁長Y1.Name = "Text無開壁長Y1"
        Me.Text無開壁長Y1.Size = New System.Drawing.Size(55, 19)
        Me.Text無開壁長Y1.TabIndex = 5
        Me.Text無開壁長Y1.Tag = "30"
        '
        'Text無開壁長Y2
        '
        Me.Text無開壁長Y2.Location = New System.Drawing.Point(111, 61)
        Me.Text無開壁長Y2.Name = "Text無開壁長Y2"
        Me.Text無開壁長Y2.Size = New System.Drawing.Size(55, 19)
        Me.Text無開壁長Y2.TabIndex = 4
        Me.Text無開壁長Y2.Tag = "31"
        '
        'Text無開壁長Y3
        '
        Me.Text無開壁長Y3.Location = New System.Drawing.Point(111, 36)
        Me.Text無開壁長Y3.Name = "Text無開壁長Y3"
        Me.Text無開壁長Y3.Size = New System.Drawing.Size(55, 19)
        Me.Text無開壁長Y3.TabIndex = 3
        Me.Text無開壁長Y3.Tag = "32"
        '
        'Text無開建長Y1
        '
        Me.Text無開建長Y1.Location = New System.Drawing.Point(42, 86)
        Me.Text無開建長Y1.Name = "Text無開建長Y1"
        Me.Text無開建長Y1.Size = New System.Drawing.Size(55, 19)
        Me.Text無開建長Y1.TabIndex = 2
        Me.Text無開建長Y1.Tag = "27"
        '
        'Text無開建長Y2
        '
        Me.Text無開建長Y2.Location = New System.Drawing.Point(42, 61)
        Me.Text無開建長Y2.Name = "Text無開建長Y2"
        Me.Text無開建長Y2.Size = New System.Drawing.Size(55, 19)
        Me.Text無開建長Y2.TabIndex = 1
        Me.Text無開建長Y2.Tag = "28"
        '
        'Text無開建長Y3
        '
        Me.Text無開建長Y3.Location = New System.Drawing.Point(42, 36)
        Me.Text無開建長Y3.Name = "Text無開建長Y3"
        Me.Text無開建長Y3.Size = New System.Drawing.Size(55, 19)
        Me.Text無開建長Y3.TabIndex = 0
        Me.Text無開建長Y3.Tag = "29"
        '
        'Group無開口壁率X
        '
        Me.Group無開口壁率X.Controls.Add(Me.Checkαwx3)
        Me.Group無開口壁率X.Controls.Add(Me.Checkαwx2)
        Me.Group無開口壁率X.Controls.Add(Me.Checkαwx1)
        Me.Group無開口壁率X.Controls.Add(Me.Labelαwx3)
        Me.Group無開口壁率X.Controls.Add(Me.Labelαwx2)
        Me.Group無開口壁率X.Controls.Add(Me.Labelαwx1)
        Me.Group無開口壁率X.Controls.Add(Me.Label253)
        Me.Group無開口壁率X.Controls.Add(Me.Label241)
        Me.Group無開口壁率X.Controls.Add(Me.Label240)
        Me.Group無開口壁率X.Controls.Add(Me.Label239)
        Me.Group無開口壁率X.Controls.Add(Me.Label237)
        Me.Group無開口壁率X.Controls.Add(Me.Label236)
        Me.Group無開口壁率X.Controls.Add(Me.Text無開壁長X1)
        Me.Group無開口壁率X.Controls.Add(Me.Text無開壁長X2)
        Me.Group無開口壁率X.Controls.Add(Me.Text無開壁長X3)
        Me.Group無開口壁率X.Controls.Add(Me.Text無開建長X1)
        Me.Group無開口壁率X.Controls.Add(Me.Text無開建長X2)
        Me.Group無開口壁率X.Controls.Add(Me.Text無開建長X3)
        Me.Group無開口壁率X.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Group無開口壁率X.Location = New System.Drawing.Point(20, 39)
        Me.Group無開口壁率X.Name = "Group無開口壁率X"
        Me.Group無開口壁率X.Size = New System.Drawing.Size(273, 115)
        Me.Group無開口壁率X.TabIndex = 1
        Me.Group無開口壁率X.TabStop = False
        Me.Group無開口壁率X.Text = "Ｘ方向"
        '
        'Labelαwx3
        '
        Me.Labelαwx3.BackColor = System.Drawing.Color.White
        Me.Labelαwx3.Location = New System.Drawing.Point(180, 39)
        Me.Labelαwx3.Name = "Labelαwx3"
        Me.Labelαwx3.Size = New System.Drawing.Size(50, 12)
        Me.Labelαwx3.TabIndex = 14
        Me.Labelαwx3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labelαwx2
        '
        Me.Labelαwx2.BackColor = System.Drawing.Color.White
        Me.Labelαwx2.Location = New System.Drawing.Point(180, 64)
        Me.Labelαwx2.Name = "Labelαwx2"
        Me.Labelαwx2.Size = New System.Drawing.Size(50, 12)
        Me.Labelαwx2.TabIndex = 13
        Me.Labelαwx2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labelαwx1
        '
        Me.Labelαwx1.BackColor = System.Drawing.Color.White
        Me.Labelαwx1.Location = New System.Drawing.Point(180, 89)
        Me.Labelαwx1.Name = "Labelαwx1"
        Me.Labelαwx1.Size = New System.Drawing.Size(50, 12)
        Me.Labelαwx1.TabIndex = 12
        Me.Labelαwx1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label253
        '
        Me.Label253.Location = New System.Drawing.Point(180, 10)
        Me.Label253.Name = "Label253"
        Me.Label253.Size = New System.Drawing.Size(65, 25)
        Me.Label253.TabIndex = 11
        Me.Label253.Text = "その他耐力係数αw"
        Me.Label253.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label241
        '
        Me.Label241.AutoSize = True
        Me.Label241.Location = New System.Drawing.Point(10, 39)
        Me.Label241.Name = "Label241"
        Me.Label241.Size = New System.Drawing.Size(29, 12)
        Me.Label241.TabIndex = 10
        Me.Label241.Text = "３階"
        Me.Label241.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label240
        '
        Me.Label240.AutoSize = True
        Me.Label240.Location = New System.Drawing.Point(10, 64)
        Me.Label240.Name = "Label240"
        Me.Label240.Size = New System.Drawing.Size(29, 12)
        Me.Label240.TabIndex = 9
        Me.Label240.Text = "２階"
        Me.Label240.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label239
        '
        Me.Label239.AutoSize = True
        Me.Label239.Location = New System.Drawing.Point(10, 89)
        Me.Label239.Name = "Label239"
        Me.Label239.Size = New System.Drawing.Size(29, 12)
        Me.Label239.TabIndex = 8
        Me.Label239.Text = "１階"
        Me.Label239.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label237
        '
        Me.Label237.Location = New System.Drawing.Point(102, 10)
        Me.Label237.Name = "Label237"
        Me.Label237.Size = New System.Drawing.Size(77, 25)
        Me.Label237.TabIndex = 7
        Me.Label237.Text = "無開口壁長さ(m)"
        Me.Label237.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label236
        '
        Me.Label236.Location = New System.Drawing.Point(45, 10)
        Me.Label236.Name = "Label236"
        Me.Label236.Size = New System.Drawing.Size(53, 25)
        Me.Label236.TabIndex = 6
        Me.Label236.Text = "建物長さ(m)"
        Me.Label236.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text無開壁長X1
        '
        Me.Text無開壁長X1.Location = New System.Drawing.Point(111, 86)
        Me.Text無開壁長X1.Name = "Text無開壁長X1"
        Me.Text無開壁長X1.Size = New System.Drawing.Size(55, 19)
        Me.Text無開壁長X1.TabIndex = 5
        Me.Text無開壁長X1.Tag = "24"
        '
        'Text無開壁長X2
        '
        Me.Text無開壁長X2.Location = New System.Drawing.Point(111, 61)
        Me.Text無開壁長X2.Name = "Text無開壁長X2"
        Me.Text無開壁長X2.Size = New System.Drawing.Size(55, 19)
        Me.Text無開壁長X2.TabIndex = 4
        Me.Text無開壁長X2.Tag = "25"
        '
        'Text無開壁長X3
        '
        Me.Text無開壁長X3.Location = New System.Drawing.Point(111, 36)
        Me.Text無開壁長X3.Name = "Text無開壁長X3"
        Me.Text無開壁長X3.Size = New System.Drawing.Size(55, 19)
        Me.Text無開壁長X3.TabIndex = 3
        Me.Text無開壁長X3.Tag = "26"
        '
        'Text無開建長X1
        '
        Me.Text無開建長X1.Location = New System.Drawing.Point(42, 86)
        Me.Text無開建長X1.Name = "Text無開建長X1"
        Me.Text無開建長X1.Size = New System.Drawing.Size(55, 19)
        Me.Text無開建長X1.TabIndex = 2
        Me.Text無開建長X1.Tag = "21"
        '
        'Text無開建長X2
        '
        Me.Text無開建長X2.Location = New System.Drawing.Point(42, 61)
        Me.Text無開建長X2.Name = "Text無開建長X2"
        Me.Text無開建長X2.Size = New System.Drawing.Size(55, 19)
        Me.Text無開建長X2.TabIndex = 1
        Me.Text無開建長X2.Tag = "22"
        '
        'Text無開建長X3
        '
        Me.Text無開建長X3.Location = New System.Drawing.Point(42, 36)
        Me.Text無開建長X3.Name = "Text無開建長X3"
        Me.Text無開建長X3.Size = New System.Drawing.Size(55, 19)
        Me.Text無開建長X3.TabIndex = 0
        Me.Text無開建長X3.Tag = "23"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Radioその他耐力算定2)
        Me.GroupBox9.Controls.Add(Me.Radioその他耐力算定1)
        Me.GroupBox9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox9.Location = New System.Drawing.Point(24, 13)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(220, 87)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "その他耐力計算方法"
        '
        'Radioその他耐力算定2
        '
        Me.Radioその他耐力算定2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radioその他耐力算定2.Location = New System.Drawing.Point(18, 53)
        Me.Radioその他耐力算定2.Name = "Radioその他耐力算定2"
        Me.Radioその他耐力算定2.Size = New System.Drawing.Size(190, 20)
        Me.Radioその他耐力算定2.TabIndex = 11
        Me.Radioその他耐力算定2.TabStop = True
        Me.Radioその他耐力算定2.Text = "無開口壁率による算定"
        Me.Radioその他耐力算定2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radioその他耐力算定2.UseVisualStyleBackColor = True
        '
        'Radioその他耐力算定1
        '
        Me.Radioその他耐力算定1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radioその他耐力算定1.Location = New System.Drawing.Point(18, 22)
        Me.Radioその他耐力算定1.Name = "Radioその他耐力算定1"
        Me.Radioその他耐力算定1.Size = New System.Drawing.Size(190, 20)
        Me.Radioその他耐力算定1.TabIndex = 10
        Me.Radioその他耐力算定1.TabStop = True
        Me.Radioその他耐力算定1.Text = "有開口壁長による算定"
        Me.Radioその他耐力算定1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radioその他耐力算定1.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage3.Controls.Add(Me.Panel2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(824, 575)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "　劣化度の調査　"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.Button劣化度差違)
        Me.Panel2.Controls.Add(Me.Check劣化１０未満１３)
        Me.Panel2.Controls.Add(Me.Check劣化１０未満１２)
        Me.Panel2.Controls.Add(Me.Check劣化１０未満１１)
        Me.Panel2.Controls.Add(Me.Check劣化１０未満１０)
        Me.Panel2.Controls.Add(Me.GroupBox10)
        Me.Panel2.Controls.Add(Me.Check劣化点数３)
        Me.Panel2.Controls.Add(Me.Check劣化１０以上３)
        Me.Panel2.Controls.Add(Me.Check劣化１０未満３)
        Me.Panel2.Controls.Add(Me.Check劣化点数１３)
        Me.Panel2.Controls.Add(Me.Check劣化１０以上１３)
        Me.Panel2.Controls.Add(Me.Check劣化１０未満９)
        Me.Panel2.Controls.Add(Me.Check劣化点数１２)
        Me.Panel2.Controls.Add(Me.Check劣化１０以上１２)
        Me.Panel2.Controls.Add(Me.Check劣化点数１１)
        Me.Panel2.Controls.Add(Me.Check劣化１０未満７)
        Me.Panel2.Controls.Add(Me.Check劣化１０以上１０)
        Me.Panel2.Controls.Add(Me.Check劣化点数１０)
        Me.Panel2.Controls.Add(Me.Check劣化１０未満８)
        Me.Panel2.Controls.Add(Me.Check劣化１０以上１１)
        Me.Panel2.Controls.Add(Me.Check劣化点数５)
        Me.Panel2.Controls.Add(Me.Check劣化１０以上６)
        Me.Panel2.Controls.Add(Me.Check劣化点数６)
        Me.Panel2.Controls.Add(Me.Check劣化１０以上７)
        Me.Panel2.Controls.Add(Me.Check劣化点数７)
        Me.Panel2.Controls.Add(Me.Check劣化１０以上８)
        Me.Panel2.Controls.Add(Me.Check劣化点数８)
        Me.Panel2.Controls.Add(Me.Check劣化１０未満６)
        Me.Panel2.Controls.Add(Me.Check劣化１０以上９)
        Me.Panel2.Controls.Add(Me.Check劣化点数９)
        Me.Panel2.Controls.Add(Me.Check劣化点数１)
        Me.Panel2.Controls.Add(Me.Check劣化１０以上１)
        Me.Panel2.Controls.Add(Me.Check劣化１０未満１)
        Me.Panel2.Controls.Add(Me.Check劣化１０以上２)
        Me.Panel2.Controls.Add(Me.Check劣化点数２)
        Me.Panel2.Controls.Add(Me.Check劣化１０未満４)
        Me.Panel2.Controls.Add(Me.Check劣化１０以上４)
        Me.Panel2.Controls.Add(Me.Check劣化点数４)
        Me.Panel2.Controls.Add(Me.Check劣化１０未満５)
        Me.Panel2.Controls.Add(Me.Check劣化１０以上５)
        Me.Panel2.Controls.Add(Me.Check劣化１０未満２)
        Me.Panel2.Controls.Add(Me.Label劣化点数)
        Me.Panel2.Controls.Add(Me.Label劣化１０以上計)
        Me.Panel2.Controls.Add(Me.Label167)
        Me.Panel2.Controls.Add(Me.Label166)
        Me.Panel2.Controls.Add(Me.Label165)
        Me.Panel2.Controls.Add(Me.Label164)
        Me.Panel2.Controls.Add(Me.Label163)
        Me.Panel2.Controls.Add(Me.Label劣化１０未満計)
        Me.Panel2.Controls.Add(Me.Label157)
        Me.Panel2.Controls.Add(Me.Label156)
        Me.Panel2.Controls.Add(Me.Label155)
        Me.Panel2.Controls.Add(Me.Label154)
        Me.Panel2.Controls.Add(Me.Label153)
        Me.Panel2.Controls.Add(Me.Label152)
        Me.Panel2.Controls.Add(Me.Label151)
        Me.Panel2.Controls.Add(Me.Label150)
        Me.Panel2.Controls.Add(Me.Label149)
        Me.Panel2.Controls.Add(Me.Label148)
        Me.Panel2.Controls.Add(Me.Label147)
        Me.Panel2.Controls.Add(Me.Label146)
        Me.Panel2.Controls.Add(Me.Label145)
        Me.Panel2.Controls.Add(Me.Label144)
        Me.Panel2.Controls.Add(Me.Label143)
        Me.Panel2.Controls.Add(Me.Label142)
        Me.Panel2.Controls.Add(Me.Label141)
        Me.Panel2.Controls.Add(Me.Label139)
        Me.Panel2.Controls.Add(Me.Label138)
        Me.Panel2.Controls.Add(Me.Label137)
        Me.Panel2.Controls.Add(Me.Label135)
        Me.Panel2.Controls.Add(Me.Label125)
        Me.Panel2.Controls.Add(Me.Label124)
        Me.Panel2.Controls.Add(Me.Label66)
        Me.Panel2.Controls.Add(Me.Label65)
        Me.Panel2.Controls.Add(Me.Label51)
        Me.Panel2.Controls.Add(Me.Label48)
        Me.Panel2.Controls.Add(Me.Label47)
        Me.Panel2.Controls.Add(Me.Label46)
        Me.Panel2.Controls.Add(Me.Label44)
        Me.Panel2.Controls.Add(Me.Label40)
        Me.Panel2.Controls.Add(Me.Label39)
        Me.Panel2.Controls.Add(Me.Label38)
        Me.Panel2.Controls.Add(Me.Label37)
        Me.Panel2.Controls.Add(Me.Label36)
        Me.Panel2.Controls.Add(Me.Label35)
        Me.Panel2.Controls.Add(Me.Label34)
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.Radio劣化１０年以上)
        Me.Panel2.Controls.Add(Me.Radio劣化１０年未満)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Group劣化低減係数)
        Me.Panel2.Controls.Add(Me.ShapeContainer6)
        Me.Panel2.Location = New System.Drawing.Point(45, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(744, 603)
        Me.Panel2.TabIndex = 0
        '
        'Button劣化度差違
        '
        Me.Button劣化度差違.Location = New System.Drawing.Point(298, 559)
        Me.Button劣化度差違.Name = "Button劣化度差違"
        Me.Button劣化度差違.Size = New System.Drawing.Size(200, 20)
        Me.Button劣化度差違.TabIndex = 113
        Me.Button劣化度差違.Text = "報告書「劣化度」と差違を検証"
        Me.Button劣化度差違.UseVisualStyleBackColor = True
        '
        'Check劣化１０未満１３
        '
        Me.Check劣化１０未満１３.AutoSize = True
        Me.Check劣化１０未満１３.Location = New System.Drawing.Point(527, 519)
        Me.Check劣化１０未満１３.Name = "Check劣化１０未満１３"
        Me.Check劣化１０未満１３.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化１０未満１３.TabIndex = 112
        Me.Check劣化１０未満１３.Text = "1"
        Me.Check劣化１０未満１３.UseVisualStyleBackColor = True
        '
        'Check劣化１０未満１２
        '
        Me.Check劣化１０未満１２.AutoSize = True
        Me.Check劣化１０未満１２.Location = New System.Drawing.Point(527, 419)
        Me.Check劣化１０未満１２.Name = "Check劣化１０未満１２"
        Me.Check劣化１０未満１２.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化１０未満１２.TabIndex = 111
        Me.Check劣化１０未満１２.Text = "1"
        Me.Check劣化１０未満１２.UseVisualStyleBackColor = True
        '
        'Check劣化１０未満１１
        '
        Me.Check劣化１０未満１１.AutoSize = True
        Me.Check劣化１０未満１１.Location = New System.Drawing.Point(527, 393)
        Me.Check劣化１０未満１１.Name = "Check劣化１０未満１１"
        Me.Check劣化１０未満１１.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化１０未満１１.TabIndex = 110
        Me.Check劣化１０未満１１.Text = "1"
        Me.Check劣化１０未満１１.UseVisualStyleBackColor = True
        '
        'Check劣化１０未満１０
        '
        Me.Check劣化１０未満１０.AutoSize = True
        Me.Check劣化１０未満１０.Location = New System.Drawing.Point(527, 345)
        Me.Check劣化１０未満１０.Name = "Check劣化１０未満１０"
        Me.Check劣化１０未満１０.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化１０未満１０.TabIndex = 109
        Me.Check劣化１０未満１０.Text = "1"
        Me.Check劣化１０未満１０.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox10.Controls.Add(Me.Check劣化補強後09)
        Me.GroupBox10.ForeColor = System.Drawing.Color.Black
        Me.GroupBox10.Location = New System.Drawing.Point(12, 10)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(380, 42)
        Me.GroupBox10.TabIndex = 108
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "補強後の診断における劣化低減係数の上限"
        '
        'Check劣化補強後09
        '
        Me.Check劣化補強後09.AutoSize = True
        Me.Check劣化補強後09.Location = New System.Drawing.Point(8, 18)
        Me.Check劣化補強後09.Name = "Check劣化補強後09"
        Me.Check劣化補強後09.Size = New System.Drawing.Size(366, 16)
        Me.Check劣化補強後09.TabIndex = 82
        Me.Check劣化補強後09.Text = "0.9を採用する（補強前0.9未満で、補強後0.9以上になる場合）"
        Me.Check劣化補強後09.UseVisualStyleBackColor = True
        '
        'Check劣化点数３
        '
        Me.Check劣化点数３.AutoSize = True
        Me.Check劣化点数３.Location = New System.Drawing.Point(663, 183)
        Me.Check劣化点数３.Name = "Check劣化点数３"
        Me.Check劣化点数３.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化点数３.TabIndex = 107
        Me.Check劣化点数３.Text = "2"
        Me.Check劣化点数３.UseVisualStyleBackColor = True
        '
        'Check劣化１０以上３
        '
        Me.Check劣化１０以上３.AutoSize = True
        Me.Check劣化１０以上３.Location = New System.Drawing.Point(595, 183)
        Me.Check劣化１０以上３.Name = "Check劣化１０以上３"
        Me.Check劣化１０以上３.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化１０以上３.TabIndex = 106
        Me.Check劣化１０以上３.Text = "2"
        Me.Check劣化１０以上３.UseVisualStyleBackColor = True
        '
        'Check劣化１０未満３
        '
        Me.Check劣化１０未満３.AutoSize = True
        Me.Check劣化１０未満３.Location = New System.Drawing.Point(527, 183)
        Me.Check劣化１０未満３.Name = "Check劣化１０未満３"
        Me.Check劣化１０未満３.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化１０未満３.TabIndex = 105
        Me.Check劣化１０未満３.Text = "2"
        Me.Check劣化１０未満３.UseVisualStyleBackColor = True
        '
        'Check劣化点数１３
        '
        Me.Check劣化点数１３.AutoSize = True
        Me.Check劣化点数１３.Location = New System.Drawing.Point(663, 539)
        Me.Check劣化点数１３.Name = "Check劣化点数１３"
        Me.Check劣化点数１３.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化点数１３.TabIndex = 104
        Me.Check劣化点数１３.Text = "2"
        Me.Check劣化点数１３.UseVisualStyleBackColor = True
        '
        'Check劣化１０以上１３
        '
        Me.Check劣化１０以上１３.AutoSize = True
        Me.Check劣化１０以上１３.Location = New System.Drawing.Point(595, 539)
        Me.Check劣化１０以上１３.Name = "Check劣化１０以上１３"
        Me.Check劣化１０以上１３.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化１０以上１３.TabIndex = 103
        Me.Check劣化１０以上１３.Text = "2"
        Me.Check劣化１０以上１３.UseVisualStyleBackColor = True
        '
        'Check劣化１０未満９
        '
        Me.Check劣化１０未満９.AutoSize = True
        Me.Check劣化１０未満９.Location = New System.Drawing.Point(527, 539)
        Me.Check劣化１０未満９.Name = "Check劣化１０未満９"
        Me.Check劣化１０未満９.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化１０未満９.TabIndex = 102
        Me.Check劣化１０未満９.Text = "2"
        Me.Check劣化１０未満９.UseVisualStyleBackColor = True
        '
        'Check劣化点数１２
        '
        Me.Check劣化点数１２.AutoSize = True
        Me.Check劣化点数１２.Location = New System.Drawing.Point(663, 519)
        Me.Check劣化点数１２.Name = "Check劣化点数１２"
        Me.Check劣化点数１２.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化点数１２.TabIndex = 101
        Me.Check劣化点数１２.Text = "1"
        Me.Check劣化点数１２.UseVisualStyleBackColor = True
        '
        'Check劣化１０以上１２
        '
        Me.Check劣化１０以上１２.AutoSize = True
        Me.Check劣化１０以上１２.Location = New System.Drawing.Point(595, 519)
        Me.Check劣化１０以上１２.Name = "Check劣化１０以上１２"
        Me.Check劣化１０以上１２.Size = New System.Drawing.Size(30, 16)
        Me.Check劣化１０以上１２.TabIndex = 100
        Me.Check劣化１０以上１２.Text = "1"
    End Sub

End Class
