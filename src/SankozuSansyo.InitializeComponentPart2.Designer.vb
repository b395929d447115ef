Partial Public Class SankozuSansyo
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Panel隅部判定表.Controls.Add(Label隅片率)
        Panel隅部判定表.Controls.Add(Label隅両率)
        Panel隅部判定表.Controls.Add(LabelＹ直下率判定)
        Panel隅部判定表.Controls.Add(LabelＹ直下率)
        Panel隅部判定表.Controls.Add(LabelＸ直下率判定)
        Panel隅部判定表.Controls.Add(LabelＸ直下率)
        Panel隅部判定表.Controls.Add(Label9)
        Panel隅部判定表.Controls.Add(Label8)
        Panel隅部判定表.Controls.Add(Label7)
        Panel隅部判定表.Controls.Add(Label6)
        Panel隅部判定表.Controls.Add(Label5)
        Panel隅部判定表.Controls.Add(Label4)
        Panel隅部判定表.Controls.Add(ShapeContainer1)
        Panel隅部判定表.Location = New System.Drawing.Point(2, 80)
        Panel隅部判定表.Name = "Panel隅部判定表"
        Panel隅部判定表.Size = New System.Drawing.Size(384, 142)
        Panel隅部判定表.TabIndex = 14
        Panel隅部判定表.Visible = False
        '
        'Label柱直下率判定
        '
        Label柱直下率判定.AutoSize = True
        Label柱直下率判定.BackColor = System.Drawing.SystemColors.Control
        Label柱直下率判定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label柱直下率判定.Location = New System.Drawing.Point(265, 48)
        Label柱直下率判定.Name = "Label柱直下率判定"
        Label柱直下率判定.Size = New System.Drawing.Size(29, 12)
        Label柱直下率判定.TabIndex = 20
        Label柱直下率判定.Text = "判定"
        '
        'Label柱直下率
        '
        Label柱直下率.AutoSize = True
        Label柱直下率.BackColor = System.Drawing.SystemColors.Control
        Label柱直下率.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label柱直下率.Location = New System.Drawing.Point(230, 48)
        Label柱直下率.Name = "Label柱直下率"
        Label柱直下率.Size = New System.Drawing.Size(17, 12)
        Label柱直下率.TabIndex = 19
        Label柱直下率.Text = "率"
        Label柱直下率.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label202
        '
        Label202.AutoSize = True
        Label202.BackColor = System.Drawing.SystemColors.Control
        Label202.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label202.Location = New System.Drawing.Point(19, 48)
        Label202.Name = "Label202"
        Label202.Size = New System.Drawing.Size(71, 12)
        Label202.TabIndex = 15
        Label202.Text = "柱 直 下 率"
        '
        'Label隅片率判定
        '
        Label隅片率判定.AutoSize = True
        Label隅片率判定.BackColor = System.Drawing.SystemColors.Control
        Label隅片率判定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label隅片率判定.Location = New System.Drawing.Point(258, 116)
        Label隅片率判定.Name = "Label隅片率判定"
        Label隅片率判定.Size = New System.Drawing.Size(29, 12)
        Label隅片率判定.TabIndex = 14
        Label隅片率判定.Text = "判定"
        '
        'Label隅両率判定
        '
        Label隅両率判定.AutoSize = True
        Label隅両率判定.BackColor = System.Drawing.SystemColors.Control
        Label隅両率判定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label隅両率判定.Location = New System.Drawing.Point(258, 96)
        Label隅両率判定.Name = "Label隅両率判定"
        Label隅両率判定.Size = New System.Drawing.Size(29, 12)
        Label隅両率判定.TabIndex = 13
        Label隅両率判定.Text = "判定"
        '
        'Label隅片率
        '
        Label隅片率.AutoSize = True
        Label隅片率.BackColor = System.Drawing.SystemColors.Control
        Label隅片率.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label隅片率.Location = New System.Drawing.Point(226, 116)
        Label隅片率.Name = "Label隅片率"
        Label隅片率.Size = New System.Drawing.Size(17, 12)
        Label隅片率.TabIndex = 12
        Label隅片率.Text = "率"
        Label隅片率.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label隅両率
        '
        Label隅両率.AutoSize = True
        Label隅両率.BackColor = System.Drawing.SystemColors.Control
        Label隅両率.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label隅両率.Location = New System.Drawing.Point(226, 96)
        Label隅両率.Name = "Label隅両率"
        Label隅両率.Size = New System.Drawing.Size(17, 12)
        Label隅両率.TabIndex = 11
        Label隅両率.Text = "率"
        Label隅両率.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelＹ直下率判定
        '
        LabelＹ直下率判定.AutoSize = True
        LabelＹ直下率判定.BackColor = System.Drawing.SystemColors.Control
        LabelＹ直下率判定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        LabelＹ直下率判定.Location = New System.Drawing.Point(325, 28)
        LabelＹ直下率判定.Name = "LabelＹ直下率判定"
        LabelＹ直下率判定.Size = New System.Drawing.Size(29, 12)
        LabelＹ直下率判定.TabIndex = 10
        LabelＹ直下率判定.Text = "判定"
        '
        'LabelＹ直下率
        '
        LabelＹ直下率.AutoSize = True
        LabelＹ直下率.BackColor = System.Drawing.SystemColors.Control
        LabelＹ直下率.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        LabelＹ直下率.Location = New System.Drawing.Point(300, 28)
        LabelＹ直下率.Name = "LabelＹ直下率"
        LabelＹ直下率.Size = New System.Drawing.Size(17, 12)
        LabelＹ直下率.TabIndex = 9
        LabelＹ直下率.Text = "率"
        LabelＹ直下率.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelＸ直下率判定
        '
        LabelＸ直下率判定.AutoSize = True
        LabelＸ直下率判定.BackColor = System.Drawing.SystemColors.Control
        LabelＸ直下率判定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        LabelＸ直下率判定.Location = New System.Drawing.Point(205, 28)
        LabelＸ直下率判定.Name = "LabelＸ直下率判定"
        LabelＸ直下率判定.Size = New System.Drawing.Size(29, 12)
        LabelＸ直下率判定.TabIndex = 8
        LabelＸ直下率判定.Text = "判定"
        '
        'LabelＸ直下率
        '
        LabelＸ直下率.AutoSize = True
        LabelＸ直下率.BackColor = System.Drawing.SystemColors.Control
        LabelＸ直下率.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        LabelＸ直下率.Location = New System.Drawing.Point(180, 28)
        LabelＸ直下率.Name = "LabelＸ直下率"
        LabelＸ直下率.Size = New System.Drawing.Size(17, 12)
        LabelＸ直下率.TabIndex = 7
        LabelＸ直下率.Text = "率"
        LabelＸ直下率.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Label9.AutoSize = True
        Label9.BackColor = System.Drawing.SystemColors.Control
        Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label9.Location = New System.Drawing.Point(19, 116)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(89, 12)
        Label9.TabIndex = 6
        Label9.Text = "隅角部片方壁無"
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.BackColor = System.Drawing.SystemColors.Control
        Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label8.Location = New System.Drawing.Point(19, 96)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(89, 12)
        Label8.TabIndex = 5
        Label8.Text = "隅角部両方壁無"
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.BackColor = System.Drawing.SystemColors.Control
        Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label7.Location = New System.Drawing.Point(239, 76)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(41, 12)
        Label7.TabIndex = 4
        Label7.Text = "箇所数"
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.BackColor = System.Drawing.SystemColors.Control
        Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label6.Location = New System.Drawing.Point(19, 28)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(77, 12)
        Label6.TabIndex = 3
        Label6.Text = "耐力壁直下率"
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.BackColor = System.Drawing.SystemColors.Control
        Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label5.Location = New System.Drawing.Point(300, 8)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(41, 12)
        Label5.TabIndex = 2
        Label5.Text = "Ｙ方向"
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.BackColor = System.Drawing.SystemColors.Control
        Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label4.Location = New System.Drawing.Point(180, 8)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(41, 12)
        Label4.TabIndex = 1
        Label4.Text = "Ｘ方向"
        '
        'ShapeContainer1
        '
        ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        ShapeContainer1.Name = "ShapeContainer1"
        ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {LineShape110, LineShape14, LineShape13, LineShape12, LineShape11, LineShape10, LineShape9, LineShape8, LineShape7, LineShape6, LineShape5, LineShape4, LineShape3, LineShape2, LineShape1})
        ShapeContainer1.Size = New System.Drawing.Size(380, 138)
        ShapeContainer1.TabIndex = 0
        ShapeContainer1.TabStop = False
        '
        'LineShape110
        '
        LineShape110.Name = "LineShape110"
        LineShape110.X1 = 4
        LineShape110.X2 = 376
        LineShape110.Y1 = 64
        LineShape110.Y2 = 64
        '
        'LineShape14
        '
        LineShape14.Name = "LineShape14"
        LineShape14.X1 = 376
        LineShape14.X2 = 376
        LineShape14.Y1 = 72
        LineShape14.Y2 = 132
        '
        'LineShape13
        '
        LineShape13.Name = "LineShape13"
        LineShape13.X1 = 140
        LineShape13.X2 = 140
        LineShape13.Y1 = 72
        LineShape13.Y2 = 132
        '
        'LineShape12
        '
        LineShape12.Name = "LineShape12"
        LineShape12.X1 = 4
        LineShape12.X2 = 4
        LineShape12.Y1 = 72
        LineShape12.Y2 = 132
        '
        'LineShape11
        '
        LineShape11.Name = "LineShape11"
        LineShape11.X1 = 260
        LineShape11.X2 = 260
        LineShape11.Y1 = 4
        LineShape11.Y2 = 44
        '
        'LineShape10
        '
        LineShape10.Name = "LineShape10"
        LineShape10.X1 = 140
        LineShape10.X2 = 140
        LineShape10.Y1 = 4
        LineShape10.Y2 = 64
        '
        'LineShape9
        '
        LineShape9.Name = "LineShape9"
        LineShape9.X1 = 4
        LineShape9.X2 = 376
        LineShape9.Y1 = 132
        LineShape9.Y2 = 132
        '
        'LineShape8
        '
        LineShape8.Name = "LineShape8"
        LineShape8.X1 = 4
        LineShape8.X2 = 376
        LineShape8.Y1 = 44
        LineShape8.Y2 = 44
        '
        'LineShape7
        '
        LineShape7.Name = "LineShape7"
        LineShape7.X1 = 4
        LineShape7.X2 = 376
        LineShape7.Y1 = 112
        LineShape7.Y2 = 112
        '
        'LineShape6
        '
        LineShape6.Name = "LineShape6"
        LineShape6.X1 = 4
        LineShape6.X2 = 376
        LineShape6.Y1 = 92
        LineShape6.Y2 = 92
        '
        'LineShape5
        '
        LineShape5.Name = "LineShape5"
        LineShape5.X1 = 4
        LineShape5.X2 = 376
        LineShape5.Y1 = 72
        LineShape5.Y2 = 72
        '
        'LineShape4
        '
        LineShape4.Name = "LineShape4"
        LineShape4.X1 = 376
        LineShape4.X2 = 376
        LineShape4.Y1 = 4
        LineShape4.Y2 = 64
        '
        'LineShape3
        '
        LineShape3.Name = "LineShape3"
        LineShape3.X1 = 4
        LineShape3.X2 = 4
        LineShape3.Y1 = 4
        LineShape3.Y2 = 64
        '
        'LineShape2
        '
        LineShape2.Name = "LineShape2"
        LineShape2.X1 = 4
        LineShape2.X2 = 376
        LineShape2.Y1 = 24
        LineShape2.Y2 = 24
        '
        'LineShape1
        '
        LineShape1.Name = "LineShape1"
        LineShape1.X1 = 4
        LineShape1.X2 = 376
        LineShape1.Y1 = 4
        LineShape1.Y2 = 4
        '
        'Label隅部注意書
        '
        Label隅部注意書.AutoSize = True
        Label隅部注意書.BackColor = System.Drawing.Color.White
        Label隅部注意書.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label隅部注意書.ForeColor = System.Drawing.Color.Red
        Label隅部注意書.Location = New System.Drawing.Point(189, 230)
        Label隅部注意書.Name = "Label隅部注意書"
        Label隅部注意書.Size = New System.Drawing.Size(197, 12)
        Label隅部注意書.TabIndex = 15
        Label隅部注意書.Text = "斜め壁の直下率は算定していません"
        Label隅部注意書.Visible = False
        '
        'Panel制震金具表
        '
        Panel制震金具表.BackColor = System.Drawing.SystemColors.Control
        Panel制震金具表.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Panel制震金具表.Controls.Add(Label制震壁倍率)
        Panel制震金具表.Controls.Add(Label184)
        Panel制震金具表.Controls.Add(Label制震壁Ｙ箇所)
        Panel制震金具表.Controls.Add(Label制震壁Ｘ箇所)
        Panel制震金具表.Controls.Add(Label制震Ｙ２箇所)
        Panel制震金具表.Controls.Add(Label制震Ｘ２箇所)
        Panel制震金具表.Controls.Add(Label制震Ｙ１箇所)
        Panel制震金具表.Controls.Add(Label制震Ｘ１箇所)
        Panel制震金具表.Controls.Add(Label制震２倍率)
        Panel制震金具表.Controls.Add(Label28)
        Panel制震金具表.Controls.Add(Label27)
        Panel制震金具表.Controls.Add(Label26)
        Panel制震金具表.Controls.Add(Label制震１倍率)
        Panel制震金具表.Controls.Add(Label24)
        Panel制震金具表.Controls.Add(Label23)
        Panel制震金具表.Controls.Add(Label22)
        Panel制震金具表.Controls.Add(Label21)
        Panel制震金具表.Controls.Add(Label20)
        Panel制震金具表.Controls.Add(Label19)
        Panel制震金具表.Controls.Add(ShapeContainer2)
        Panel制震金具表.Location = New System.Drawing.Point(794, 90)
        Panel制震金具表.Name = "Panel制震金具表"
        Panel制震金具表.Size = New System.Drawing.Size(384, 93)
        Panel制震金具表.TabIndex = 16
        Panel制震金具表.Visible = False
        '
        'Label制震壁倍率
        '
        Label制震壁倍率.AutoSize = True
        Label制震壁倍率.BackColor = System.Drawing.SystemColors.Control
        Label制震壁倍率.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label制震壁倍率.Location = New System.Drawing.Point(134, 68)
        Label制震壁倍率.Name = "Label制震壁倍率"
        Label制震壁倍率.Size = New System.Drawing.Size(29, 12)
        Label制震壁倍率.TabIndex = 21
        Label制震壁倍率.Text = "0.50"
        Label制震壁倍率.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label184
        '
        Label184.AutoSize = True
        Label184.BackColor = System.Drawing.SystemColors.Control
        Label184.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label184.Location = New System.Drawing.Point(91, 68)
        Label184.Name = "Label184"
        Label184.Size = New System.Drawing.Size(17, 12)
        Label184.TabIndex = 20
        Label184.Text = "１"
        Label184.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label制震壁Ｙ箇所
        '
        Label制震壁Ｙ箇所.BackColor = System.Drawing.Color.White
        Label制震壁Ｙ箇所.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label制震壁Ｙ箇所.Location = New System.Drawing.Point(281, 68)
        Label制震壁Ｙ箇所.Name = "Label制震壁Ｙ箇所"
        Label制震壁Ｙ箇所.Size = New System.Drawing.Size(89, 12)
        Label制震壁Ｙ箇所.TabIndex = 19
        Label制震壁Ｙ箇所.Text = "Ｘ方向設置箇所"
        Label制震壁Ｙ箇所.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label制震壁Ｘ箇所
        '
        Label制震壁Ｘ箇所.BackColor = System.Drawing.Color.White
        Label制震壁Ｘ箇所.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label制震壁Ｘ箇所.Location = New System.Drawing.Point(180, 68)
        Label制震壁Ｘ箇所.Name = "Label制震壁Ｘ箇所"
        Label制震壁Ｘ箇所.Size = New System.Drawing.Size(89, 12)
        Label制震壁Ｘ箇所.TabIndex = 18
        Label制震壁Ｘ箇所.Text = "Ｘ方向設置箇所"
        Label制震壁Ｘ箇所.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label制震Ｙ２箇所
        '
        Label制震Ｙ２箇所.BackColor = System.Drawing.Color.White
        Label制震Ｙ２箇所.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label制震Ｙ２箇所.Location = New System.Drawing.Point(281, 48)
        Label制震Ｙ２箇所.Name = "Label制震Ｙ２箇所"
        Label制震Ｙ２箇所.Size = New System.Drawing.Size(89, 12)
        Label制震Ｙ２箇所.TabIndex = 17
        Label制震Ｙ２箇所.Text = "Ｘ方向設置箇所"
        Label制震Ｙ２箇所.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label制震Ｘ２箇所
        '
        Label制震Ｘ２箇所.BackColor = System.Drawing.Color.White
        Label制震Ｘ２箇所.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label制震Ｘ２箇所.Location = New System.Drawing.Point(180, 48)
        Label制震Ｘ２箇所.Name = "Label制震Ｘ２箇所"
        Label制震Ｘ２箇所.Size = New System.Drawing.Size(89, 12)
        Label制震Ｘ２箇所.TabIndex = 16
        Label制震Ｘ２箇所.Text = "Ｘ方向設置箇所"
        Label制震Ｘ２箇所.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label制震Ｙ１箇所
        '
        Label制震Ｙ１箇所.BackColor = System.Drawing.Color.White
        Label制震Ｙ１箇所.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label制震Ｙ１箇所.Location = New System.Drawing.Point(281, 28)
        Label制震Ｙ１箇所.Name = "Label制震Ｙ１箇所"
        Label制震Ｙ１箇所.Size = New System.Drawing.Size(89, 12)
        Label制震Ｙ１箇所.TabIndex = 15
        Label制震Ｙ１箇所.Text = "Ｘ方向設置箇所"
        Label制震Ｙ１箇所.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label制震Ｘ１箇所
        '
        Label制震Ｘ１箇所.BackColor = System.Drawing.Color.White
        Label制震Ｘ１箇所.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label制震Ｘ１箇所.Location = New System.Drawing.Point(180, 28)
        Label制震Ｘ１箇所.Name = "Label制震Ｘ１箇所"
        Label制震Ｘ１箇所.Size = New System.Drawing.Size(89, 12)
        Label制震Ｘ１箇所.TabIndex = 14
        Label制震Ｘ１箇所.Text = "Ｘ方向設置箇所"
        Label制震Ｘ１箇所.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label制震２倍率
        '
        Label制震２倍率.AutoSize = True
        Label制震２倍率.BackColor = System.Drawing.SystemColors.Control
        Label制震２倍率.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label制震２倍率.Location = New System.Drawing.Point(134, 48)
        Label制震２倍率.Name = "Label制震２倍率"
        Label制震２倍率.Size = New System.Drawing.Size(29, 12)
        Label制震２倍率.TabIndex = 13
        Label制震２倍率.Text = "0.50"
        Label制震２倍率.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label28
        '
        Label28.AutoSize = True
        Label28.BackColor = System.Drawing.SystemColors.Control
        Label28.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label28.Location = New System.Drawing.Point(67, 48)
        Label28.Name = "Label28"
        Label28.Size = New System.Drawing.Size(41, 12)
        Label28.TabIndex = 12
        Label28.Text = "上下２"
        Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Label27.AutoSize = True
        Label27.BackColor = System.Drawing.SystemColors.Control
        Label27.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label27.ForeColor = System.Drawing.Color.Yellow
        Label27.Location = New System.Drawing.Point(24, 48)
        Label27.Name = "Label27"
        Label27.Size = New System.Drawing.Size(17, 12)
        Label27.TabIndex = 11
        Label27.Text = "▲"
        '
        'Label26
        '
        Label26.AutoSize = True
        Label26.BackColor = System.Drawing.SystemColors.Control
        Label26.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label26.ForeColor = System.Drawing.Color.Lime
        Label26.Location = New System.Drawing.Point(24, 28)
        Label26.Name = "Label26"
        Label26.Size = New System.Drawing.Size(17, 12)
        Label26.TabIndex = 10
        Label26.Text = "▲"
        '
        'Label制震１倍率
        '
        Label制震１倍率.AutoSize = True
        Label制震１倍率.BackColor = System.Drawing.SystemColors.Control
        Label制震１倍率.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label制震１倍率.Location = New System.Drawing.Point(134, 28)
        Label制震１倍率.Name = "Label制震１倍率"
        Label制震１倍率.Size = New System.Drawing.Size(29, 12)
        Label制震１倍率.TabIndex = 9
        Label制震１倍率.Text = "0.25"
        Label制震１倍率.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label24
        '
        Label24.AutoSize = True
        Label24.BackColor = System.Drawing.SystemColors.Control
        Label24.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label24.Location = New System.Drawing.Point(91, 28)
        Label24.Name = "Label24"
        Label24.Size = New System.Drawing.Size(17, 12)
        Label24.TabIndex = 8
        Label24.Text = "１"
        Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Label23.AutoSize = True
        Label23.BackColor = System.Drawing.SystemColors.Control
        Label23.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label23.Location = New System.Drawing.Point(117, 8)
        Label23.Name = "Label23"
        Label23.Size = New System.Drawing.Size(53, 12)
        Label23.TabIndex = 7
        Label23.Text = "基準耐力"
        '
        'Label22
        '
        Label22.AutoSize = True
        Label22.BackColor = System.Drawing.SystemColors.Control
        Label22.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label22.Location = New System.Drawing.Point(71, 8)
        Label22.Name = "Label22"
        Label22.Size = New System.Drawing.Size(29, 12)
        Label22.TabIndex = 6
        Label22.Text = "個数"
        '
        'Label21
        '
        Label21.AutoSize = True
        Label21.BackColor = System.Drawing.SystemColors.Control
        Label21.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label21.Location = New System.Drawing.Point(180, 8)
        Label21.Name = "Label21"
        Label21.Size = New System.Drawing.Size(89, 12)
        Label21.TabIndex = 5
        Label21.Text = "Ｘ方向設置箇所"
        '
        'Label20
        '
        Label20.AutoSize = True
        Label20.BackColor = System.Drawing.SystemColors.Control
        Label20.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label20.Location = New System.Drawing.Point(16, 8)
        Label20.Name = "Label20"
        Label20.Size = New System.Drawing.Size(29, 12)
        Label20.TabIndex = 4
        Label20.Text = "記号"
        '
        'Label19
        '
        Label19.AutoSize = True
        Label19.BackColor = System.Drawing.SystemColors.Control
        Label19.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label19.Location = New System.Drawing.Point(281, 8)
        Label19.Name = "Label19"
        Label19.Size = New System.Drawing.Size(89, 12)
        Label19.TabIndex = 3
        Label19.Text = "Ｙ方向設置箇所"
        '
        'ShapeContainer2
        '
        ShapeContainer2.Location = New System.Drawing.Point(0, 0)
        ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        ShapeContainer2.Name = "ShapeContainer2"
        ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {LineShape109, LineShape108, LineShape107, LineShape79, LineShape76, LineShape24, LineShape23, LineShape22, LineShape21, LineShape20, LineShape19, LineShape18, LineShape17, LineShape16, LineShape15})
        ShapeContainer2.Size = New System.Drawing.Size(380, 89)
        ShapeContainer2.TabIndex = 0
        ShapeContainer2.TabStop = False
        '
        'LineShape109
        '
        LineShape109.BorderColor = System.Drawing.Color.Green
        LineShape109.BorderWidth = 2
        LineShape109.Name = "LineShape109"
        LineShape109.X1 = 31
        LineShape109.X2 = 44
        LineShape109.Y1 = 69
        LineShape109.Y2 = 74
        '
        'LineShape108
        '
        LineShape108.BorderColor = System.Drawing.Color.Green
        LineShape108.BorderWidth = 2
        LineShape108.Name = "LineShape108"
        LineShape108.X1 = 18
        LineShape108.X2 = 31
        LineShape108.Y1 = 74
        LineShape108.Y2 = 69
        '
        'LineShape107
        '
        LineShape107.BorderColor = System.Drawing.Color.Green
        LineShape107.BorderWidth = 2
        LineShape107.Name = "LineShape107"
        LineShape107.X1 = 31
        LineShape107.X2 = 44
        LineShape107.Y1 = 79
        LineShape107.Y2 = 74
        '
        'LineShape79
        '
        LineShape79.BorderColor = System.Drawing.Color.Green
        LineShape79.BorderWidth = 2
        LineShape79.Name = "LineShape79"
        LineShape79.X1 = 18
        LineShape79.X2 = 31
        LineShape79.Y1 = 74
        LineShape79.Y2 = 79
        '
        'LineShape76
        '
        LineShape76.Name = "LineShape76"
        LineShape76.X1 = 4
        LineShape76.X2 = 376
        LineShape76.Y1 = 84
        LineShape76.Y2 = 84
        '
        'LineShape24
        '
        LineShape24.Name = "LineShape24"
        LineShape24.X1 = 376
        LineShape24.X2 = 376
        LineShape24.Y1 = 4
        LineShape24.Y2 = 84
        '
        'LineShape23
        '
        LineShape23.Name = "LineShape23"
        LineShape23.X1 = 274
        LineShape23.X2 = 274
        LineShape23.Y1 = 4
        LineShape23.Y2 = 84
        '
        'LineShape22
        '
        LineShape22.Name = "LineShape22"
        LineShape22.X1 = 173
        LineShape22.X2 = 173
        LineShape22.Y1 = 4
        LineShape22.Y2 = 84
        '
        'LineShape21
        '
        LineShape21.Name = "LineShape21"
        LineShape21.X1 = 114
        LineShape21.X2 = 114
        LineShape21.Y1 = 4
        LineShape21.Y2 = 84
        '
        'LineShape20
        '
        LineShape20.Name = "LineShape20"
        LineShape20.X1 = 59
        LineShape20.X2 = 59
        LineShape20.Y1 = 4
        LineShape20.Y2 = 84
        '
        'LineShape19
        '
        LineShape19.Name = "LineShape19"
        LineShape19.X1 = 4
        LineShape19.X2 = 4
        LineShape19.Y1 = 4
        LineShape19.Y2 = 84
        '
        'LineShape18
        '
        LineShape18.Name = "LineShape18"
        LineShape18.X1 = 4
        LineShape18.X2 = 376
        LineShape18.Y1 = 64
        LineShape18.Y2 = 64
        '
        'LineShape17
        '
        LineShape17.Name = "LineShape17"
        LineShape17.X1 = 4
        LineShape17.X2 = 376
        LineShape17.Y1 = 44
        LineShape17.Y2 = 44
        '
        'LineShape16
        '
        LineShape16.Name = "LineShape16"
        LineShape16.X1 = 4
        LineShape16.X2 = 376
        LineShape16.Y1 = 24
        LineShape16.Y2 = 24
        '
        'LineShape15
        '
        LineShape15.Name = "LineShape15"
        LineShape15.X1 = 4
        LineShape15.X2 = 376
        LineShape15.Y1 = 4
        LineShape15.Y2 = 4
        '
        'Group重心剛心
        '
        Group重心剛心.BackColor = System.Drawing.SystemColors.Control
        Group重心剛心.Controls.Add(Label重剛心差Ｙ方向)
        Group重心剛心.Controls.Add(Label重剛心差Ｘ方向)
        Group重心剛心.Controls.Add(Label39)
        Group重心剛心.Controls.Add(Label38)
        Group重心剛心.Controls.Add(Label37)
        Group重心剛心.Controls.Add(Label36)
        Group重心剛心.Controls.Add(Label35)
        Group重心剛心.Controls.Add(Label34)
        Group重心剛心.Controls.Add(ListView1)
        Group重心剛心.ForeColor = System.Drawing.Color.Black
        Group重心剛心.Location = New System.Drawing.Point(404, 8)
        Group重心剛心.Name = "Group重心剛心"
        Group重心剛心.Size = New System.Drawing.Size(384, 187)
        Group重心剛心.TabIndex = 17
        Group重心剛心.TabStop = False
        Group重心剛心.Text = "基点からの距離"
        Group重心剛心.Visible = False
        '
        'Label重剛心差Ｙ方向
        '
        Label重剛心差Ｙ方向.BackColor = System.Drawing.Color.White
        Label重剛心差Ｙ方向.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label重剛心差Ｙ方向.Location = New System.Drawing.Point(183, 165)
        Label重剛心差Ｙ方向.Name = "Label重剛心差Ｙ方向"
        Label重剛心差Ｙ方向.Size = New System.Drawing.Size(71, 12)
        Label重剛心差Ｙ方向.TabIndex = 20
        Label重剛心差Ｙ方向.Text = "Ｙ方向設"
        Label重剛心差Ｙ方向.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label重剛心差Ｘ方向
        '
        Label重剛心差Ｘ方向.BackColor = System.Drawing.Color.White
        Label重剛心差Ｘ方向.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label重剛心差Ｘ方向.Location = New System.Drawing.Point(182, 147)
        Label重剛心差Ｘ方向.Name = "Label重剛心差Ｘ方向"
        Label重剛心差Ｘ方向.Size = New System.Drawing.Size(72, 12)
        Label重剛心差Ｘ方向.TabIndex = 19
        Label重剛心差Ｘ方向.Text = "Ｘ方向設"
        Label重剛心差Ｘ方向.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label39
        '
        Label39.AutoSize = True
        Label39.BackColor = System.Drawing.SystemColors.Control
        Label39.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label39.Location = New System.Drawing.Point(136, 165)
        Label39.Name = "Label39"
        Label39.Size = New System.Drawing.Size(41, 12)
        Label39.TabIndex = 18
        Label39.Text = "Ｙ方向"
        '
        'Label38
        '
        Label38.AutoSize = True
        Label38.BackColor = System.Drawing.SystemColors.Control
        Label38.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label38.Location = New System.Drawing.Point(136, 147)
        Label38.Name = "Label38"
        Label38.Size = New System.Drawing.Size(41, 12)
        Label38.TabIndex = 17
        Label38.Text = "Ｘ方向"
        '
        'Label37
        '
        Label37.AutoSize = True
        Label37.BackColor = System.Drawing.SystemColors.Control
        Label37.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label37.Location = New System.Drawing.Point(28, 147)
        Label37.Name = "Label37"
        Label37.Size = New System.Drawing.Size(89, 12)
        Label37.TabIndex = 16
        Label37.Text = "重心・剛心の差"
        '
        'Label36
        '
        Label36.AutoSize = True
        Label36.BackColor = System.Drawing.SystemColors.Control
        Label36.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label36.Location = New System.Drawing.Point(21, 21)
        Label36.Name = "Label36"
        Label36.Size = New System.Drawing.Size(53, 12)
        Label36.TabIndex = 15
        Label36.Text = "単位：mm"
        '
        'Label35
        '
        Label35.AutoSize = True
        Label35.BackColor = System.Drawing.SystemColors.Control
        Label35.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label35.Location = New System.Drawing.Point(283, 37)
        Label35.Name = "Label35"
        Label35.Size = New System.Drawing.Size(29, 12)
        Label35.TabIndex = 14
        Label35.Text = "剛心"
        '
        'Label34
        '
        Label34.AutoSize = True
        Label34.BackColor = System.Drawing.SystemColors.Control
        Label34.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label34.Location = New System.Drawing.Point(123, 37)
        Label34.Name = "Label34"
        Label34.Size = New System.Drawing.Size(29, 12)
        Label34.TabIndex = 13
        Label34.Text = "重心"
        '
        'ListView1
        '
        ListView1.GridLines = True
        ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        ListView1.Location = New System.Drawing.Point(5, 52)
        ListView1.Name = "ListView1"
        ListView1.Scrollable = False
        ListView1.Size = New System.Drawing.Size(373, 92)
        ListView1.TabIndex = 0
        ListView1.UseCompatibleStateImageBehavior = False
        ListView1.View = System.Windows.Forms.View.Details
        '
        'TabControl1
        '
        TabControl1.Controls.Add(TabPage1)
        TabControl1.Controls.Add(TabPage2)
        TabControl1.Controls.Add(TabPage3)
        TabControl1.Controls.Add(TabPage4)
        TabControl1.Controls.Add(TabPage5)
        TabControl1.Controls.Add(TabPage6)
        TabControl1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        TabControl1.ItemSize = New System.Drawing.Size(134, 17)
        TabControl1.Location = New System.Drawing.Point(8, 18)
        TabControl1.Name = "TabControl1"
        TabControl1.SelectedIndex = 0
        TabControl1.Size = New System.Drawing.Size(810, 778)
        TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        TabControl1.TabIndex = 18
        TabControl1.Visible = False
        '
        'TabPage1
        '
        TabPage1.AutoScroll = True
        TabPage1.BackColor = System.Drawing.SystemColors.Control
        TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        TabPage1.Controls.Add(Panel1)
        TabPage1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        TabPage1.Location = New System.Drawing.Point(4, 21)
        TabPage1.Name = "TabPage1"
        TabPage1.Padding = New System.Windows.Forms.Padding(3)
        TabPage1.Size = New System.Drawing.Size(802, 753)
        TabPage1.TabIndex = 0
        TabPage1.Text = "建物概要調査表Ａ"
        '
        'Panel1
        '
        Panel1.BackColor = System.Drawing.SystemColors.Control
        Panel1.Controls.Add(GroupBox25)
        Panel1.Controls.Add(GroupBox24)
        Panel1.Controls.Add(GroupBox23)
        Panel1.Controls.Add(GroupBox22)
        Panel1.Controls.Add(GroupBox17)
        Panel1.Controls.Add(GroupBox16)
        Panel1.Controls.Add(GroupBox15)
        Panel1.Controls.Add(GroupBox14)
        Panel1.Controls.Add(GroupBox13)
        Panel1.Controls.Add(GroupBox12)
        Panel1.Controls.Add(GroupBox11)
        Panel1.Controls.Add(GroupBox10)
        Panel1.Controls.Add(GroupBox9)
        Panel1.Controls.Add(GroupBox8)
        Panel1.Controls.Add(GroupBox7)
        Panel1.Controls.Add(GroupBox6)
        Panel1.Controls.Add(GroupBox3)
        Panel1.Controls.Add(GroupBox2)
        Panel1.Controls.Add(GroupBox1)
        Panel1.Location = New System.Drawing.Point(0, 0)
        Panel1.Name = "Panel1"
        Panel1.Size = New System.Drawing.Size(780, 1100)
        Panel1.TabIndex = 0
        '
        'GroupBox25
        '
        GroupBox25.BackColor = System.Drawing.SystemColors.Control
        GroupBox25.Controls.Add(Radio調査図有無５)
        GroupBox25.Controls.Add(Radio調査図有無４)
        GroupBox25.Controls.Add(Radio調査図有無３)
        GroupBox25.Controls.Add(Radio調査図有無２)
        GroupBox25.Controls.Add(Radio調査図有無１)
        GroupBox25.ForeColor = System.Drawing.Color.Black
        GroupBox25.Location = New System.Drawing.Point(6, 995)
        GroupBox25.Name = "GroupBox25"
        GroupBox25.Size = New System.Drawing.Size(760, 85)
        GroupBox25.TabIndex = 18
        GroupBox25.TabStop = False
        GroupBox25.Text = "設計図書の有無"
        '
        'Radio調査図有無５
        '
        Radio調査図有無５.AutoSize = True
        Radio調査図有無５.BackColor = System.Drawing.SystemColors.Control
        Radio調査図有無５.Location = New System.Drawing.Point(472, 37)
        Radio調査図有無５.Name = "Radio調査図有無５"
        Radio調査図有無５.Size = New System.Drawing.Size(203, 16)
        Radio調査図有無５.TabIndex = 41
        Radio調査図有無５.TabStop = True
        Radio調査図有無５.Text = "図面有り、筋かいの配置記入無し"
        Radio調査図有無５.UseVisualStyleBackColor = False
        '
        'Radio調査図有無４
        '
        Radio調査図有無４.AutoSize = True
        Radio調査図有無４.BackColor = System.Drawing.SystemColors.Control
        Radio調査図有無４.Location = New System.Drawing.Point(472, 16)
        Radio調査図有無４.Name = "Radio調査図有無４"
        Radio調査図有無４.Size = New System.Drawing.Size(203, 16)
        Radio調査図有無４.TabIndex = 40
        Radio調査図有無４.TabStop = True
        Radio調査図有無４.Text = "図面有り、筋かいの配置記入有り"
        Radio調査図有無４.UseVisualStyleBackColor = False
        '
        'Radio調査図有無３
        '
        Radio調査図有無３.AutoSize = True
        Radio調査図有無３.BackColor = System.Drawing.SystemColors.Control
        Radio調査図有無３.Location = New System.Drawing.Point(29, 58)
        Radio調査図有無３.Name = "Radio調査図有無３"
        Radio調査図有無３.Size = New System.Drawing.Size(71, 16)
        Radio調査図有無３.TabIndex = 39
        Radio調査図有無３.TabStop = True
        Radio調査図有無３.Text = "図面無し"
        Radio調査図有無３.UseVisualStyleBackColor = False
        '
        'Radio調査図有無２
        '
        Radio調査図有無２.AutoSize = True
        Radio調査図有無２.BackColor = System.Drawing.SystemColors.Control
        Radio調査図有無２.Location = New System.Drawing.Point(29, 37)
        Radio調査図有無２.Name = "Radio調査図有無２"
        Radio調査図有無２.Size = New System.Drawing.Size(383, 16)
        Radio調査図有無２.TabIndex = 38
        Radio調査図有無２.TabStop = True
        Radio調査図有無２.Text = "図面有り、筋かい・接合金物の配置記入無し（立面のみ記入含む）"
        Radio調査図有無２.UseVisualStyleBackColor = False
        '
        'Radio調査図有無１
        '
        Radio調査図有無１.AutoSize = True
        Radio調査図有無１.BackColor = System.Drawing.SystemColors.Control
        Radio調査図有無１.Location = New System.Drawing.Point(29, 16)
        Radio調査図有無１.Name = "Radio調査図有無１"
        Radio調査図有無１.Size = New System.Drawing.Size(395, 16)
        Radio調査図有無１.TabIndex = 37
        Radio調査図有無１.TabStop = True
        Radio調査図有無１.Text = "図面有り、筋かい・接合金物の配置記入有り（平面図内に記入有り）"
        Radio調査図有無１.UseVisualStyleBackColor = False
        '
        'GroupBox24
        '
        GroupBox24.BackColor = System.Drawing.SystemColors.Control
        GroupBox24.Controls.Add(Check調査図面６)
        GroupBox24.Controls.Add(Check調査図面５)
        GroupBox24.Controls.Add(Check調査図面４)
        GroupBox24.Controls.Add(Check調査図面３)
        GroupBox24.Controls.Add(Check調査図面２)
        GroupBox24.Controls.Add(Check調査図面１)
        GroupBox24.ForeColor = System.Drawing.Color.Black
        GroupBox24.Location = New System.Drawing.Point(396, 930)
        GroupBox24.Name = "GroupBox24"
        GroupBox24.Size = New System.Drawing.Size(370, 59)
        GroupBox24.TabIndex = 17
        GroupBox24.TabStop = False
        GroupBox24.Text = "整備図面"
        '
        'Check調査図面６
        '
        Check調査図面６.AutoSize = True
        Check調査図面６.BackColor = System.Drawing.SystemColors.Control
        Check調査図面６.Location = New System.Drawing.Point(237, 37)
        Check調査図面６.Name = "Check調査図面６"
        Check調査図面６.Size = New System.Drawing.Size(60, 16)
        Check調査図面６.TabIndex = 29
        Check調査図面６.Text = "軸組図"
        Check調査図面６.UseVisualStyleBackColor = False
        '
        'Check調査図面５
        '
        Check調査図面５.AutoSize = True
        Check調査図面５.BackColor = System.Drawing.SystemColors.Control
        Check調査図面５.Location = New System.Drawing.Point(133, 37)
        Check調査図面５.Name = "Check調査図面５"
        Check調査図面５.Size = New System.Drawing.Size(72, 16)
        Check調査図面５.TabIndex = 28
        Check調査図面５.Text = "基礎伏図"
        Check調査図面５.UseVisualStyleBackColor = False
        '
        'Check調査図面４
        '
        Check調査図面４.AutoSize = True
        Check調査図面４.BackColor = System.Drawing.SystemColors.Control
        Check調査図面４.Location = New System.Drawing.Point(29, 37)
        Check調査図面４.Name = "Check調査図面４"
        Check調査図面４.Size = New System.Drawing.Size(60, 16)
        Check調査図面４.TabIndex = 27
        Check調査図面４.Text = "梁伏図"
        Check調査図面４.UseVisualStyleBackColor = False
        '
        'Check調査図面３
        '
        Check調査図面３.AutoSize = True
        Check調査図面３.BackColor = System.Drawing.SystemColors.Control
        Check調査図面３.Location = New System.Drawing.Point(237, 16)
        Check調査図面３.Name = "Check調査図面３"
        Check調査図面３.Size = New System.Drawing.Size(60, 16)
        Check調査図面３.TabIndex = 26
        Check調査図面３.Text = "矩計図"
        Check調査図面３.UseVisualStyleBackColor = False
        '
        'Check調査図面２
        '
        Check調査図面２.AutoSize = True
        Check調査図面２.BackColor = System.Drawing.SystemColors.Control
        Check調査図面２.Location = New System.Drawing.Point(133, 16)
        Check調査図面２.Name = "Check調査図面２"
        Check調査図面２.Size = New System.Drawing.Size(60, 16)
        Check調査図面２.TabIndex = 25
        Check調査図面２.Text = "立面図"
        Check調査図面２.UseVisualStyleBackColor = False
        '
        'Check調査図面１
        '
        Check調査図面１.AutoSize = True
        Check調査図面１.BackColor = System.Drawing.SystemColors.Control
        Check調査図面１.Location = New System.Drawing.Point(29, 16)
        Check調査図面１.Name = "Check調査図面１"
        Check調査図面１.Size = New System.Drawing.Size(60, 16)
        Check調査図面１.TabIndex = 24
        Check調査図面１.Text = "平面図"
        Check調査図面１.UseVisualStyleBackColor = False
        '
        'GroupBox23
        '
        GroupBox23.BackColor = System.Drawing.SystemColors.Control
        GroupBox23.Controls.Add(Radio調査公庫２)
        GroupBox23.Controls.Add(Radio調査公庫１)
        GroupBox23.ForeColor = System.Drawing.Color.Black
        GroupBox23.Location = New System.Drawing.Point(201, 930)
        GroupBox23.Name = "GroupBox23"
        GroupBox23.Size = New System.Drawing.Size(189, 59)
        GroupBox23.TabIndex = 16
        GroupBox23.TabStop = False
        GroupBox23.Text = "住宅金融公庫融資有無"
        '
        'Radio調査公庫２
        '
        Radio調査公庫２.AutoSize = True
        Radio調査公庫２.BackColor = System.Drawing.SystemColors.Control
        Radio調査公庫２.Location = New System.Drawing.Point(29, 37)
        Radio調査公庫２.Name = "Radio調査公庫２"
        Radio調査公庫２.Size = New System.Drawing.Size(119, 16)
        Radio調査公庫２.TabIndex = 37
        Radio調査公庫２.TabStop = True
        Radio調査公庫２.Text = "金融公庫融資無し"
        Radio調査公庫２.UseVisualStyleBackColor = False
        '
        'Radio調査公庫１
        '
        Radio調査公庫１.AutoSize = True
        Radio調査公庫１.BackColor = System.Drawing.SystemColors.Control
        Radio調査公庫１.Location = New System.Drawing.Point(29, 16)
        Radio調査公庫１.Name = "Radio調査公庫１"
        Radio調査公庫１.Size = New System.Drawing.Size(119, 16)
        Radio調査公庫１.TabIndex = 36
        Radio調査公庫１.TabStop = True
        Radio調査公庫１.Text = "金融公庫融資有り"
        Radio調査公庫１.UseVisualStyleBackColor = False
        '
        'GroupBox22
        '
        GroupBox22.BackColor = System.Drawing.SystemColors.Control
        GroupBox22.Controls.Add(Check調査災害２)
        GroupBox22.Controls.Add(Check調査災害１)
        GroupBox22.ForeColor = System.Drawing.Color.Black
        GroupBox22.Location = New System.Drawing.Point(6, 930)
        GroupBox22.Name = "GroupBox22"
        GroupBox22.Size = New System.Drawing.Size(189, 59)
        GroupBox22.TabIndex = 15
        GroupBox22.TabStop = False
        GroupBox22.Text = "災害履歴"
        '
        'Check調査災害２
        '
        Check調査災害２.AutoSize = True
        Check調査災害２.BackColor = System.Drawing.SystemColors.Control
        Check調査災害２.Location = New System.Drawing.Point(29, 37)
        Check調査災害２.Name = "Check調査災害２"
        Check調査災害２.Size = New System.Drawing.Size(84, 16)
        Check調査災害２.TabIndex = 27
        Check調査災害２.Text = "火災、ボヤ"
        Check調査災害２.UseVisualStyleBackColor = False
        '
        'Check調査災害１
        '
        Check調査災害１.AutoSize = True
        Check調査災害１.BackColor = System.Drawing.SystemColors.Control
    End Sub

End Class
