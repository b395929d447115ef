Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart12()
        '
        'Label必１階
        '
        Me.Label必１階.AutoSize = True
        Me.Label必１階.Location = New System.Drawing.Point(147, 19)
        Me.Label必１階.Name = "Label必１階"
        Me.Label必１階.Text = "１階"
        '
        'Label必２階
        '
        Me.Label必２階.AutoSize = True
        Me.Label必２階.Location = New System.Drawing.Point(217, 19)
        Me.Label必２階.Name = "Label必２階"
        Me.Label必２階.Text = "２階"
        '
        'Label必３階
        '
        Me.Label必３階.AutoSize = True
        Me.Label必３階.Location = New System.Drawing.Point(287, 19)
        Me.Label必３階.Name = "Label必３階"
        Me.Label必３階.Text = "３階"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "床面積　㎡"
        '
        'Label必１階床面
        '
        Me.Label必１階床面.Location = New System.Drawing.Point(130, 36)
        Me.Label必１階床面.Name = "Label必１階床面"
        Me.Label必１階床面.Size = New System.Drawing.Size(53, 15)
        Me.Label必１階床面.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label必２階床面
        '
        Me.Label必２階床面.Location = New System.Drawing.Point(200, 36)
        Me.Label必２階床面.Name = "Label必２階床面"
        Me.Label必２階床面.Size = New System.Drawing.Size(53, 15)
        Me.Label必２階床面.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label必３階床面
        '
        Me.Label必３階床面.Location = New System.Drawing.Point(270, 36)
        Me.Label必３階床面.Name = "Label必３階床面"
        Me.Label必３階床面.Size = New System.Drawing.Size(53, 15)
        Me.Label必３階床面.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "必要耐力係数"
        '
        'Label必１階必耐係
        '
        Me.Label必１階必耐係.Location = New System.Drawing.Point(130, 54)
        Me.Label必１階必耐係.Name = "Label必１階必耐係"
        Me.Label必１階必耐係.Size = New System.Drawing.Size(53, 15)
        Me.Label必１階必耐係.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label必２階必耐係
        '
        Me.Label必２階必耐係.Location = New System.Drawing.Point(200, 54)
        Me.Label必２階必耐係.Name = "Label必２階必耐係"
        Me.Label必２階必耐係.Size = New System.Drawing.Size(53, 15)
        Me.Label必２階必耐係.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label必３階必耐係
        '
        Me.Label必３階必耐係.Location = New System.Drawing.Point(270, 54)
        Me.Label必３階必耐係.Name = "Label必３階必耐係"
        Me.Label必３階必耐係.Size = New System.Drawing.Size(53, 15)
        Me.Label必３階必耐係.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 73)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "積雪必要耐力"
        '
        'Label必１階積耐係
        '
        Me.Label必１階積耐係.Location = New System.Drawing.Point(130, 72)
        Me.Label必１階積耐係.Name = "Label必１階積耐係"
        Me.Label必１階積耐係.Size = New System.Drawing.Size(53, 15)
        Me.Label必１階積耐係.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label必２階積耐係
        '
        Me.Label必２階積耐係.Location = New System.Drawing.Point(200, 72)
        Me.Label必２階積耐係.Name = "Label必２階積耐係"
        Me.Label必２階積耐係.Size = New System.Drawing.Size(53, 15)
        Me.Label必２階積耐係.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label必３階積耐係
        '
        Me.Label必３階積耐係.Location = New System.Drawing.Point(270, 72)
        Me.Label必３階積耐係.Name = "Label必３階積耐係"
        Me.Label必３階積耐係.Size = New System.Drawing.Size(53, 15)
        Me.Label必３階積耐係.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(11, 91)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "地域係数 Ｚ"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(11, 109)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "軟弱地盤割増"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(11, 127)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "１階非木造割増"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(11, 145)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "形状割増係数"
        '
        'Label必１階形割
        '
        Me.Label必１階形割.Location = New System.Drawing.Point(130, 144)
        Me.Label必１階形割.Name = "Label必１階形割"
        Me.Label必１階形割.Size = New System.Drawing.Size(53, 15)
        Me.Label必１階形割.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label必２階形割
        '
        Me.Label必２階形割.Location = New System.Drawing.Point(200, 144)
        Me.Label必２階形割.Name = "Label必２階形割"
        Me.Label必２階形割.Size = New System.Drawing.Size(53, 15)
        Me.Label必２階形割.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label必３階形割
        '
        Me.Label必３階形割.Location = New System.Drawing.Point(270, 144)
        Me.Label必３階形割.Name = "Label必３階形割"
        Me.Label必３階形割.Size = New System.Drawing.Size(53, 15)
        Me.Label必３階形割.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(11, 163)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "必要耐力 Ｑr  kN"
        '
        'Label必１階Qr
        '
        Me.Label必１階Qr.Location = New System.Drawing.Point(130, 162)
        Me.Label必１階Qr.Name = "Label必１階Qr"
        Me.Label必１階Qr.Size = New System.Drawing.Size(53, 15)
        Me.Label必１階Qr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label必２階Qr
        '
        Me.Label必２階Qr.Location = New System.Drawing.Point(200, 162)
        Me.Label必２階Qr.Name = "Label必２階Qr"
        Me.Label必２階Qr.Size = New System.Drawing.Size(53, 15)
        Me.Label必２階Qr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label必３階Qr
        '
        Me.Label必３階Qr.Location = New System.Drawing.Point(270, 162)
        Me.Label必３階Qr.Name = "Label必３階Qr"
        Me.Label必３階Qr.Size = New System.Drawing.Size(53, 15)
        Me.Label必３階Qr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label必耐地域
        '
        Me.Label必耐地域.Location = New System.Drawing.Point(130, 90)
        Me.Label必耐地域.Name = "Label必耐地域"
        Me.Label必耐地域.Size = New System.Drawing.Size(53, 15)
        Me.Label必耐地域.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label必耐軟弱地
        '
        Me.Label必耐軟弱地.Location = New System.Drawing.Point(130, 108)
        Me.Label必耐軟弱地.Name = "Label必耐軟弱地"
        Me.Label必耐軟弱地.Size = New System.Drawing.Size(53, 15)
        Me.Label必耐軟弱地.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label必耐非木割
        '
        Me.Label必耐非木割.Location = New System.Drawing.Point(130, 126)
        Me.Label必耐非木割.Name = "Label必耐非木割"
        Me.Label必耐非木割.Size = New System.Drawing.Size(53, 15)
        Me.Label必耐非木割.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label必Rf1
        '
        Me.Label必Rf1.AutoSize = True
        Me.Label必Rf1.Location = New System.Drawing.Point(11, 185)
        Me.Label必Rf1.Name = "Label必Rf1"
        Me.Label必Rf1.Text = "Ｒf1"
        '
        'Label必Rf1数値
        '
        Me.Label必Rf1数値.Location = New System.Drawing.Point(46, 184)
        Me.Label必Rf1数値.Name = "Label必Rf1数値"
        Me.Label必Rf1数値.Size = New System.Drawing.Size(53, 15)
        Me.Label必Rf1数値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label必Rf2
        '
        Me.Label必Rf2.AutoSize = True
        Me.Label必Rf2.Location = New System.Drawing.Point(121, 185)
        Me.Label必Rf2.Name = "Label必Rf2"
        Me.Label必Rf2.Text = "Ｒf2"
        '
        'Label必Rf2数値
        '
        Me.Label必Rf2数値.Location = New System.Drawing.Point(156, 184)
        Me.Label必Rf2数値.Name = "Label必Rf2数値"
        Me.Label必Rf2数値.Size = New System.Drawing.Size(53, 15)
        Me.Label必Rf2数値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label必K1
        '
        Me.Label必K1.AutoSize = True
        Me.Label必K1.Location = New System.Drawing.Point(11, 203)
        Me.Label必K1.Name = "Label必K1"
        Me.Label必K1.Text = "Ｋ1"
        '
        'Label必K1数値
        '
        Me.Label必K1数値.Location = New System.Drawing.Point(46, 202)
        Me.Label必K1数値.Name = "Label必K1数値"
        Me.Label必K1数値.Size = New System.Drawing.Size(53, 15)
        Me.Label必K1数値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label必K2
        '
        Me.Label必K2.AutoSize = True
        Me.Label必K2.Location = New System.Drawing.Point(121, 203)
        Me.Label必K2.Name = "Label必K2"
        Me.Label必K2.Text = "Ｋ2"
        '
        'Label必K2数値
        '
        Me.Label必K2数値.Location = New System.Drawing.Point(156, 202)
        Me.Label必K2数値.Name = "Label必K2数値"
        Me.Label必K2数値.Size = New System.Drawing.Size(53, 15)
        Me.Label必K2数値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label必K3
        '
        Me.Label必K3.AutoSize = True
        Me.Label必K3.Location = New System.Drawing.Point(231, 203)
        Me.Label必K3.Name = "Label必K3"
        Me.Label必K3.Text = "Ｋ3"
        '
        'Label必K3数値
        '
        Me.Label必K3数値.Location = New System.Drawing.Point(266, 202)
        Me.Label必K3数値.Name = "Label必K3数値"
        Me.Label必K3数値.Size = New System.Drawing.Size(53, 15)
        Me.Label必K3数値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label必K4
        '
        Me.Label必K4.AutoSize = True
        Me.Label必K4.Location = New System.Drawing.Point(11, 221)
        Me.Label必K4.Name = "Label必K4"
        Me.Label必K4.Text = "Ｋ4"
        '
        'Label必K4数値
        '
        Me.Label必K4数値.Location = New System.Drawing.Point(46, 220)
        Me.Label必K4数値.Name = "Label必K4数値"
        Me.Label必K4数値.Size = New System.Drawing.Size(53, 15)
        Me.Label必K4数値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label必K5
        '
        Me.Label必K5.AutoSize = True
        Me.Label必K5.Location = New System.Drawing.Point(121, 221)
        Me.Label必K5.Name = "Label必K5"
        Me.Label必K5.Text = "Ｋ5"
        '
        'Label必K5数値
        '
        Me.Label必K5数値.Location = New System.Drawing.Point(156, 220)
        Me.Label必K5数値.Name = "Label必K5数値"
        Me.Label必K5数値.Size = New System.Drawing.Size(53, 15)
        Me.Label必K5数値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label必K6
        '
        Me.Label必K6.AutoSize = True
        Me.Label必K6.Location = New System.Drawing.Point(231, 221)
        Me.Label必K6.Name = "Label必K6"
        Me.Label必K6.Text = "Ｋ6"
        '
        'Label必K6数値
        '
        Me.Label必K6数値.Location = New System.Drawing.Point(266, 220)
        Me.Label必K6数値.Name = "Label必K6数値"
        Me.Label必K6数値.Size = New System.Drawing.Size(53, 15)
        Me.Label必K6数値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape30, Me.LineShape31, Me.LineShape32, Me.LineShape33, Me.LineShape34, Me.LineShape35, Me.LineShape36, Me.LineShape37, Me.LineShape38, Me.LineShape39, Me.LineShape40})
        Me.ShapeContainer1.Size = New System.Drawing.Size(336, 244)
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape30
        '
        Me.LineShape30.Name = "LineShape30"
        Me.LineShape30.X1 = 3
        Me.LineShape30.X2 = 333
        Me.LineShape30.Y1 = 0
        Me.LineShape30.Y2 = 0
        '
        'LineShape31
        '
        Me.LineShape31.Name = "LineShape31"
        Me.LineShape31.X1 = 3
        Me.LineShape31.X2 = 333
        Me.LineShape31.Y1 = 18
        Me.LineShape31.Y2 = 18
        '
        'LineShape32
        '
        Me.LineShape32.Name = "LineShape32"
        Me.LineShape32.X1 = 3
        Me.LineShape32.X2 = 333
        Me.LineShape32.Y1 = 36
        Me.LineShape32.Y2 = 36
        '
        'LineShape33
        '
        Me.LineShape33.Name = "LineShape33"
        Me.LineShape33.X1 = 3
        Me.LineShape33.X2 = 333
        Me.LineShape33.Y1 = 54
        Me.LineShape33.Y2 = 54
        '
        'LineShape34
        '
        Me.LineShape34.Name = "LineShape34"
        Me.LineShape34.X1 = 3
        Me.LineShape34.X2 = 333
        Me.LineShape34.Y1 = 72
        Me.LineShape34.Y2 = 72
        '
        'LineShape35
        '
        Me.LineShape35.Name = "LineShape35"
        Me.LineShape35.X1 = 3
        Me.LineShape35.X2 = 333
        Me.LineShape35.Y1 = 90
        Me.LineShape35.Y2 = 90
        '
        'LineShape36
        '
        Me.LineShape36.Name = "LineShape36"
        Me.LineShape36.X1 = 3
        Me.LineShape36.X2 = 333
        Me.LineShape36.Y1 = 108
        Me.LineShape36.Y2 = 108
        '
        'LineShape37
        '
        Me.LineShape37.Name = "LineShape37"
        Me.LineShape37.X1 = 3
        Me.LineShape37.X2 = 333
        Me.LineShape37.Y1 = 126
        Me.LineShape37.Y2 = 126
        '
        'LineShape38
        '
        Me.LineShape38.Name = "LineShape38"
        Me.LineShape38.X1 = 3
        Me.LineShape38.X2 = 333
        Me.LineShape38.Y1 = 144
        Me.LineShape38.Y2 = 144
        '
        'LineShape39
        '
        Me.LineShape39.Name = "LineShape39"
        Me.LineShape39.X1 = 3
        Me.LineShape39.X2 = 333
        Me.LineShape39.Y1 = 162
        Me.LineShape39.Y2 = 162
        '
        'LineShape40
        '
        Me.LineShape40.Name = "LineShape40"
        Me.LineShape40.X1 = 123
        Me.LineShape40.X2 = 123
        Me.LineShape40.Y1 = 0
        Me.LineShape40.Y2 = 162
        '
        'Group切り上げ
        '
        Me.Group切り上げ.Controls.Add(Me.Radio必要耐力４５)
        Me.Group切り上げ.Controls.Add(Me.Radio必要耐力切上)
        Me.Group切り上げ.Location = New System.Drawing.Point(615, 366)
        Me.Group切り上げ.Name = "Group切り上げ"
        Me.Group切り上げ.Size = New System.Drawing.Size(75, 39)
        Me.Group切り上げ.Text = "切り上げ"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Group最深積雪量)
        Me.GroupBox19.Controls.Add(Me.Radio積雪多雪)
        Me.GroupBox19.Controls.Add(Me.Radio積雪一般)
        Me.GroupBox19.Location = New System.Drawing.Point(381, 86)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(62, 87)
        Me.GroupBox19.Text = "積雪"
        '
        'Group最深積雪量
        '
        Me.Group最深積雪量.Controls.Add(Me.Text最深積雪量)
        Me.Group最深積雪量.Location = New System.Drawing.Point(3, 48)
        Me.Group最深積雪量.Name = "Group最深積雪量"
        Me.Group最深積雪量.Size = New System.Drawing.Size(56, 36)
        Me.Group最深積雪量.Text = "最深(m)"
        '
        'Text最深積雪量
        '
        Me.Text最深積雪量.Location = New System.Drawing.Point(6, 14)
        Me.Text最深積雪量.Name = "Text最深積雪量"
        Me.Text最深積雪量.Size = New System.Drawing.Size(44, 19)
        '
        'Radio積雪多雪
        '
        Me.Radio積雪多雪.Location = New System.Drawing.Point(6, 30)
        Me.Radio積雪多雪.Name = "Radio積雪多雪"
        Me.Radio積雪多雪.Size = New System.Drawing.Size(50, 18)
        Me.Radio積雪多雪.Text = "多雪"
        '
        'Radio積雪一般
        '
        Me.Radio積雪一般.Location = New System.Drawing.Point(6, 12)
        Me.Radio積雪一般.Name = "Radio積雪一般"
        Me.Radio積雪一般.Size = New System.Drawing.Size(50, 18)
        Me.Radio積雪一般.Text = "一般"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Radio地域係数07)
        Me.GroupBox17.Controls.Add(Me.Radio地域係数08)
        Me.GroupBox17.Controls.Add(Me.Radio地域係数09)
        Me.GroupBox17.Controls.Add(Me.Radio地域係数10)
        Me.GroupBox17.Controls.Add(Me.Radio地域係数12)
        Me.GroupBox17.Location = New System.Drawing.Point(285, 86)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(90, 87)
        Me.GroupBox17.Text = "地域係数"
        '
        'Radio地域係数12
        '
        Me.Radio地域係数12.Location = New System.Drawing.Point(6, 14)
        Me.Radio地域係数12.Name = "Radio地域係数12"
        Me.Radio地域係数12.Size = New System.Drawing.Size(40, 20)
        Me.Radio地域係数12.Text = "1.2"
        '
        'Radio地域係数10
        '
        Me.Radio地域係数10.Location = New System.Drawing.Point(6, 36)
        Me.Radio地域係数10.Name = "Radio地域係数10"
        Me.Radio地域係数10.Size = New System.Drawing.Size(40, 20)
        Me.Radio地域係数10.Text = "1.0"
        '
        'Radio地域係数09
        '
        Me.Radio地域係数09.Location = New System.Drawing.Point(6, 58)
        Me.Radio地域係数09.Name = "Radio地域係数09"
        Me.Radio地域係数09.Size = New System.Drawing.Size(40, 20)
        Me.Radio地域係数09.Text = "0.9"
        '
        'Radio地域係数08
        '
        Me.Radio地域係数08.Location = New System.Drawing.Point(48, 14)
        Me.Radio地域係数08.Name = "Radio地域係数08"
        Me.Radio地域係数08.Size = New System.Drawing.Size(40, 20)
        Me.Radio地域係数08.Text = "0.8"
        '
        'Radio地域係数07
        '
        Me.Radio地域係数07.Location = New System.Drawing.Point(48, 36)
        Me.Radio地域係数07.Name = "Radio地域係数07"
        Me.Radio地域係数07.Size = New System.Drawing.Size(40, 20)
        Me.Radio地域係数07.Text = "0.7"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Radio建物階数)
        Me.GroupBox12.Controls.Add(Me.Radio壁位置階数)
        Me.GroupBox12.Location = New System.Drawing.Point(310, 179)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(133, 87)
        Me.GroupBox12.Text = "壁耐力低減係数"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Button形状割増係数)
        Me.GroupBox11.Controls.Add(Me.Check形状割増)
        Me.GroupBox11.Controls.Add(Me.Label形状割1)
        Me.GroupBox11.Controls.Add(Me.Label形状割2)
        Me.GroupBox11.Controls.Add(Me.Label形状割3)
        Me.GroupBox11.Controls.Add(Me.Text形状割増１階)
        Me.GroupBox11.Controls.Add(Me.Text形状割増２階)
        Me.GroupBox11.Controls.Add(Me.Text形状割増３階)
        Me.GroupBox11.Location = New System.Drawing.Point(149, 86)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(130, 87)
        Me.GroupBox11.Text = "形状割増係数"
        '
        'Check形状割増
        '
        Me.Check形状割増.AutoSize = True
        Me.Check形状割増.Location = New System.Drawing.Point(6, 18)
        Me.Check形状割増.Name = "Check形状割増"
        Me.Check形状割増.Text = "任意"
        '
        'Label形状割1
        '
        Me.Label形状割1.AutoSize = True
        Me.Label形状割1.Location = New System.Drawing.Point(6, 40)
        Me.Label形状割1.Name = "Label形状割1"
        Me.Label形状割1.Text = "１階"
        '
        'Text形状割増１階
        '
        Me.Text形状割増１階.Location = New System.Drawing.Point(6, 55)
        Me.Text形状割増１階.Name = "Text形状割増１階"
        Me.Text形状割増１階.Size = New System.Drawing.Size(35, 19)
        '
        'Label形状割2
        '
        Me.Label形状割2.AutoSize = True
        Me.Label形状割2.Location = New System.Drawing.Point(46, 40)
        Me.Label形状割2.Name = "Label形状割2"
        Me.Label形状割2.Text = "２階"
        '
        'Text形状割増２階
        '
        Me.Text形状割増２階.Location = New System.Drawing.Point(46, 55)
        Me.Text形状割増２階.Name = "Text形状割増２階"
        Me.Text形状割増２階.Size = New System.Drawing.Size(35, 19)
        '
        'Label形状割3
        '
        Me.Label形状割3.AutoSize = True
        Me.Label形状割3.Location = New System.Drawing.Point(86, 40)
        Me.Label形状割3.Name = "Label形状割3"
        Me.Label形状割3.Text = "３階"
        '
        'Text形状割増３階
        '
        Me.Text形状割増３階.Location = New System.Drawing.Point(86, 55)
        Me.Text形状割増３階.Name = "Text形状割増３階"
        Me.Text形状割増３階.Size = New System.Drawing.Size(35, 19)
        '
        'Group床仕様
        '
        Me.Group床仕様.Controls.Add(Me.Check４ｍ吹抜)
        Me.Group床仕様.Controls.Add(Me.Radio床仕様３)
        Me.Group床仕様.Controls.Add(Me.Radio床仕様２)
        Me.Group床仕様.Controls.Add(Me.Radio床仕様１)
        Me.Group床仕様.Location = New System.Drawing.Point(167, 179)
        Me.Group床仕様.Name = "Group床仕様"
        Me.Group床仕様.Size = New System.Drawing.Size(71, 87)
        Me.Group床仕様.Text = "床仕様"
        '
        'Check４ｍ吹抜
        '
        Me.Check４ｍ吹抜.AutoSize = True
        Me.Check４ｍ吹抜.Location = New System.Drawing.Point(4, 58)
        Me.Check４ｍ吹抜.Name = "Check４ｍ吹抜"
        Me.Check４ｍ吹抜.Text = "4m吹抜"
        '
        'Group接合部仕様
        '
        Me.Group接合部仕様.Controls.Add(Me.Button接合係数一括変換)
        Me.Group接合部仕様.Controls.Add(Me.Panel精密接合部仕様)
        Me.Group接合部仕様.Controls.Add(Me.Radio接合一般１)
        Me.Group接合部仕様.Controls.Add(Me.Radio接合一般２)
        Me.Group接合部仕様.Controls.Add(Me.Radio接合一般３)
        Me.Group接合部仕様.Controls.Add(Me.Radio接合一般４)
        Me.Group接合部仕様.Location = New System.Drawing.Point(10, 86)
        Me.Group接合部仕様.Name = "Group接合部仕様"
        Me.Group接合部仕様.Size = New System.Drawing.Size(133, 87)
        Me.Group接合部仕様.Text = "接合部仕様"
        '
        'Panel精密接合部仕様
        '
        Me.Panel精密接合部仕様.Controls.Add(Me.Panel接合３階)
        Me.Panel精密接合部仕様.Controls.Add(Me.Panel接合２階)
        Me.Panel精密接合部仕様.Controls.Add(Me.Panel接合１階)
        Me.Panel精密接合部仕様.Location = New System.Drawing.Point(3, 12)
        Me.Panel精密接合部仕様.Name = "Panel精密接合部仕様"
        Me.Panel精密接合部仕様.Size = New System.Drawing.Size(127, 72)
        Me.Panel精密接合部仕様.Visible = False
        '
        'Panel接合３階
        '
        Me.Panel接合３階.Controls.Add(Me.Label接合精密３階)
        Me.Panel接合３階.Controls.Add(Me.Radio接合精密３階１)
        Me.Panel接合３階.Controls.Add(Me.Radio接合精密３階２)
        Me.Panel接合３階.Controls.Add(Me.Radio接合精密３階３)
        Me.Panel接合３階.Controls.Add(Me.Radio接合精密３階４)
        Me.Panel接合３階.Location = New System.Drawing.Point(0, 48)
        Me.Panel接合３階.Name = "Panel接合３階"
        Me.Panel接合３階.Size = New System.Drawing.Size(127, 24)
        '
        'Label接合精密３階
        '
        Me.Label接合精密３階.AutoSize = True
        Me.Label接合精密３階.Location = New System.Drawing.Point(3, 6)
        Me.Label接合精密３階.Name = "Label接合精密３階"
        Me.Label接合精密３階.Text = "３階"
        '
        'Panel接合２階
        '
        Me.Panel接合２階.Controls.Add(Me.Label接合精密２階)
        Me.Panel接合２階.Controls.Add(Me.Radio接合精密２階１)
        Me.Panel接合２階.Controls.Add(Me.Radio接合精密２階２)
        Me.Panel接合２階.Controls.Add(Me.Radio接合精密２階３)
        Me.Panel接合２階.Controls.Add(Me.Radio接合精密２階４)
        Me.Panel接合２階.Location = New System.Drawing.Point(0, 24)
        Me.Panel接合２階.Name = "Panel接合２階"
        Me.Panel接合２階.Size = New System.Drawing.Size(127, 24)
        '
        'Label接合精密２階
        '
        Me.Label接合精密２階.AutoSize = True
        Me.Label接合精密２階.Location = New System.Drawing.Point(3, 6)
        Me.Label接合精密２階.Name = "Label接合精密２階"
        Me.Label接合精密２階.Text = "２階"
        '
        'Panel接合１階
        '
        Me.Panel接合１階.Controls.Add(Me.Label接合精密１階)
        Me.Panel接合１階.Controls.Add(Me.Radio接合精密１階１)
        Me.Panel接合１階.Controls.Add(Me.Radio接合精密１階２)
        Me.Panel接合１階.Controls.Add(Me.Radio接合精密１階３)
        Me.Panel接合１階.Controls.Add(Me.Radio接合精密１階４)
        Me.Panel接合１階.Location = New System.Drawing.Point(0, 0)
        Me.Panel接合１階.Name = "Panel接合１階"
        Me.Panel接合１階.Size = New System.Drawing.Size(127, 24)
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
    End Sub

End Class
