Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart9()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(maincad))
        Me.Radio壁複仕様11.Location = New System.Drawing.Point(6, 59)
        Me.Radio壁複仕様11.Name = "Radio壁複仕様11"
        Me.Radio壁複仕様11.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様11.TabIndex = 87
        Me.Radio壁複仕様11.TabStop = True
        Me.Radio壁複仕様11.Tag = "11"
        Me.Radio壁複仕様11.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様12
        '
        Me.Radio壁複仕様12.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様12.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様12.Image = CType(resources.GetObject("Radio壁複仕様12.Image"), System.Drawing.Image)
        Me.Radio壁複仕様12.Location = New System.Drawing.Point(29, 59)
        Me.Radio壁複仕様12.Name = "Radio壁複仕様12"
        Me.Radio壁複仕様12.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様12.TabIndex = 88
        Me.Radio壁複仕様12.TabStop = True
        Me.Radio壁複仕様12.Tag = "12"
        Me.Radio壁複仕様12.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様18
        '
        Me.Radio壁複仕様18.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様18.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様18.Image = CType(resources.GetObject("Radio壁複仕様18.Image"), System.Drawing.Image)
        Me.Radio壁複仕様18.Location = New System.Drawing.Point(52, 82)
        Me.Radio壁複仕様18.Name = "Radio壁複仕様18"
        Me.Radio壁複仕様18.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様18.TabIndex = 93
        Me.Radio壁複仕様18.TabStop = True
        Me.Radio壁複仕様18.Tag = "18"
        Me.Radio壁複仕様18.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様19
        '
        Me.Radio壁複仕様19.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様19.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様19.Image = CType(resources.GetObject("Radio壁複仕様19.Image"), System.Drawing.Image)
        Me.Radio壁複仕様19.Location = New System.Drawing.Point(75, 82)
        Me.Radio壁複仕様19.Name = "Radio壁複仕様19"
        Me.Radio壁複仕様19.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様19.TabIndex = 94
        Me.Radio壁複仕様19.TabStop = True
        Me.Radio壁複仕様19.Tag = "19"
        Me.Radio壁複仕様19.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様20
        '
        Me.Radio壁複仕様20.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様20.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様20.Image = CType(resources.GetObject("Radio壁複仕様20.Image"), System.Drawing.Image)
        Me.Radio壁複仕様20.Location = New System.Drawing.Point(98, 82)
        Me.Radio壁複仕様20.Name = "Radio壁複仕様20"
        Me.Radio壁複仕様20.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様20.TabIndex = 95
        Me.Radio壁複仕様20.TabStop = True
        Me.Radio壁複仕様20.Tag = "20"
        Me.Radio壁複仕様20.UseVisualStyleBackColor = False
        '
        'List室名一覧
        '
        Me.List室名一覧.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.List室名一覧.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.List室名一覧.FormattingEnabled = True
        Me.List室名一覧.ItemHeight = 12
        Me.List室名一覧.Location = New System.Drawing.Point(15, 549)
        Me.List室名一覧.Name = "List室名一覧"
        Me.List室名一覧.Size = New System.Drawing.Size(68, 376)
        Me.List室名一覧.TabIndex = 7
        Me.List室名一覧.Visible = False
        '
        'Panel入力状態
        '
        Me.Panel入力状態.BackColor = System.Drawing.SystemColors.Control
        Me.Panel入力状態.Controls.Add(Me.RadioButton線上点)
        Me.Panel入力状態.Controls.Add(Me.RadioButton直角点)
        Me.Panel入力状態.Controls.Add(Me.RadioButton中点)
        Me.Panel入力状態.Controls.Add(Me.RadioButton交点)
        Me.Panel入力状態.Controls.Add(Me.RadioButton端点)
        Me.Panel入力状態.Controls.Add(Me.RadioButtonフリー)
        Me.Panel入力状態.Controls.Add(Me.RadioButtonグリッド)
        Me.Panel入力状態.Enabled = False
        Me.Panel入力状態.Location = New System.Drawing.Point(564, 24)
        Me.Panel入力状態.Name = "Panel入力状態"
        Me.Panel入力状態.Size = New System.Drawing.Size(157, 23)
        Me.Panel入力状態.TabIndex = 9
        '
        'ShigutiMainBord
        '
        Me.ShigutiMainBord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ShigutiMainBord.AutoScroll = True
        Me.ShigutiMainBord.BackColor = System.Drawing.Color.White
        Me.ShigutiMainBord.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ShigutiMainBord.Controls.Add(Me.ShigutiSubBord)
        Me.ShigutiMainBord.Location = New System.Drawing.Point(75, 395)
        Me.ShigutiMainBord.Name = "ShigutiMainBord"
        Me.ShigutiMainBord.Size = New System.Drawing.Size(903, 330)
        Me.ShigutiMainBord.TabIndex = 10
        '
        'ShigutiSubBord
        '
        Me.ShigutiSubBord.BackColor = System.Drawing.SystemColors.Control
        Me.ShigutiSubBord.Location = New System.Drawing.Point(0, 0)
        Me.ShigutiSubBord.Name = "ShigutiSubBord"
        Me.ShigutiSubBord.Size = New System.Drawing.Size(243, 82)
        Me.ShigutiSubBord.TabIndex = 0
        Me.ShigutiSubBord.TabStop = False
        '
        'Panelグリッド分割
        '
        Me.Panelグリッド分割.Controls.Add(Me.RadioButton６分割)
        Me.Panelグリッド分割.Controls.Add(Me.RadioButton４分割)
        Me.Panelグリッド分割.Controls.Add(Me.RadioButton３分割)
        Me.Panelグリッド分割.Controls.Add(Me.RadioButton２分割)
        Me.Panelグリッド分割.Enabled = False
        Me.Panelグリッド分割.Location = New System.Drawing.Point(722, 24)
        Me.Panelグリッド分割.Name = "Panelグリッド分割"
        Me.Panelグリッド分割.Size = New System.Drawing.Size(35, 23)
        Me.Panelグリッド分割.TabIndex = 12
        '
        'Panel上下階枠
        '
        Me.Panel上下階枠.Controls.Add(Me.RadioButton上階)
        Me.Panel上下階枠.Controls.Add(Me.RadioButton当階)
        Me.Panel上下階枠.Controls.Add(Me.RadioButton下階)
        Me.Panel上下階枠.Enabled = False
        Me.Panel上下階枠.Location = New System.Drawing.Point(758, 24)
        Me.Panel上下階枠.Name = "Panel上下階枠"
        Me.Panel上下階枠.Size = New System.Drawing.Size(72, 23)
        Me.Panel上下階枠.TabIndex = 13
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Check接合)
        Me.GroupBox3.Controls.Add(Me.サブパネルButton)
        Me.GroupBox3.Controls.Add(Me.Button軸組次)
        Me.GroupBox3.Controls.Add(Me.Button軸組前)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 474)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(67, 90)
        Me.GroupBox3.TabIndex = 14
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabControl1.ItemSize = New System.Drawing.Size(117, 17)
        Me.TabControl1.Location = New System.Drawing.Point(76, 87)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(832, 600)
        Me.TabControl1.TabIndex = 15
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage1.Controls.Add(Me.Panel設計概要)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(824, 575)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "　建物概要　"
        '
        'Panel設計概要
        '
        Me.Panel設計概要.BackColor = System.Drawing.SystemColors.Control
        Me.Panel設計概要.Controls.Add(Me.Group必要耐力精密)
        Me.Panel設計概要.Controls.Add(Me.GroupBox39)
        Me.Panel設計概要.Controls.Add(Me.Group上部構造評点精密)
        Me.Panel設計概要.Controls.Add(Me.Button評点再計算)
        Me.Panel設計概要.Controls.Add(Me.Button計算内容)
        Me.Panel設計概要.Controls.Add(Me.Button評点)
        Me.Panel設計概要.Controls.Add(Me.Group上部構造評点一般)
        Me.Panel設計概要.Controls.Add(Me.GroupBox22)
        Me.Panel設計概要.Controls.Add(Me.Group必要耐力一般)
        Me.Panel設計概要.Controls.Add(Me.Group切り上げ)
        Me.Panel設計概要.Controls.Add(Me.GroupBox19)
        Me.Panel設計概要.Controls.Add(Me.GroupBox17)
        Me.Panel設計概要.Controls.Add(Me.GroupBox12)
        Me.Panel設計概要.Controls.Add(Me.GroupBox11)
        Me.Panel設計概要.Controls.Add(Me.Group床仕様)
        Me.Panel設計概要.Controls.Add(Me.Group接合部仕様)
        Me.Panel設計概要.Controls.Add(Me.GroupBox7)
        Me.Panel設計概要.Controls.Add(Me.GroupBox6)
        Me.Panel設計概要.Controls.Add(Me.GroupBox5)
        Me.Panel設計概要.Controls.Add(Me.GroupBox4)
        Me.Panel設計概要.Controls.Add(Me.GroupBox18)
        Me.Panel設計概要.Controls.Add(Me.GroupBox16)
        Me.Panel設計概要.Controls.Add(Me.GroupBox15)
        Me.Panel設計概要.Controls.Add(Me.GroupBox14)
        Me.Panel設計概要.Controls.Add(Me.GroupBox13)
        Me.Panel設計概要.Controls.Add(Me.GroupBox8)
        Me.Panel設計概要.Location = New System.Drawing.Point(0, 0)
        Me.Panel設計概要.Name = "Panel設計概要"
        Me.Panel設計概要.Size = New System.Drawing.Size(800, 777)
        Me.Panel設計概要.TabIndex = 0
        '
        'Group必要耐力精密
        '
        Me.Group必要耐力精密.BackColor = System.Drawing.SystemColors.Control
        Me.Group必要耐力精密.Controls.Add(Me.Label精密構造体)
        Me.Group必要耐力精密.Controls.Add(Me.Label235)
        Me.Group必要耐力精密.Controls.Add(Me.Label232)
        Me.Group必要耐力精密.Controls.Add(Me.Label建物荷重)
        Me.Group必要耐力精密.Controls.Add(Me.Label建物仕様)
        Me.Group必要耐力精密.Controls.Add(Me.Label22)
        Me.Group必要耐力精密.Controls.Add(Me.Label21)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必３階Qr)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必２階Qr)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必１階Qr)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必耐軟弱地)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必３階Ａ)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必１階Ａ)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必３階形割)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必３階Ｃ)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必３階α)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必３階支重)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必３階床面)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必２階形割)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必２階Ｃ)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必２階α)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必２階支重)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必２階床面)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必１階形割)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必１階Ｃ)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必耐Rt)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必耐Z)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必２階Ａ)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必１階α)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必１階支重)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必１階床面)
        Me.Group必要耐力精密.Controls.Add(Me.Label49)
        Me.Group必要耐力精密.Controls.Add(Me.Label50)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必３階)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必２階)
        Me.Group必要耐力精密.Controls.Add(Me.Label精必１階)
        Me.Group必要耐力精密.Controls.Add(Me.Label77)
        Me.Group必要耐力精密.Controls.Add(Me.Label78)
        Me.Group必要耐力精密.Controls.Add(Me.Label79)
        Me.Group必要耐力精密.Controls.Add(Me.Label82)
        Me.Group必要耐力精密.Controls.Add(Me.Label85)
        Me.Group必要耐力精密.Controls.Add(Me.Label121)
        Me.Group必要耐力精密.Controls.Add(Me.Label122)
        Me.Group必要耐力精密.Controls.Add(Me.Label123)
        Me.Group必要耐力精密.Controls.Add(Me.ShapeContainer5)
        Me.Group必要耐力精密.ForeColor = System.Drawing.Color.Black
        Me.Group必要耐力精密.Location = New System.Drawing.Point(700, 409)
        Me.Group必要耐力精密.Name = "Group必要耐力精密"
        Me.Group必要耐力精密.Size = New System.Drawing.Size(342, 262)
        Me.Group必要耐力精密.TabIndex = 37
        Me.Group必要耐力精密.TabStop = False
        Me.Group必要耐力精密.Text = "必要耐力"
        Me.Group必要耐力精密.Visible = False
        '
        'Label精密構造体
        '
        Me.Label精密構造体.BackColor = System.Drawing.SystemColors.Control
        Me.Label精密構造体.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精密構造体.Location = New System.Drawing.Point(230, 109)
        Me.Label精密構造体.Name = "Label精密構造体"
        Me.Label精密構造体.Size = New System.Drawing.Size(100, 12)
        Me.Label精密構造体.TabIndex = 57
        Me.Label精密構造体.Text = "数値入力"
        Me.Label精密構造体.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label235
        '
        Me.Label235.AutoSize = True
        Me.Label235.BackColor = System.Drawing.SystemColors.Control
        Me.Label235.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label235.Location = New System.Drawing.Point(193, 145)
        Me.Label235.Name = "Label235"
        Me.Label235.Size = New System.Drawing.Size(23, 12)
        Me.Label235.TabIndex = 56
        Me.Label235.Text = "0.2"
        '
        'Label232
        '
        Me.Label232.AutoSize = True
        Me.Label232.BackColor = System.Drawing.SystemColors.Control
        Me.Label232.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label232.Location = New System.Drawing.Point(11, 145)
        Me.Label232.Name = "Label232"
        Me.Label232.Size = New System.Drawing.Size(53, 12)
        Me.Label232.TabIndex = 55
        Me.Label232.Text = "調整係数"
        '
        'Label建物荷重
        '
        Me.Label建物荷重.BackColor = System.Drawing.Color.White
        Me.Label建物荷重.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label建物荷重.ForeColor = System.Drawing.Color.Red
        Me.Label建物荷重.Location = New System.Drawing.Point(215, 240)
        Me.Label建物荷重.Name = "Label建物荷重"
        Me.Label建物荷重.Size = New System.Drawing.Size(80, 12)
        Me.Label建物荷重.TabIndex = 54
        Me.Label建物荷重.Text = "建物荷重"
        Me.Label建物荷重.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label建物仕様
        '
        Me.Label建物仕様.BackColor = System.Drawing.Color.White
        Me.Label建物仕様.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label建物仕様.ForeColor = System.Drawing.Color.Blue
        Me.Label建物仕様.Location = New System.Drawing.Point(65, 240)
        Me.Label建物仕様.Name = "Label建物仕様"
        Me.Label建物仕様.Size = New System.Drawing.Size(80, 12)
        Me.Label建物仕様.TabIndex = 53
        Me.Label建物仕様.Text = "建物仕様"
        Me.Label建物仕様.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(161, 240)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(53, 12)
        Me.Label22.TabIndex = 52
        Me.Label22.Text = "建物荷重"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Location = New System.Drawing.Point(11, 240)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 12)
        Me.Label21.TabIndex = 51
        Me.Label21.Text = "建物仕様"
        '
        'Label精必３階Qr
        '
        Me.Label精必３階Qr.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必３階Qr.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必３階Qr.Location = New System.Drawing.Point(270, 217)
        Me.Label精必３階Qr.Name = "Label精必３階Qr"
        Me.Label精必３階Qr.Size = New System.Drawing.Size(53, 12)
        Me.Label精必３階Qr.TabIndex = 50
        Me.Label精必３階Qr.Text = "数値入力"
        Me.Label精必３階Qr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精必２階Qr
        '
        Me.Label精必２階Qr.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必２階Qr.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必２階Qr.Location = New System.Drawing.Point(200, 217)
        Me.Label精必２階Qr.Name = "Label精必２階Qr"
        Me.Label精必２階Qr.Size = New System.Drawing.Size(53, 12)
        Me.Label精必２階Qr.TabIndex = 49
        Me.Label精必２階Qr.Text = "数値入力"
        Me.Label精必２階Qr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精必１階Qr
        '
        Me.Label精必１階Qr.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必１階Qr.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必１階Qr.Location = New System.Drawing.Point(130, 217)
        Me.Label精必１階Qr.Name = "Label精必１階Qr"
        Me.Label精必１階Qr.Size = New System.Drawing.Size(53, 12)
        Me.Label精必１階Qr.TabIndex = 48
        Me.Label精必１階Qr.Text = "数値入力"
        Me.Label精必１階Qr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精必耐軟弱地
        '
        Me.Label精必耐軟弱地.AutoSize = True
        Me.Label精必耐軟弱地.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必耐軟弱地.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必耐軟弱地.Location = New System.Drawing.Point(193, 181)
        Me.Label精必耐軟弱地.Name = "Label精必耐軟弱地"
        Me.Label精必耐軟弱地.Size = New System.Drawing.Size(53, 12)
        Me.Label精必耐軟弱地.TabIndex = 47
        Me.Label精必耐軟弱地.Text = "数値入力"
        Me.Label精必耐軟弱地.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精必３階Ａ
        '
        Me.Label精必３階Ａ.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必３階Ａ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必３階Ａ.Location = New System.Drawing.Point(270, 91)
        Me.Label精必３階Ａ.Name = "Label精必３階Ａ"
        Me.Label精必３階Ａ.Size = New System.Drawing.Size(53, 12)
        Me.Label精必３階Ａ.TabIndex = 46
        Me.Label精必３階Ａ.Text = "数値入力"
        Me.Label精必３階Ａ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精必１階Ａ
        '
        Me.Label精必１階Ａ.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必１階Ａ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必１階Ａ.Location = New System.Drawing.Point(130, 91)
        Me.Label精必１階Ａ.Name = "Label精必１階Ａ"
        Me.Label精必１階Ａ.Size = New System.Drawing.Size(53, 12)
        Me.Label精必１階Ａ.TabIndex = 45
        Me.Label精必１階Ａ.Text = "数値入力"
        Me.Label精必１階Ａ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精必３階形割
        '
        Me.Label精必３階形割.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必３階形割.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必３階形割.Location = New System.Drawing.Point(270, 199)
        Me.Label精必３階形割.Name = "Label精必３階形割"
        Me.Label精必３階形割.Size = New System.Drawing.Size(53, 12)
        Me.Label精必３階形割.TabIndex = 44
        Me.Label精必３階形割.Text = "数値入力"
        Me.Label精必３階形割.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精必３階Ｃ
        '
        Me.Label精必３階Ｃ.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必３階Ｃ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必３階Ｃ.Location = New System.Drawing.Point(270, 163)
        Me.Label精必３階Ｃ.Name = "Label精必３階Ｃ"
        Me.Label精必３階Ｃ.Size = New System.Drawing.Size(53, 12)
        Me.Label精必３階Ｃ.TabIndex = 43
        Me.Label精必３階Ｃ.Text = "数値入力"
        Me.Label精必３階Ｃ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精必３階α
        '
        Me.Label精必３階α.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必３階α.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必３階α.Location = New System.Drawing.Point(270, 73)
        Me.Label精必３階α.Name = "Label精必３階α"
        Me.Label精必３階α.Size = New System.Drawing.Size(53, 12)
        Me.Label精必３階α.TabIndex = 42
        Me.Label精必３階α.Text = "数値入力"
        Me.Label精必３階α.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精必３階支重
        '
        Me.Label精必３階支重.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必３階支重.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必３階支重.Location = New System.Drawing.Point(270, 55)
        Me.Label精必３階支重.Name = "Label精必３階支重"
        Me.Label精必３階支重.Size = New System.Drawing.Size(53, 12)
        Me.Label精必３階支重.TabIndex = 41
        Me.Label精必３階支重.Text = "数値入力"
        Me.Label精必３階支重.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精必３階床面
        '
        Me.Label精必３階床面.AutoSize = True
        Me.Label精必３階床面.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必３階床面.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必３階床面.Location = New System.Drawing.Point(270, 37)
        Me.Label精必３階床面.Name = "Label精必３階床面"
        Me.Label精必３階床面.Size = New System.Drawing.Size(53, 12)
        Me.Label精必３階床面.TabIndex = 40
        Me.Label精必３階床面.Text = "数値入力"
        Me.Label精必３階床面.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精必２階形割
        '
        Me.Label精必２階形割.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必２階形割.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必２階形割.Location = New System.Drawing.Point(200, 199)
        Me.Label精必２階形割.Name = "Label精必２階形割"
        Me.Label精必２階形割.Size = New System.Drawing.Size(53, 12)
        Me.Label精必２階形割.TabIndex = 39
        Me.Label精必２階形割.Text = "数値入力"
        Me.Label精必２階形割.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精必２階Ｃ
        '
        Me.Label精必２階Ｃ.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必２階Ｃ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必２階Ｃ.Location = New System.Drawing.Point(200, 163)
        Me.Label精必２階Ｃ.Name = "Label精必２階Ｃ"
        Me.Label精必２階Ｃ.Size = New System.Drawing.Size(53, 12)
        Me.Label精必２階Ｃ.TabIndex = 38
        Me.Label精必２階Ｃ.Text = "数値入力"
        Me.Label精必２階Ｃ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精必２階α
        '
        Me.Label精必２階α.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必２階α.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必２階α.Location = New System.Drawing.Point(200, 73)
        Me.Label精必２階α.Name = "Label精必２階α"
        Me.Label精必２階α.Size = New System.Drawing.Size(53, 12)
        Me.Label精必２階α.TabIndex = 37
        Me.Label精必２階α.Text = "数値入力"
        Me.Label精必２階α.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精必２階支重
        '
        Me.Label精必２階支重.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必２階支重.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必２階支重.Location = New System.Drawing.Point(200, 55)
        Me.Label精必２階支重.Name = "Label精必２階支重"
        Me.Label精必２階支重.Size = New System.Drawing.Size(53, 12)
        Me.Label精必２階支重.TabIndex = 36
        Me.Label精必２階支重.Text = "数値入力"
        Me.Label精必２階支重.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精必２階床面
        '
        Me.Label精必２階床面.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必２階床面.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必２階床面.Location = New System.Drawing.Point(200, 37)
        Me.Label精必２階床面.Name = "Label精必２階床面"
        Me.Label精必２階床面.Size = New System.Drawing.Size(53, 12)
        Me.Label精必２階床面.TabIndex = 35
        Me.Label精必２階床面.Text = "数値入力"
        Me.Label精必２階床面.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精必１階形割
        '
        Me.Label精必１階形割.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必１階形割.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必１階形割.Location = New System.Drawing.Point(130, 199)
        Me.Label精必１階形割.Name = "Label精必１階形割"
        Me.Label精必１階形割.Size = New System.Drawing.Size(53, 12)
        Me.Label精必１階形割.TabIndex = 34
        Me.Label精必１階形割.Text = "数値入力"
        Me.Label精必１階形割.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精必１階Ｃ
        '
        Me.Label精必１階Ｃ.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必１階Ｃ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必１階Ｃ.Location = New System.Drawing.Point(130, 163)
        Me.Label精必１階Ｃ.Name = "Label精必１階Ｃ"
        Me.Label精必１階Ｃ.Size = New System.Drawing.Size(53, 12)
        Me.Label精必１階Ｃ.TabIndex = 33
        Me.Label精必１階Ｃ.Text = "数値入力"
        Me.Label精必１階Ｃ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精必耐Rt
        '
        Me.Label精必耐Rt.AutoSize = True
        Me.Label精必耐Rt.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必耐Rt.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必耐Rt.Location = New System.Drawing.Point(193, 127)
        Me.Label精必耐Rt.Name = "Label精必耐Rt"
        Me.Label精必耐Rt.Size = New System.Drawing.Size(53, 12)
        Me.Label精必耐Rt.TabIndex = 32
        Me.Label精必耐Rt.Text = "数値入力"
        Me.Label精必耐Rt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精必耐Z
        '
        Me.Label精必耐Z.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必耐Z.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必耐Z.Location = New System.Drawing.Point(130, 109)
        Me.Label精必耐Z.Name = "Label精必耐Z"
        Me.Label精必耐Z.Size = New System.Drawing.Size(53, 12)
        Me.Label精必耐Z.TabIndex = 31
        Me.Label精必耐Z.Text = "数値入力"
        Me.Label精必耐Z.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精必２階Ａ
        '
        Me.Label精必２階Ａ.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必２階Ａ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必２階Ａ.Location = New System.Drawing.Point(200, 91)
        Me.Label精必２階Ａ.Name = "Label精必２階Ａ"
        Me.Label精必２階Ａ.Size = New System.Drawing.Size(53, 12)
        Me.Label精必２階Ａ.TabIndex = 30
        Me.Label精必２階Ａ.Text = "数値入力"
        Me.Label精必２階Ａ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精必１階α
        '
        Me.Label精必１階α.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必１階α.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必１階α.Location = New System.Drawing.Point(130, 73)
        Me.Label精必１階α.Name = "Label精必１階α"
        Me.Label精必１階α.Size = New System.Drawing.Size(53, 12)
        Me.Label精必１階α.TabIndex = 29
        Me.Label精必１階α.Text = "数値入力"
        Me.Label精必１階α.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精必１階支重
        '
        Me.Label精必１階支重.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必１階支重.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必１階支重.Location = New System.Drawing.Point(130, 55)
        Me.Label精必１階支重.Name = "Label精必１階支重"
        Me.Label精必１階支重.Size = New System.Drawing.Size(53, 12)
        Me.Label精必１階支重.TabIndex = 28
        Me.Label精必１階支重.Text = "数値入力"
        Me.Label精必１階支重.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精必１階床面
        '
        Me.Label精必１階床面.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必１階床面.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必１階床面.Location = New System.Drawing.Point(130, 37)
        Me.Label精必１階床面.Name = "Label精必１階床面"
        Me.Label精必１階床面.Size = New System.Drawing.Size(53, 12)
        Me.Label精必１階床面.TabIndex = 27
        Me.Label精必１階床面.Text = "数値入力"
        Me.Label精必１階床面.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.SystemColors.Control
        Me.Label49.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label49.Location = New System.Drawing.Point(11, 181)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(77, 12)
        Me.Label49.TabIndex = 20
        Me.Label49.Text = "軟弱地盤割増"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.SystemColors.Control
        Me.Label50.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label50.Location = New System.Drawing.Point(11, 163)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(111, 12)
        Me.Label50.TabIndex = 19
        Me.Label50.Text = "剪断調整係数  0.2Ｃi"
        '
        'Label精必３階
        '
        Me.Label精必３階.AutoSize = True
        Me.Label精必３階.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必３階.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必３階.Location = New System.Drawing.Point(287, 19)
        Me.Label精必３階.Name = "Label精必３階"
        Me.Label精必３階.Size = New System.Drawing.Size(29, 12)
        Me.Label精必３階.TabIndex = 17
        Me.Label精必３階.Text = "３階"
        '
        'Label精必２階
        '
        Me.Label精必２階.AutoSize = True
        Me.Label精必２階.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必２階.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必２階.Location = New System.Drawing.Point(217, 19)
        Me.Label精必２階.Name = "Label精必２階"
        Me.Label精必２階.Size = New System.Drawing.Size(29, 12)
        Me.Label精必２階.TabIndex = 16
        Me.Label精必２階.Text = "２階"
        '
        'Label精必１階
        '
        Me.Label精必１階.AutoSize = True
        Me.Label精必１階.BackColor = System.Drawing.SystemColors.Control
        Me.Label精必１階.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精必１階.Location = New System.Drawing.Point(147, 19)
        Me.Label精必１階.Name = "Label精必１階"
        Me.Label精必１階.Size = New System.Drawing.Size(29, 12)
        Me.Label精必１階.TabIndex = 15
        Me.Label精必１階.Text = "１階"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.BackColor = System.Drawing.SystemColors.Control
        Me.Label77.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label77.Location = New System.Drawing.Point(11, 217)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(101, 12)
        Me.Label77.TabIndex = 14
        Me.Label77.Text = "必要耐力 Ｑr  kN"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.BackColor = System.Drawing.SystemColors.Control
        Me.Label78.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label78.Location = New System.Drawing.Point(11, 199)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(77, 12)
        Me.Label78.TabIndex = 13
        Me.Label78.Text = "形状割増係数"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.BackColor = System.Drawing.SystemColors.Control
        Me.Label79.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label79.Location = New System.Drawing.Point(11, 127)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(23, 12)
        Me.Label79.TabIndex = 12
        Me.Label79.Text = "Ｒt"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.BackColor = System.Drawing.SystemColors.Control
        Me.Label82.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label82.Location = New System.Drawing.Point(11, 109)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(17, 12)
        Me.Label82.TabIndex = 11
        Me.Label82.Text = "Ｚ"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.BackColor = System.Drawing.SystemColors.Control
        Me.Label85.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label85.Location = New System.Drawing.Point(11, 91)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(23, 12)
        Me.Label85.TabIndex = 10
        Me.Label85.Text = "Ａi"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.BackColor = System.Drawing.SystemColors.Control
        Me.Label121.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label121.Location = New System.Drawing.Point(11, 73)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(23, 12)
        Me.Label121.TabIndex = 9
        Me.Label121.Text = "αi"
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.BackColor = System.Drawing.SystemColors.Control
        Me.Label122.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label122.Location = New System.Drawing.Point(11, 55)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(95, 12)
        Me.Label122.TabIndex = 8
        Me.Label122.Text = "支持重量 Ｗ(kN)"
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.BackColor = System.Drawing.SystemColors.Control
        Me.Label123.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label123.Location = New System.Drawing.Point(11, 37)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(65, 12)
        Me.Label123.TabIndex = 7
        Me.Label123.Text = "床面積　㎡"
        '
        'ShapeContainer5
        '
        Me.ShapeContainer5.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer5.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer5.Name = "ShapeContainer5"
        Me.ShapeContainer5.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape216, Me.LineShape77, Me.LineShape79, Me.LineShape80, Me.LineShape85, Me.LineShape87, Me.LineShape88, Me.LineShape89, Me.LineShape90, Me.LineShape91, Me.LineShape92, Me.LineShape93, Me.LineShape94, Me.LineShape95, Me.LineShape96, Me.LineShape97, Me.LineShape98, Me.LineShape99, Me.LineShape100, Me.LineShape101, Me.LineShape102, Me.LineShape103, Me.LineShape104})
        Me.ShapeContainer5.Size = New System.Drawing.Size(336, 244)
        Me.ShapeContainer5.TabIndex = 18
        Me.ShapeContainer5.TabStop = False
        '
        'LineShape216
        '
        Me.LineShape216.Name = "LineShape216"
        Me.LineShape216.X1 = 3
        Me.LineShape216.X2 = 333
        Me.LineShape216.Y1 = 216
        Me.LineShape216.Y2 = 216
        '
        'LineShape77
        '
        Me.LineShape77.Name = "LineShape40"
        Me.LineShape77.X1 = 3
        Me.LineShape77.X2 = 123
        Me.LineShape77.Y1 = 0
        Me.LineShape77.Y2 = 18
        '
        'LineShape79
        '
        Me.LineShape79.Name = "LineShape38"
        Me.LineShape79.X1 = 263
        Me.LineShape79.X2 = 263
        Me.LineShape79.Y1 = 180
        Me.LineShape79.Y2 = 216
        '
        'LineShape80
        '
        Me.LineShape80.Name = "LineShape37"
        Me.LineShape80.X1 = 193
        Me.LineShape80.X2 = 193
        Me.LineShape80.Y1 = 180
        Me.LineShape80.Y2 = 216
        '
        'LineShape85
        '
        Me.LineShape85.Name = "LineShape32"
        Me.LineShape85.X1 = 3
        Me.LineShape85.X2 = 333
        Me.LineShape85.Y1 = 198
        Me.LineShape85.Y2 = 198
        '
        'LineShape87
        '
        Me.LineShape87.Name = "LineShape30"
        Me.LineShape87.X1 = 3
        Me.LineShape87.X2 = 333
        Me.LineShape87.Y1 = 180
        Me.LineShape87.Y2 = 180
        '
        'LineShape88
        '
        Me.LineShape88.Name = "LineShape29"
        Me.LineShape88.X1 = 263
        Me.LineShape88.X2 = 263
        Me.LineShape88.Y1 = 162
        Me.LineShape88.Y2 = 144
        '
        'LineShape89
        '
        Me.LineShape89.Name = "LineShape28"
        Me.LineShape89.X1 = 193
        Me.LineShape89.X2 = 193
        Me.LineShape89.Y1 = 162
        Me.LineShape89.Y2 = 144
        '
        'LineShape90
        '
        Me.LineShape90.Name = "LineShape27"
        Me.LineShape90.X1 = 333
        Me.LineShape90.X2 = 333
        Me.LineShape90.Y1 = 0
        Me.LineShape90.Y2 = 216
        '
        'LineShape91
        '
        Me.LineShape91.Name = "LineShape26"
        Me.LineShape91.X1 = 263
        Me.LineShape91.X2 = 263
        Me.LineShape91.Y1 = 0
        Me.LineShape91.Y2 = 90
        '
        'LineShape92
        '
        Me.LineShape92.Name = "LineShape25"
        Me.LineShape92.X1 = 193
        Me.LineShape92.X2 = 193
        Me.LineShape92.Y1 = 0
        Me.LineShape92.Y2 = 90
        '
        'LineShape93
        '
        Me.LineShape93.Name = "LineShape24"
        Me.LineShape93.X1 = 123
        Me.LineShape93.X2 = 123
        Me.LineShape93.Y1 = 0
        Me.LineShape93.Y2 = 216
        '
        'LineShape94
        '
        Me.LineShape94.Name = "LineShape23"
        Me.LineShape94.X1 = 3
        Me.LineShape94.X2 = 3
        Me.LineShape94.Y1 = 0
        Me.LineShape94.Y2 = 216
        '
        'LineShape95
        '
        Me.LineShape95.Name = "LineShape22"
        Me.LineShape95.X1 = 3
        Me.LineShape95.X2 = 333
        Me.LineShape95.Y1 = 162
        Me.LineShape95.Y2 = 162
        '
        'LineShape96
        '
        Me.LineShape96.Name = "LineShape21"
        Me.LineShape96.X1 = 3
        Me.LineShape96.X2 = 333
        Me.LineShape96.Y1 = 144
        Me.LineShape96.Y2 = 144
        '
        'LineShape97
        '
        Me.LineShape97.Name = "LineShape20"
        Me.LineShape97.X1 = 3
        Me.LineShape97.X2 = 333
        Me.LineShape97.Y1 = 126
        Me.LineShape97.Y2 = 126
        '
        'LineShape98
        '
        Me.LineShape98.Name = "LineShape19"
        Me.LineShape98.X1 = 3
        Me.LineShape98.X2 = 333
        Me.LineShape98.Y1 = 108
        Me.LineShape98.Y2 = 108
        '
        'LineShape99
        '
        Me.LineShape99.Name = "LineShape18"
        Me.LineShape99.X1 = 3
        Me.LineShape99.X2 = 333
        Me.LineShape99.Y1 = 90
        Me.LineShape99.Y2 = 90
        '
        'LineShape100
        '
        Me.LineShape100.Name = "LineShape17"
        Me.LineShape100.X1 = 3
        Me.LineShape100.X2 = 333
        Me.LineShape100.Y1 = 72
        Me.LineShape100.Y2 = 72
        '
        'LineShape101
        '
        Me.LineShape101.Name = "LineShape16"
        Me.LineShape101.X1 = 3
        Me.LineShape101.X2 = 333
        Me.LineShape101.Y1 = 54
        Me.LineShape101.Y2 = 54
        '
        'LineShape102
        '
        Me.LineShape102.Name = "LineShape15"
        Me.LineShape102.X1 = 3
        Me.LineShape102.X2 = 333
        Me.LineShape102.Y1 = 36
        Me.LineShape102.Y2 = 36
        '
        'LineShape103
        '
        Me.LineShape103.Name = "LineShape2"
        Me.LineShape103.X1 = 3
        Me.LineShape103.X2 = 333
        Me.LineShape103.Y1 = 18
        Me.LineShape103.Y2 = 18
        '
        'LineShape104
        '
        Me.LineShape104.Name = "LineShape1"
        Me.LineShape104.X1 = 3
        Me.LineShape104.X2 = 333
        Me.LineShape104.Y1 = 0
        Me.LineShape104.Y2 = 0
        '
        'GroupBox39
        '
        Me.GroupBox39.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox39.Controls.Add(Me.Radio構造体分類3)
        Me.GroupBox39.Controls.Add(Me.Radio構造体分類2)
        Me.GroupBox39.Controls.Add(Me.Radio構造体分類1)
        Me.GroupBox39.ForeColor = System.Drawing.Color.Black
        Me.GroupBox39.Location = New System.Drawing.Point(244, 179)
        Me.GroupBox39.Name = "GroupBox39"
        Me.GroupBox39.Size = New System.Drawing.Size(60, 87)
        Me.GroupBox39.TabIndex = 38
        Me.GroupBox39.TabStop = False
        Me.GroupBox39.Text = "構造体"
        '
        'Group上部構造評点精密
        '
        Me.Group上部構造評点精密.BackColor = System.Drawing.SystemColors.Control
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評1階Y判定)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評1階X判定)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評2階Y判定)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評2階X判定)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評3階Y判定)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評1階Y点)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評1階X点)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評2階Y点)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評2階X点)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評3階Y点)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評1階YQd)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評1階XQd)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評2階YQd)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評2階XQd)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評3階YQd)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評1階YFef)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評1階XFef)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評2階YFef)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評2階XFef)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評3階YFef)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評1階YFep)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評1階XFep)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評2階YFep)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評2階XFep)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評3階YFep)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評1階YFs)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評1階XFs)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評2階YFs)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評2階XFs)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評3階YFs)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評1階YQw)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評1階XQw)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評2階YQw)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評2階XQw)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評3階YQw)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評3階XQd)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評3階XFef)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評3階X点)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評3階XFep)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評3階X判定)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評3階XFs)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評3階XQw)
        Me.Group上部構造評点精密.Controls.Add(Me.Label88)
        Me.Group上部構造評点精密.Controls.Add(Me.Label89)
        Me.Group上部構造評点精密.Controls.Add(Me.Label100)
        Me.Group上部構造評点精密.Controls.Add(Me.Label101)
        Me.Group上部構造評点精密.Controls.Add(Me.Label102)
        Me.Group上部構造評点精密.Controls.Add(Me.Label103)
        Me.Group上部構造評点精密.Controls.Add(Me.Label104)
        Me.Group上部構造評点精密.Controls.Add(Me.Label109)
        Me.Group上部構造評点精密.Controls.Add(Me.Label110)
        Me.Group上部構造評点精密.Controls.Add(Me.Label111)
        Me.Group上部構造評点精密.Controls.Add(Me.Label115)
        Me.Group上部構造評点精密.Controls.Add(Me.Label116)
    End Sub


End Class
