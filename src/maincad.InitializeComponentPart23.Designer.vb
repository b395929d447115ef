Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart23()
        Me.Text精２層面直４.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Text精３層面直４.Location = New System.Drawing.Point(192, 33)
        Me.Text精３層面直４.Name = "Text精３層面直４"
        Me.Text精３層面直４.Size = New System.Drawing.Size(43, 19)
        Me.Text精３層面直４.TabIndex = 27
        Me.Text精３層面直４.Tag = "144"
        Me.Text精３層面直４.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label326
        '
        Me.Label326.AutoSize = True
        Me.Label326.BackColor = System.Drawing.Color.Teal
        Me.Label326.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label326.ForeColor = System.Drawing.Color.White
        Me.Label326.Location = New System.Drawing.Point(145, 19)
        Me.Label326.Name = "Label326"
        Me.Label326.Size = New System.Drawing.Size(41, 12)
        Me.Label326.TabIndex = 26
        Me.Label326.Text = "ﾊﾞﾙｺﾆｰ"
        '
        'Text精１層面直３
        '
        Me.Text精１層面直３.Location = New System.Drawing.Point(145, 77)
        Me.Text精１層面直３.Name = "Text精１層面直３"
        Me.Text精１層面直３.Size = New System.Drawing.Size(43, 19)
        Me.Text精１層面直３.TabIndex = 25
        Me.Text精１層面直３.Tag = "135"
        Me.Text精１層面直３.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text精２層面直３
        '
        Me.Text精２層面直３.Location = New System.Drawing.Point(145, 55)
        Me.Text精２層面直３.Name = "Text精２層面直３"
        Me.Text精２層面直３.Size = New System.Drawing.Size(43, 19)
        Me.Text精２層面直３.TabIndex = 24
        Me.Text精２層面直３.Tag = "139"
        Me.Text精２層面直３.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text精３層面直３
        '
        Me.Text精３層面直３.Location = New System.Drawing.Point(145, 33)
        Me.Text精３層面直３.Name = "Text精３層面直３"
        Me.Text精３層面直３.Size = New System.Drawing.Size(43, 19)
        Me.Text精３層面直３.TabIndex = 23
        Me.Text精３層面直３.Tag = "143"
        Me.Text精３層面直３.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label327
        '
        Me.Label327.AutoSize = True
        Me.Label327.BackColor = System.Drawing.Color.Teal
        Me.Label327.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label327.ForeColor = System.Drawing.Color.White
        Me.Label327.Location = New System.Drawing.Point(104, 19)
        Me.Label327.Name = "Label327"
        Me.Label327.Size = New System.Drawing.Size(29, 12)
        Me.Label327.TabIndex = 22
        Me.Label327.Text = "屋根"
        '
        'Text精１層面直２
        '
        Me.Text精１層面直２.Location = New System.Drawing.Point(98, 77)
        Me.Text精１層面直２.Name = "Text精１層面直２"
        Me.Text精１層面直２.Size = New System.Drawing.Size(43, 19)
        Me.Text精１層面直２.TabIndex = 21
        Me.Text精１層面直２.Tag = "134"
        Me.Text精１層面直２.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text精２層面直２
        '
        Me.Text精２層面直２.Location = New System.Drawing.Point(98, 55)
        Me.Text精２層面直２.Name = "Text精２層面直２"
        Me.Text精２層面直２.Size = New System.Drawing.Size(43, 19)
        Me.Text精２層面直２.TabIndex = 20
        Me.Text精２層面直２.Tag = "138"
        Me.Text精２層面直２.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text精３層面直２
        '
        Me.Text精３層面直２.Location = New System.Drawing.Point(98, 33)
        Me.Text精３層面直２.Name = "Text精３層面直２"
        Me.Text精３層面直２.Size = New System.Drawing.Size(43, 19)
        Me.Text精３層面直２.TabIndex = 19
        Me.Text精３層面直２.Tag = "142"
        Me.Text精３層面直２.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label328
        '
        Me.Label328.AutoSize = True
        Me.Label328.BackColor = System.Drawing.Color.Teal
        Me.Label328.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label328.ForeColor = System.Drawing.Color.White
        Me.Label328.Location = New System.Drawing.Point(63, 19)
        Me.Label328.Name = "Label328"
        Me.Label328.Size = New System.Drawing.Size(17, 12)
        Me.Label328.TabIndex = 18
        Me.Label328.Text = "床"
        '
        'Text精１層面直１
        '
        Me.Text精１層面直１.Location = New System.Drawing.Point(51, 77)
        Me.Text精１層面直１.Name = "Text精１層面直１"
        Me.Text精１層面直１.Size = New System.Drawing.Size(43, 19)
        Me.Text精１層面直１.TabIndex = 17
        Me.Text精１層面直１.Tag = "133"
        Me.Text精１層面直１.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text精２層面直１
        '
        Me.Text精２層面直１.Location = New System.Drawing.Point(51, 55)
        Me.Text精２層面直１.Name = "Text精２層面直１"
        Me.Text精２層面直１.Size = New System.Drawing.Size(43, 19)
        Me.Text精２層面直１.TabIndex = 16
        Me.Text精２層面直１.Tag = "137"
        Me.Text精２層面直１.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label329
        '
        Me.Label329.AutoSize = True
        Me.Label329.BackColor = System.Drawing.Color.Teal
        Me.Label329.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label329.ForeColor = System.Drawing.Color.White
        Me.Label329.Location = New System.Drawing.Point(6, 80)
        Me.Label329.Name = "Label329"
        Me.Label329.Size = New System.Drawing.Size(41, 12)
        Me.Label329.TabIndex = 15
        Me.Label329.Text = "１　層"
        '
        'Label330
        '
        Me.Label330.AutoSize = True
        Me.Label330.BackColor = System.Drawing.Color.Teal
        Me.Label330.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label330.ForeColor = System.Drawing.Color.White
        Me.Label330.Location = New System.Drawing.Point(6, 58)
        Me.Label330.Name = "Label330"
        Me.Label330.Size = New System.Drawing.Size(41, 12)
        Me.Label330.TabIndex = 14
        Me.Label330.Text = "２　層"
        '
        'Label331
        '
        Me.Label331.AutoSize = True
        Me.Label331.BackColor = System.Drawing.Color.Teal
        Me.Label331.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label331.ForeColor = System.Drawing.Color.White
        Me.Label331.Location = New System.Drawing.Point(6, 36)
        Me.Label331.Name = "Label331"
        Me.Label331.Size = New System.Drawing.Size(41, 12)
        Me.Label331.TabIndex = 13
        Me.Label331.Text = "３　層"
        '
        'Text精３層面直１
        '
        Me.Text精３層面直１.Location = New System.Drawing.Point(51, 33)
        Me.Text精３層面直１.Name = "Text精３層面直１"
        Me.Text精３層面直１.Size = New System.Drawing.Size(43, 19)
        Me.Text精３層面直１.TabIndex = 5
        Me.Text精３層面直１.Tag = "141"
        Me.Text精３層面直１.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox41
        '
        Me.GroupBox41.BackColor = System.Drawing.Color.Teal
        Me.GroupBox41.Controls.Add(Me.Label精荷設１階５)
        Me.GroupBox41.Controls.Add(Me.Label精荷設２階５)
        Me.GroupBox41.Controls.Add(Me.Label精荷設３階５)
        Me.GroupBox41.Controls.Add(Me.Label精荷設１階４)
        Me.GroupBox41.Controls.Add(Me.Label精荷設２階４)
        Me.GroupBox41.Controls.Add(Me.Label精荷設３階４)
        Me.GroupBox41.Controls.Add(Me.Label精荷設１階３)
        Me.GroupBox41.Controls.Add(Me.Label精荷設２階３)
        Me.GroupBox41.Controls.Add(Me.Label精荷設３階３)
        Me.GroupBox41.Controls.Add(Me.Label精荷設１階２)
        Me.GroupBox41.Controls.Add(Me.Label精荷設２階２)
        Me.GroupBox41.Controls.Add(Me.Label精荷設３階２)
        Me.GroupBox41.Controls.Add(Me.Label精荷設１階１)
        Me.GroupBox41.Controls.Add(Me.Label精荷設２階１)
        Me.GroupBox41.Controls.Add(Me.Label精荷設３階１)
        Me.GroupBox41.Controls.Add(Me.Label282)
        Me.GroupBox41.Controls.Add(Me.Label283)
        Me.GroupBox41.Controls.Add(Me.Label284)
        Me.GroupBox41.Controls.Add(Me.Label285)
        Me.GroupBox41.Controls.Add(Me.Label286)
        Me.GroupBox41.Controls.Add(Me.Label281)
        Me.GroupBox41.Controls.Add(Me.Text精荷設１階７)
        Me.GroupBox41.Controls.Add(Me.Text精荷設２階７)
        Me.GroupBox41.Controls.Add(Me.Text精荷設３階７)
        Me.GroupBox41.Controls.Add(Me.Label280)
        Me.GroupBox41.Controls.Add(Me.Text精荷設１階６)
        Me.GroupBox41.Controls.Add(Me.Text精荷設２階６)
        Me.GroupBox41.Controls.Add(Me.Text精荷設３階６)
        Me.GroupBox41.Controls.Add(Me.Label279)
        Me.GroupBox41.Controls.Add(Me.Text精荷設１階５)
        Me.GroupBox41.Controls.Add(Me.Text精荷設２階５)
        Me.GroupBox41.Controls.Add(Me.Text精荷設３階５)
        Me.GroupBox41.Controls.Add(Me.Label278)
        Me.GroupBox41.Controls.Add(Me.Text精荷設１階４)
        Me.GroupBox41.Controls.Add(Me.Text精荷設２階４)
        Me.GroupBox41.Controls.Add(Me.Text精荷設３階４)
        Me.GroupBox41.Controls.Add(Me.Label277)
        Me.GroupBox41.Controls.Add(Me.Text精荷設１階３)
        Me.GroupBox41.Controls.Add(Me.Text精荷設２階３)
        Me.GroupBox41.Controls.Add(Me.Text精荷設３階３)
        Me.GroupBox41.Controls.Add(Me.Label276)
        Me.GroupBox41.Controls.Add(Me.Text精荷設１階２)
        Me.GroupBox41.Controls.Add(Me.Text精荷設２階２)
        Me.GroupBox41.Controls.Add(Me.Text精荷設３階２)
        Me.GroupBox41.Controls.Add(Me.Label275)
        Me.GroupBox41.Controls.Add(Me.Text精荷設１階１)
        Me.GroupBox41.Controls.Add(Me.Text精荷設２階１)
        Me.GroupBox41.Controls.Add(Me.Label272)
        Me.GroupBox41.Controls.Add(Me.Label273)
        Me.GroupBox41.Controls.Add(Me.Label274)
        Me.GroupBox41.Controls.Add(Me.Text精荷設３階１)
        Me.GroupBox41.ForeColor = System.Drawing.Color.White
        Me.GroupBox41.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox41.Name = "GroupBox41"
        Me.GroupBox41.Size = New System.Drawing.Size(649, 101)
        Me.GroupBox41.TabIndex = 0
        Me.GroupBox41.TabStop = False
        Me.GroupBox41.Text = "荷重表  kN/㎡"
        '
        'Label精荷設１階５
        '
        Me.Label精荷設１階５.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精荷設１階５.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精荷設１階５.ForeColor = System.Drawing.Color.Black
        Me.Label精荷設１階５.Location = New System.Drawing.Point(576, 80)
        Me.Label精荷設１階５.Name = "Label精荷設１階５"
        Me.Label精荷設１階５.Size = New System.Drawing.Size(40, 12)
        Me.Label精荷設１階５.TabIndex = 62
        Me.Label精荷設１階５.Text = "数値"
        Me.Label精荷設１階５.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精荷設２階５
        '
        Me.Label精荷設２階５.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精荷設２階５.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精荷設２階５.ForeColor = System.Drawing.Color.Black
        Me.Label精荷設２階５.Location = New System.Drawing.Point(576, 58)
        Me.Label精荷設２階５.Name = "Label精荷設２階５"
        Me.Label精荷設２階５.Size = New System.Drawing.Size(40, 12)
        Me.Label精荷設２階５.TabIndex = 61
        Me.Label精荷設２階５.Text = "数値"
        Me.Label精荷設２階５.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精荷設３階５
        '
        Me.Label精荷設３階５.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精荷設３階５.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精荷設３階５.ForeColor = System.Drawing.Color.Black
        Me.Label精荷設３階５.Location = New System.Drawing.Point(576, 36)
        Me.Label精荷設３階５.Name = "Label精荷設３階５"
        Me.Label精荷設３階５.Size = New System.Drawing.Size(40, 12)
        Me.Label精荷設３階５.TabIndex = 60
        Me.Label精荷設３階５.Text = "数値"
        Me.Label精荷設３階５.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精荷設１階４
        '
        Me.Label精荷設１階４.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精荷設１階４.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精荷設１階４.ForeColor = System.Drawing.Color.Black
        Me.Label精荷設１階４.Location = New System.Drawing.Point(528, 80)
        Me.Label精荷設１階４.Name = "Label精荷設１階４"
        Me.Label精荷設１階４.Size = New System.Drawing.Size(40, 12)
        Me.Label精荷設１階４.TabIndex = 59
        Me.Label精荷設１階４.Text = "数値"
        Me.Label精荷設１階４.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精荷設２階４
        '
        Me.Label精荷設２階４.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精荷設２階４.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精荷設２階４.ForeColor = System.Drawing.Color.Black
        Me.Label精荷設２階４.Location = New System.Drawing.Point(528, 58)
        Me.Label精荷設２階４.Name = "Label精荷設２階４"
        Me.Label精荷設２階４.Size = New System.Drawing.Size(40, 12)
        Me.Label精荷設２階４.TabIndex = 58
        Me.Label精荷設２階４.Text = "数値"
        Me.Label精荷設２階４.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精荷設３階４
        '
        Me.Label精荷設３階４.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精荷設３階４.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精荷設３階４.ForeColor = System.Drawing.Color.Black
        Me.Label精荷設３階４.Location = New System.Drawing.Point(528, 36)
        Me.Label精荷設３階４.Name = "Label精荷設３階４"
        Me.Label精荷設３階４.Size = New System.Drawing.Size(40, 12)
        Me.Label精荷設３階４.TabIndex = 57
        Me.Label精荷設３階４.Text = "数値"
        Me.Label精荷設３階４.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精荷設１階３
        '
        Me.Label精荷設１階３.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精荷設１階３.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精荷設１階３.ForeColor = System.Drawing.Color.Black
        Me.Label精荷設１階３.Location = New System.Drawing.Point(480, 80)
        Me.Label精荷設１階３.Name = "Label精荷設１階３"
        Me.Label精荷設１階３.Size = New System.Drawing.Size(40, 12)
        Me.Label精荷設１階３.TabIndex = 56
        Me.Label精荷設１階３.Text = "数値"
        Me.Label精荷設１階３.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精荷設２階３
        '
        Me.Label精荷設２階３.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精荷設２階３.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精荷設２階３.ForeColor = System.Drawing.Color.Black
        Me.Label精荷設２階３.Location = New System.Drawing.Point(480, 58)
        Me.Label精荷設２階３.Name = "Label精荷設２階３"
        Me.Label精荷設２階３.Size = New System.Drawing.Size(40, 12)
        Me.Label精荷設２階３.TabIndex = 55
        Me.Label精荷設２階３.Text = "数値"
        Me.Label精荷設２階３.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精荷設３階３
        '
        Me.Label精荷設３階３.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精荷設３階３.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精荷設３階３.ForeColor = System.Drawing.Color.Black
        Me.Label精荷設３階３.Location = New System.Drawing.Point(480, 36)
        Me.Label精荷設３階３.Name = "Label精荷設３階３"
        Me.Label精荷設３階３.Size = New System.Drawing.Size(40, 12)
        Me.Label精荷設３階３.TabIndex = 54
        Me.Label精荷設３階３.Text = "数値"
        Me.Label精荷設３階３.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精荷設１階２
        '
        Me.Label精荷設１階２.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精荷設１階２.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精荷設１階２.ForeColor = System.Drawing.Color.Black
        Me.Label精荷設１階２.Location = New System.Drawing.Point(432, 80)
        Me.Label精荷設１階２.Name = "Label精荷設１階２"
        Me.Label精荷設１階２.Size = New System.Drawing.Size(40, 12)
        Me.Label精荷設１階２.TabIndex = 53
        Me.Label精荷設１階２.Text = "数値"
        Me.Label精荷設１階２.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精荷設２階２
        '
        Me.Label精荷設２階２.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精荷設２階２.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精荷設２階２.ForeColor = System.Drawing.Color.Black
        Me.Label精荷設２階２.Location = New System.Drawing.Point(432, 58)
        Me.Label精荷設２階２.Name = "Label精荷設２階２"
        Me.Label精荷設２階２.Size = New System.Drawing.Size(40, 12)
        Me.Label精荷設２階２.TabIndex = 52
        Me.Label精荷設２階２.Text = "数値"
        Me.Label精荷設２階２.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精荷設３階２
        '
        Me.Label精荷設３階２.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精荷設３階２.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精荷設３階２.ForeColor = System.Drawing.Color.Black
        Me.Label精荷設３階２.Location = New System.Drawing.Point(432, 36)
        Me.Label精荷設３階２.Name = "Label精荷設３階２"
        Me.Label精荷設３階２.Size = New System.Drawing.Size(40, 12)
        Me.Label精荷設３階２.TabIndex = 51
        Me.Label精荷設３階２.Text = "数値"
        Me.Label精荷設３階２.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精荷設１階１
        '
        Me.Label精荷設１階１.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精荷設１階１.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精荷設１階１.ForeColor = System.Drawing.Color.Black
        Me.Label精荷設１階１.Location = New System.Drawing.Point(384, 80)
        Me.Label精荷設１階１.Name = "Label精荷設１階１"
        Me.Label精荷設１階１.Size = New System.Drawing.Size(40, 12)
        Me.Label精荷設１階１.TabIndex = 50
        Me.Label精荷設１階１.Text = "数値"
        Me.Label精荷設１階１.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精荷設２階１
        '
        Me.Label精荷設２階１.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精荷設２階１.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精荷設２階１.ForeColor = System.Drawing.Color.Black
        Me.Label精荷設２階１.Location = New System.Drawing.Point(384, 58)
        Me.Label精荷設２階１.Name = "Label精荷設２階１"
        Me.Label精荷設２階１.Size = New System.Drawing.Size(40, 12)
        Me.Label精荷設２階１.TabIndex = 49
        Me.Label精荷設２階１.Text = "数値"
        Me.Label精荷設２階１.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精荷設３階１
        '
        Me.Label精荷設３階１.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精荷設３階１.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精荷設３階１.ForeColor = System.Drawing.Color.Black
        Me.Label精荷設３階１.Location = New System.Drawing.Point(384, 36)
        Me.Label精荷設３階１.Name = "Label精荷設３階１"
        Me.Label精荷設３階１.Size = New System.Drawing.Size(40, 12)
        Me.Label精荷設３階１.TabIndex = 48
        Me.Label精荷設３階１.Text = "数値"
        Me.Label精荷設３階１.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label282
        '
        Me.Label282.AutoSize = True
        Me.Label282.BackColor = System.Drawing.Color.White
        Me.Label282.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label282.ForeColor = System.Drawing.Color.Black
        Me.Label282.Location = New System.Drawing.Point(576, 19)
        Me.Label282.Name = "Label282"
        Me.Label282.Size = New System.Drawing.Size(53, 12)
        Me.Label282.TabIndex = 47
        Me.Label282.Text = "小屋物置"
        '
        'Label283
        '
        Me.Label283.AutoSize = True
        Me.Label283.BackColor = System.Drawing.Color.White
        Me.Label283.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label283.ForeColor = System.Drawing.Color.Black
        Me.Label283.Location = New System.Drawing.Point(528, 19)
        Me.Label283.Name = "Label283"
        Me.Label283.Size = New System.Drawing.Size(41, 12)
        Me.Label283.TabIndex = 46
        Me.Label283.Text = "ﾊﾞﾙｺﾆｰ"
        '
        'Label284
        '
        Me.Label284.AutoSize = True
        Me.Label284.BackColor = System.Drawing.Color.White
        Me.Label284.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label284.ForeColor = System.Drawing.Color.Black
        Me.Label284.Location = New System.Drawing.Point(478, 19)
        Me.Label284.Name = "Label284"
        Me.Label284.Size = New System.Drawing.Size(47, 12)
        Me.Label284.TabIndex = 45
        Me.Label284.Text = "床+積載"
        '
        'Label285
        '
        Me.Label285.AutoSize = True
        Me.Label285.BackColor = System.Drawing.Color.White
        Me.Label285.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label285.ForeColor = System.Drawing.Color.Black
        Me.Label285.Location = New System.Drawing.Point(432, 19)
        Me.Label285.Name = "Label285"
        Me.Label285.Size = New System.Drawing.Size(41, 12)
        Me.Label285.TabIndex = 44
        Me.Label285.Text = "内外壁"
        '
        'Label286
        '
        Me.Label286.AutoSize = True
        Me.Label286.BackColor = System.Drawing.Color.White
        Me.Label286.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label286.ForeColor = System.Drawing.Color.Black
        Me.Label286.Location = New System.Drawing.Point(390, 19)
        Me.Label286.Name = "Label286"
        Me.Label286.Size = New System.Drawing.Size(29, 12)
        Me.Label286.TabIndex = 43
        Me.Label286.Text = "屋根"
        '
        'Label281
        '
        Me.Label281.AutoSize = True
        Me.Label281.BackColor = System.Drawing.Color.Teal
        Me.Label281.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label281.ForeColor = System.Drawing.Color.White
        Me.Label281.Location = New System.Drawing.Point(317, 19)
        Me.Label281.Name = "Label281"
        Me.Label281.Size = New System.Drawing.Size(53, 12)
        Me.Label281.TabIndex = 42
        Me.Label281.Text = "小屋物置"
        '
        'Text精荷設１階７
        '
        Me.Text精荷設１階７.Location = New System.Drawing.Point(319, 77)
        Me.Text精荷設１階７.Name = "Text精荷設１階７"
        Me.Text精荷設１階７.Size = New System.Drawing.Size(43, 19)
        Me.Text精荷設１階７.TabIndex = 41
        Me.Text精荷設１階７.Tag = "107"
        Me.Text精荷設１階７.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text精荷設２階７
        '
        Me.Text精荷設２階７.Location = New System.Drawing.Point(319, 55)
        Me.Text精荷設２階７.Name = "Text精荷設２階７"
        Me.Text精荷設２階７.Size = New System.Drawing.Size(43, 19)
        Me.Text精荷設２階７.TabIndex = 40
        Me.Text精荷設２階７.Tag = "114"
        Me.Text精荷設２階７.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text精荷設３階７
        '
        Me.Text精荷設３階７.Location = New System.Drawing.Point(319, 33)
        Me.Text精荷設３階７.Name = "Text精荷設３階７"
        Me.Text精荷設３階７.Size = New System.Drawing.Size(43, 19)
        Me.Text精荷設３階７.TabIndex = 39
        Me.Text精荷設３階７.Tag = "121"
        Me.Text精荷設３階７.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label280
        '
        Me.Label280.AutoSize = True
        Me.Label280.BackColor = System.Drawing.Color.Teal
        Me.Label280.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label280.ForeColor = System.Drawing.Color.White
        Me.Label280.Location = New System.Drawing.Point(272, 19)
        Me.Label280.Name = "Label280"
        Me.Label280.Size = New System.Drawing.Size(41, 12)
        Me.Label280.TabIndex = 38
        Me.Label280.Text = "ﾊﾞﾙｺﾆｰ"
        '
        'Text精荷設１階６
        '
        Me.Text精荷設１階６.Location = New System.Drawing.Point(272, 77)
        Me.Text精荷設１階６.Name = "Text精荷設１階６"
        Me.Text精荷設１階６.Size = New System.Drawing.Size(43, 19)
        Me.Text精荷設１階６.TabIndex = 37
        Me.Text精荷設１階６.Tag = "106"
        Me.Text精荷設１階６.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text精荷設２階６
        '
        Me.Text精荷設２階６.Location = New System.Drawing.Point(272, 55)
        Me.Text精荷設２階６.Name = "Text精荷設２階６"
        Me.Text精荷設２階６.Size = New System.Drawing.Size(43, 19)
        Me.Text精荷設２階６.TabIndex = 36
        Me.Text精荷設２階６.Tag = "113"
        Me.Text精荷設２階６.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text精荷設３階６
        '
        Me.Text精荷設３階６.Location = New System.Drawing.Point(272, 33)
        Me.Text精荷設３階６.Name = "Text精荷設３階６"
        Me.Text精荷設３階６.Size = New System.Drawing.Size(43, 19)
        Me.Text精荷設３階６.TabIndex = 35
        Me.Text精荷設３階６.Tag = "120"
        Me.Text精荷設３階６.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label279
        '
        Me.Label279.AutoSize = True
        Me.Label279.BackColor = System.Drawing.Color.Teal
        Me.Label279.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label279.ForeColor = System.Drawing.Color.White
        Me.Label279.Location = New System.Drawing.Point(231, 19)
        Me.Label279.Name = "Label279"
        Me.Label279.Size = New System.Drawing.Size(29, 12)
        Me.Label279.TabIndex = 34
        Me.Label279.Text = "積載"
        '
        'Text精荷設１階５
        '
        Me.Text精荷設１階５.Location = New System.Drawing.Point(225, 77)
        Me.Text精荷設１階５.Name = "Text精荷設１階５"
        Me.Text精荷設１階５.Size = New System.Drawing.Size(43, 19)
        Me.Text精荷設１階５.TabIndex = 33
        Me.Text精荷設１階５.Tag = "105"
        Me.Text精荷設１階５.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text精荷設２階５
        '
        Me.Text精荷設２階５.Location = New System.Drawing.Point(225, 55)
        Me.Text精荷設２階５.Name = "Text精荷設２階５"
        Me.Text精荷設２階５.Size = New System.Drawing.Size(43, 19)
        Me.Text精荷設２階５.TabIndex = 32
        Me.Text精荷設２階５.Tag = "112"
        Me.Text精荷設２階５.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text精荷設３階５
        '
        Me.Text精荷設３階５.Location = New System.Drawing.Point(225, 33)
        Me.Text精荷設３階５.Name = "Text精荷設３階５"
        Me.Text精荷設３階５.Size = New System.Drawing.Size(43, 19)
        Me.Text精荷設３階５.TabIndex = 31
        Me.Text精荷設３階５.Tag = "119"
        Me.Text精荷設３階５.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label278
        '
        Me.Label278.AutoSize = True
        Me.Label278.BackColor = System.Drawing.Color.Teal
        Me.Label278.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label278.ForeColor = System.Drawing.Color.White
        Me.Label278.Location = New System.Drawing.Point(191, 19)
        Me.Label278.Name = "Label278"
        Me.Label278.Size = New System.Drawing.Size(17, 12)
        Me.Label278.TabIndex = 30
        Me.Label278.Text = "床"
        '
        'Text精荷設１階４
        '
        Me.Text精荷設１階４.Location = New System.Drawing.Point(178, 77)
        Me.Text精荷設１階４.Name = "Text精荷設１階４"
        Me.Text精荷設１階４.Size = New System.Drawing.Size(43, 19)
        Me.Text精荷設１階４.TabIndex = 29
        Me.Text精荷設１階４.Tag = "104"
        Me.Text精荷設１階４.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text精荷設２階４
        '
        Me.Text精荷設２階４.Location = New System.Drawing.Point(178, 55)
        Me.Text精荷設２階４.Name = "Text精荷設２階４"
        Me.Text精荷設２階４.Size = New System.Drawing.Size(43, 19)
        Me.Text精荷設２階４.TabIndex = 28
        Me.Text精荷設２階４.Tag = "111"
        Me.Text精荷設２階４.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text精荷設３階４
        '
        Me.Text精荷設３階４.Location = New System.Drawing.Point(178, 33)
        Me.Text精荷設３階４.Name = "Text精荷設３階４"
        Me.Text精荷設３階４.Size = New System.Drawing.Size(43, 19)
        Me.Text精荷設３階４.TabIndex = 27
        Me.Text精荷設３階４.Tag = "118"
        Me.Text精荷設３階４.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label277
        '
        Me.Label277.AutoSize = True
        Me.Label277.BackColor = System.Drawing.Color.Teal
        Me.Label277.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label277.ForeColor = System.Drawing.Color.White
        Me.Label277.Location = New System.Drawing.Point(137, 19)
        Me.Label277.Name = "Label277"
        Me.Label277.Size = New System.Drawing.Size(29, 12)
        Me.Label277.TabIndex = 26
        Me.Label277.Text = "内壁"
        '
        'Text精荷設１階３
        '
        Me.Text精荷設１階３.Location = New System.Drawing.Point(131, 77)
        Me.Text精荷設１階３.Name = "Text精荷設１階３"
        Me.Text精荷設１階３.Size = New System.Drawing.Size(43, 19)
        Me.Text精荷設１階３.TabIndex = 25
        Me.Text精荷設１階３.Tag = "103"
        Me.Text精荷設１階３.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text精荷設２階３
        '
        Me.Text精荷設２階３.Location = New System.Drawing.Point(131, 55)
        Me.Text精荷設２階３.Name = "Text精荷設２階３"
        Me.Text精荷設２階３.Size = New System.Drawing.Size(43, 19)
        Me.Text精荷設２階３.TabIndex = 24
        Me.Text精荷設２階３.Tag = "110"
        Me.Text精荷設２階３.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text精荷設３階３
        '
        Me.Text精荷設３階３.Location = New System.Drawing.Point(131, 33)
        Me.Text精荷設３階３.Name = "Text精荷設３階３"
        Me.Text精荷設３階３.Size = New System.Drawing.Size(43, 19)
        Me.Text精荷設３階３.TabIndex = 23
        Me.Text精荷設３階３.Tag = "117"
        Me.Text精荷設３階３.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label276
        '
        Me.Label276.AutoSize = True
        Me.Label276.BackColor = System.Drawing.Color.Teal
        Me.Label276.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label276.ForeColor = System.Drawing.Color.White
        Me.Label276.Location = New System.Drawing.Point(90, 19)
        Me.Label276.Name = "Label276"
        Me.Label276.Size = New System.Drawing.Size(29, 12)
        Me.Label276.TabIndex = 22
        Me.Label276.Text = "外壁"
        '
        'Text精荷設１階２
        '
        Me.Text精荷設１階２.Location = New System.Drawing.Point(84, 77)
        Me.Text精荷設１階２.Name = "Text精荷設１階２"
        Me.Text精荷設１階２.Size = New System.Drawing.Size(43, 19)
        Me.Text精荷設１階２.TabIndex = 21
        Me.Text精荷設１階２.Tag = "102"
        Me.Text精荷設１階２.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text精荷設２階２
        '
        Me.Text精荷設２階２.Location = New System.Drawing.Point(84, 55)
        Me.Text精荷設２階２.Name = "Text精荷設２階２"
        Me.Text精荷設２階２.Size = New System.Drawing.Size(43, 19)
        Me.Text精荷設２階２.TabIndex = 20
        Me.Text精荷設２階２.Tag = "109"
        Me.Text精荷設２階２.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text精荷設３階２
        '
        Me.Text精荷設３階２.Location = New System.Drawing.Point(84, 33)
        Me.Text精荷設３階２.Name = "Text精荷設３階２"
        Me.Text精荷設３階２.Size = New System.Drawing.Size(43, 19)
        Me.Text精荷設３階２.TabIndex = 19
        Me.Text精荷設３階２.Tag = "116"
        Me.Text精荷設３階２.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label275
        '
        Me.Label275.AutoSize = True
        Me.Label275.BackColor = System.Drawing.Color.Teal
        Me.Label275.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label275.ForeColor = System.Drawing.Color.White
        Me.Label275.Location = New System.Drawing.Point(43, 19)
        Me.Label275.Name = "Label275"
        Me.Label275.Size = New System.Drawing.Size(29, 12)
        Me.Label275.TabIndex = 18
        Me.Label275.Text = "屋根"
        '
        'Text精荷設１階１
        '
        Me.Text精荷設１階１.Location = New System.Drawing.Point(37, 77)
        Me.Text精荷設１階１.Name = "Text精荷設１階１"
        Me.Text精荷設１階１.Size = New System.Drawing.Size(43, 19)
        Me.Text精荷設１階１.TabIndex = 17
        Me.Text精荷設１階１.Tag = "101"
        Me.Text精荷設１階１.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text精荷設２階１
        '
        Me.Text精荷設２階１.Location = New System.Drawing.Point(37, 55)
        Me.Text精荷設２階１.Name = "Text精荷設２階１"
        Me.Text精荷設２階１.Size = New System.Drawing.Size(43, 19)
        Me.Text精荷設２階１.TabIndex = 16
        Me.Text精荷設２階１.Tag = "108"
        Me.Text精荷設２階１.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label272
        '
        Me.Label272.AutoSize = True
        Me.Label272.BackColor = System.Drawing.Color.Teal
        Me.Label272.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label272.ForeColor = System.Drawing.Color.White
        Me.Label272.Location = New System.Drawing.Point(6, 80)
        Me.Label272.Name = "Label272"
        Me.Label272.Size = New System.Drawing.Size(29, 12)
        Me.Label272.TabIndex = 15
        Me.Label272.Text = "１階"
        '
        'Label273
        '
        Me.Label273.AutoSize = True
        Me.Label273.BackColor = System.Drawing.Color.Teal
        Me.Label273.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label273.ForeColor = System.Drawing.Color.White
        Me.Label273.Location = New System.Drawing.Point(6, 58)
        Me.Label273.Name = "Label273"
        Me.Label273.Size = New System.Drawing.Size(29, 12)
        Me.Label273.TabIndex = 14
        Me.Label273.Text = "２階"
        '
        'Label274
        '
        Me.Label274.AutoSize = True
        Me.Label274.BackColor = System.Drawing.Color.Teal
        Me.Label274.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label274.ForeColor = System.Drawing.Color.White
        Me.Label274.Location = New System.Drawing.Point(6, 36)
        Me.Label274.Name = "Label274"
        Me.Label274.Size = New System.Drawing.Size(29, 12)
        Me.Label274.TabIndex = 13
        Me.Label274.Text = "３階"
        '
        'Text精荷設３階１
        '
        Me.Text精荷設３階１.Location = New System.Drawing.Point(37, 33)
        Me.Text精荷設３階１.Name = "Text精荷設３階１"
        Me.Text精荷設３階１.Size = New System.Drawing.Size(43, 19)
        Me.Text精荷設３階１.TabIndex = 5
        Me.Text精荷設３階１.Tag = "115"
        Me.Text精荷設３階１.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel上部構造評点
        '
        Me.Panel上部構造評点.BackColor = System.Drawing.Color.Teal
        Me.Panel上部構造評点.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel上部構造評点.Controls.Add(Me.Button上部構造戻る)
        Me.Panel上部構造評点.Controls.Add(Me.GroupBox45)
        Me.Panel上部構造評点.Location = New System.Drawing.Point(50, 700)
        Me.Panel上部構造評点.Name = "Panel上部構造評点"
        Me.Panel上部構造評点.Size = New System.Drawing.Size(359, 143)
        Me.Panel上部構造評点.TabIndex = 39
        Me.Panel上部構造評点.Visible = False
        '
        'Button上部構造戻る
        '
        Me.Button上部構造戻る.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button上部構造戻る.Location = New System.Drawing.Point(146, 115)
        Me.Button上部構造戻る.Name = "Button上部構造戻る"
        Me.Button上部構造戻る.Size = New System.Drawing.Size(59, 20)
        Me.Button上部構造戻る.TabIndex = 18
        Me.Button上部構造戻る.Tag = "3"
        Me.Button上部構造戻る.Text = "戻　る"
        Me.Button上部構造戻る.UseVisualStyleBackColor = True
        '
        'GroupBox45
        '
        Me.GroupBox45.BackColor = System.Drawing.Color.Teal
        Me.GroupBox45.Controls.Add(Me.Label343)
        Me.GroupBox45.Controls.Add(Me.Label342)
        Me.GroupBox45.Controls.Add(Me.Label341)
        Me.GroupBox45.Controls.Add(Me.Label340)
        Me.GroupBox45.Controls.Add(Me.Label339)
        Me.GroupBox45.Controls.Add(Me.Label338)
        Me.GroupBox45.Controls.Add(Me.Label337)
        Me.GroupBox45.Controls.Add(Me.Label335)
        Me.GroupBox45.Controls.Add(Me.ShapeContainer14)
        Me.GroupBox45.ForeColor = System.Drawing.Color.White
        Me.GroupBox45.Location = New System.Drawing.Point(10, 7)
        Me.GroupBox45.Name = "GroupBox45"
        Me.GroupBox45.Size = New System.Drawing.Size(335, 105)
        Me.GroupBox45.TabIndex = 4
        Me.GroupBox45.TabStop = False
        Me.GroupBox45.Text = "上部構造評点一覧"
        '
        'Label343
        '
        Me.Label343.BackColor = System.Drawing.Color.Black
        Me.Label343.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label343.ForeColor = System.Drawing.Color.Red
        Me.Label343.Location = New System.Drawing.Point(163, 83)
        Me.Label343.Name = "Label343"
        Me.Label343.Size = New System.Drawing.Size(160, 12)
        Me.Label343.TabIndex = 20
        Me.Label343.Text = "倒壊する可能性が高い"
        Me.Label343.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label342
        '
        Me.Label342.BackColor = System.Drawing.Color.Black
        Me.Label342.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label342.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label342.Location = New System.Drawing.Point(163, 63)
        Me.Label342.Name = "Label342"
        Me.Label342.Size = New System.Drawing.Size(160, 12)
        Me.Label342.TabIndex = 19
        Me.Label342.Text = "倒壊する可能性がある"
        Me.Label342.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label341
        '
        Me.Label341.BackColor = System.Drawing.Color.Black
        Me.Label341.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label341.ForeColor = System.Drawing.Color.Yellow
        Me.Label341.Location = New System.Drawing.Point(163, 43)
        Me.Label341.Name = "Label341"
        Me.Label341.Size = New System.Drawing.Size(160, 12)
        Me.Label341.TabIndex = 18
        Me.Label341.Text = "一応倒壊しない"
        Me.Label341.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label340
        '
        Me.Label340.BackColor = System.Drawing.Color.Black
        Me.Label340.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label340.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label340.Location = New System.Drawing.Point(163, 23)
        Me.Label340.Name = "Label340"
        Me.Label340.Size = New System.Drawing.Size(160, 12)
        Me.Label340.TabIndex = 17
        Me.Label340.Text = "倒壊しない"
        Me.Label340.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label339
        '
        Me.Label339.BackColor = System.Drawing.Color.Teal
        Me.Label339.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label339.ForeColor = System.Drawing.Color.White
        Me.Label339.Location = New System.Drawing.Point(15, 83)
        Me.Label339.Name = "Label339"
        Me.Label339.Size = New System.Drawing.Size(125, 12)
        Me.Label339.TabIndex = 16
        Me.Label339.Text = "0.7 未満"
        Me.Label339.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label338
        '
        Me.Label338.BackColor = System.Drawing.Color.Teal
        Me.Label338.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label338.ForeColor = System.Drawing.Color.White
        Me.Label338.Location = New System.Drawing.Point(15, 63)
        Me.Label338.Name = "Label338"
        Me.Label338.Size = New System.Drawing.Size(125, 12)
        Me.Label338.TabIndex = 15
        Me.Label338.Text = "0.7 以上 ～ 1.0 未満"
        Me.Label338.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label337
        '
        Me.Label337.BackColor = System.Drawing.Color.Teal
        Me.Label337.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label337.ForeColor = System.Drawing.Color.White
        Me.Label337.Location = New System.Drawing.Point(15, 43)
        Me.Label337.Name = "Label337"
        Me.Label337.Size = New System.Drawing.Size(125, 12)
        Me.Label337.TabIndex = 14
        Me.Label337.Text = "1.0 以上 ～ 1.5 未満"
        Me.Label337.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label335
        '
        Me.Label335.BackColor = System.Drawing.Color.Teal
        Me.Label335.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label335.ForeColor = System.Drawing.Color.White
        Me.Label335.Location = New System.Drawing.Point(15, 23)
        Me.Label335.Name = "Label335"
        Me.Label335.Size = New System.Drawing.Size(125, 12)
        Me.Label335.TabIndex = 13
        Me.Label335.Text = "1.5 以上"
        Me.Label335.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShapeContainer14
        '
        Me.ShapeContainer14.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer14.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer14.Name = "ShapeContainer14"
        Me.ShapeContainer14.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape215, Me.LineShape214, Me.LineShape213, Me.LineShape212, Me.LineShape211, Me.LineShape210, Me.LineShape209, Me.LineShape208})
        Me.ShapeContainer14.Size = New System.Drawing.Size(329, 87)
        Me.ShapeContainer14.TabIndex = 21
        Me.ShapeContainer14.TabStop = False
        '
        'LineShape215
        '
        Me.LineShape215.BorderColor = System.Drawing.Color.White
        Me.LineShape215.Name = "LineShape215"
        Me.LineShape215.X1 = 3
        Me.LineShape215.X2 = 326
        Me.LineShape215.Y1 = 83
        Me.LineShape215.Y2 = 83
        '
        'LineShape214
        '
        Me.LineShape214.BorderColor = System.Drawing.Color.White
        Me.LineShape214.Name = "LineShape214"
        Me.LineShape214.X1 = 3
        Me.LineShape214.X2 = 326
        Me.LineShape214.Y1 = 63
        Me.LineShape214.Y2 = 63
        '
        'LineShape213
        '
        Me.LineShape213.BorderColor = System.Drawing.Color.White
        Me.LineShape213.Name = "LineShape213"
        Me.LineShape213.X1 = 3
        Me.LineShape213.X2 = 326
        Me.LineShape213.Y1 = 43
        Me.LineShape213.Y2 = 43
        '
        'LineShape212
        '
        Me.LineShape212.BorderColor = System.Drawing.Color.White
        Me.LineShape212.Name = "LineShape212"
        Me.LineShape212.X1 = 3
        Me.LineShape212.X2 = 326
        Me.LineShape212.Y1 = 23
        Me.LineShape212.Y2 = 23
        '
        'LineShape211
        '
        Me.LineShape211.BorderColor = System.Drawing.Color.White
        Me.LineShape211.Name = "LineShape211"
        Me.LineShape211.X1 = 3
        Me.LineShape211.X2 = 326
        Me.LineShape211.Y1 = 3
        Me.LineShape211.Y2 = 3
        '
        'LineShape210
        '
        Me.LineShape210.BorderColor = System.Drawing.Color.White
        Me.LineShape210.Name = "LineShape210"
        Me.LineShape210.X1 = 326
        Me.LineShape210.X2 = 326
        Me.LineShape210.Y1 = 3
        Me.LineShape210.Y2 = 83
        '
        'LineShape209
        '
        Me.LineShape209.BorderColor = System.Drawing.Color.White
        Me.LineShape209.Name = "LineShape209"
        Me.LineShape209.X1 = 155
        Me.LineShape209.X2 = 155
        Me.LineShape209.Y1 = 3
        Me.LineShape209.Y2 = 83
        '
        'LineShape208
        '
        Me.LineShape208.BorderColor = System.Drawing.Color.White
        Me.LineShape208.Name = "LineShape208"
        Me.LineShape208.X1 = 3
        Me.LineShape208.X2 = 3
        Me.LineShape208.Y1 = 3
        Me.LineShape208.Y2 = 83
        '
        'GroupBox46
        '
        Me.GroupBox46.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox46.Controls.Add(Me.Radio精密開口有)
        Me.GroupBox46.Controls.Add(Me.Radio精密開口無)
        Me.GroupBox46.ForeColor = System.Drawing.Color.Black
        Me.GroupBox46.Location = New System.Drawing.Point(2, 15)
        Me.GroupBox46.Name = "GroupBox46"
        Me.GroupBox46.Size = New System.Drawing.Size(50, 60)
        Me.GroupBox46.TabIndex = 40
        Me.GroupBox46.TabStop = False
        Me.GroupBox46.Text = "幅"
        '
        'Group精密開口
        '
        Me.Group精密開口.Controls.Add(Me.GroupBox48)
        Me.Group精密開口.Controls.Add(Me.GroupBox46)
        Me.Group精密開口.ForeColor = System.Drawing.Color.Black
        Me.Group精密開口.Location = New System.Drawing.Point(5, 134)
        Me.Group精密開口.Name = "Group精密開口"
        Me.Group精密開口.Size = New System.Drawing.Size(54, 139)
        Me.Group精密開口.TabIndex = 41
        Me.Group精密開口.TabStop = False
        Me.Group精密開口.Text = "開口"
        '
        'GroupBox48
        '
        Me.GroupBox48.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox48.Controls.Add(Me.Radio精密開口掃出)
        Me.GroupBox48.Controls.Add(Me.Radio精密開口窓)
        Me.GroupBox48.ForeColor = System.Drawing.Color.Black
    End Sub

End Class
