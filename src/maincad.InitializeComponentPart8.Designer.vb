Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(maincad))
        Me.LineShape11.BorderColor = System.Drawing.Color.White
        Me.LineShape11.Name = "LineShape11"
        Me.LineShape11.X1 = 27
        Me.LineShape11.X2 = 33
        Me.LineShape11.Y1 = 31
        Me.LineShape11.Y2 = 42
        '
        'LineShape10
        '
        Me.LineShape10.BorderColor = System.Drawing.Color.White
        Me.LineShape10.Name = "LineShape10"
        Me.LineShape10.X1 = 21
        Me.LineShape10.X2 = 33
        Me.LineShape10.Y1 = 42
        Me.LineShape10.Y2 = 42
        '
        'LineShape9
        '
        Me.LineShape9.BorderColor = System.Drawing.Color.White
        Me.LineShape9.Name = "LineShape9"
        Me.LineShape9.X1 = 21
        Me.LineShape9.X2 = 27
        Me.LineShape9.Y1 = 42
        Me.LineShape9.Y2 = 31
        '
        'LineShape8
        '
        Me.LineShape8.BorderColor = System.Drawing.Color.White
        Me.LineShape8.Name = "LineShape8"
        Me.LineShape8.X1 = 21
        Me.LineShape8.X2 = 33
        Me.LineShape8.Y1 = 21
        Me.LineShape8.Y2 = 27
        '
        'LineShape7
        '
        Me.LineShape7.BorderColor = System.Drawing.Color.White
        Me.LineShape7.Name = "LineShape7"
        Me.LineShape7.X1 = 21
        Me.LineShape7.X2 = 33
        Me.LineShape7.Y1 = 21
        Me.LineShape7.Y2 = 15
        '
        'LineShape6
        '
        Me.LineShape6.BorderColor = System.Drawing.Color.White
        Me.LineShape6.Name = "LineShape6"
        Me.LineShape6.X1 = 33
        Me.LineShape6.X2 = 33
        Me.LineShape6.Y1 = 15
        Me.LineShape6.Y2 = 27
        '
        'LineShape5
        '
        Me.LineShape5.BorderColor = System.Drawing.Color.White
        Me.LineShape5.Name = "LineShape5"
        Me.LineShape5.X1 = 21
        Me.LineShape5.X2 = 33
        Me.LineShape5.Y1 = 13
        Me.LineShape5.Y2 = 7
        '
        'LineShape4
        '
        Me.LineShape4.BorderColor = System.Drawing.Color.White
        Me.LineShape4.Name = "LineShape4"
        Me.LineShape4.X1 = 21
        Me.LineShape4.X2 = 33
        Me.LineShape4.Y1 = 1
        Me.LineShape4.Y2 = 7
        '
        'LineShape3
        '
        Me.LineShape3.BorderColor = System.Drawing.Color.White
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = 21
        Me.LineShape3.X2 = 21
        Me.LineShape3.Y1 = 1
        Me.LineShape3.Y2 = 13
        '
        'Check偏心充足計算
        '
        Me.Check偏心充足計算.Location = New System.Drawing.Point(208, 37)
        Me.Check偏心充足計算.Name = "Check偏心充足計算"
        Me.Check偏心充足計算.Size = New System.Drawing.Size(132, 16)
        Me.Check偏心充足計算.TabIndex = 16
        Me.Check偏心充足計算.Text = "偏心充足に開口考慮"
        Me.ToolTip1.SetToolTip(Me.Check偏心充足計算, "偏心率・充足率計算に開口壁を考慮する")
        Me.Check偏心充足計算.UseVisualStyleBackColor = True
        '
        'Check接合
        '
        Me.Check接合.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Check接合.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check接合.BackColor = System.Drawing.SystemColors.Control
        Me.Check接合.ForeColor = System.Drawing.Color.Black
        Me.Check接合.Location = New System.Drawing.Point(4, 63)
        Me.Check接合.Name = "Check接合"
        Me.Check接合.Size = New System.Drawing.Size(60, 22)
        Me.Check接合.TabIndex = 19
        Me.Check接合.Text = "接合部"
        Me.Check接合.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Check接合, "接合部仕様で表示")
        Me.Check接合.UseVisualStyleBackColor = False
        '
        'Button外Copy
        '
        Me.Button外Copy.BackColor = System.Drawing.SystemColors.Control
        Me.Button外Copy.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button外Copy.Location = New System.Drawing.Point(552, 26)
        Me.Button外Copy.Name = "Button外Copy"
        Me.Button外Copy.Size = New System.Drawing.Size(27, 20)
        Me.Button外Copy.TabIndex = 31
        Me.Button外Copy.Tag = "1"
        Me.Button外Copy.Text = "C"
        Me.ToolTip1.SetToolTip(Me.Button外Copy, "内壁要素からコピー")
        Me.Button外Copy.UseVisualStyleBackColor = False
        '
        'Button内Copy
        '
        Me.Button内Copy.BackColor = System.Drawing.SystemColors.Control
        Me.Button内Copy.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button内Copy.Location = New System.Drawing.Point(552, 86)
        Me.Button内Copy.Name = "Button内Copy"
        Me.Button内Copy.Size = New System.Drawing.Size(27, 20)
        Me.Button内Copy.TabIndex = 32
        Me.Button内Copy.Tag = "1"
        Me.Button内Copy.Text = "C"
        Me.ToolTip1.SetToolTip(Me.Button内Copy, "外壁要素からコピー")
        Me.Button内Copy.UseVisualStyleBackColor = False
        '
        'Check概要接合部
        '
        Me.Check概要接合部.Location = New System.Drawing.Point(10, 33)
        Me.Check概要接合部.Name = "Check概要接合部"
        Me.Check概要接合部.Size = New System.Drawing.Size(84, 16)
        Me.Check概要接合部.TabIndex = 10
        Me.Check概要接合部.Text = "接合部仕様"
        Me.ToolTip1.SetToolTip(Me.Check概要接合部, "接合部仕様で表示" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "軸組図・接合金物一覧" & _
                "表等では、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "接合部仕様Ⅰの場合は、金物符号表示")
        Me.Check概要接合部.UseVisualStyleBackColor = True
        '
        'Check劣化切捨
        '
        Me.Check劣化切捨.AutoSize = True
        Me.Check劣化切捨.Location = New System.Drawing.Point(165, 0)
        Me.Check劣化切捨.Name = "Check劣化切捨"
        Me.Check劣化切捨.Size = New System.Drawing.Size(144, 16)
        Me.Check劣化切捨.TabIndex = 83
        Me.Check劣化切捨.Text = "小数点以下３位を切捨"
        Me.ToolTip1.SetToolTip(Me.Check劣化切捨, "耐震CheckⅢは切捨")
        Me.Check劣化切捨.UseVisualStyleBackColor = True
        '
        'Button胴縁計算
        '
        Me.Button胴縁計算.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button胴縁計算.Location = New System.Drawing.Point(16, 146)
        Me.Button胴縁計算.Name = "Button胴縁計算"
        Me.Button胴縁計算.Size = New System.Drawing.Size(160, 20)
        Me.Button胴縁計算.TabIndex = 56
        Me.Button胴縁計算.Tag = "4"
        Me.Button胴縁計算.Text = "計　算"
        Me.ToolTip1.SetToolTip(Me.Button胴縁計算, "修正耐力・修正剛性を計算")
        Me.Button胴縁計算.UseVisualStyleBackColor = True
        Me.Button胴縁計算.Visible = False
        '
        'Button胴縁仕様
        '
        Me.Button胴縁仕様.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button胴縁仕様.Location = New System.Drawing.Point(527, 138)
        Me.Button胴縁仕様.Name = "Button胴縁仕様"
        Me.Button胴縁仕様.Size = New System.Drawing.Size(70, 39)
        Me.Button胴縁仕様.TabIndex = 41
        Me.Button胴縁仕様.Tag = "4"
        Me.Button胴縁仕様.Text = "胴縁仕様"
        Me.ToolTip1.SetToolTip(Me.Button胴縁仕様, "胴縁仕様算定表示")
        Me.Button胴縁仕様.UseVisualStyleBackColor = True
        '
        'Button接合金物一覧
        '
        Me.Button接合金物一覧.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button接合金物一覧.Image = CType(resources.GetObject("Button接合金物一覧.Image"), System.Drawing.Image)
        Me.Button接合金物一覧.Location = New System.Drawing.Point(242, 677)
        Me.Button接合金物一覧.Name = "Button接合金物一覧"
        Me.Button接合金物一覧.Size = New System.Drawing.Size(55, 55)
        Me.Button接合金物一覧.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.Button接合金物一覧, "接合結果一覧作成")
        Me.Button接合金物一覧.UseVisualStyleBackColor = True
        Me.Button接合金物一覧.Visible = False
        '
        'Button基礎仕様変換
        '
        Me.Button基礎仕様変換.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button基礎仕様変換.Location = New System.Drawing.Point(10, 45)
        Me.Button基礎仕様変換.Name = "Button基礎仕様変換"
        Me.Button基礎仕様変換.Size = New System.Drawing.Size(150, 20)
        Me.Button基礎仕様変換.TabIndex = 52
        Me.Button基礎仕様変換.Text = "基礎仕様一括変換"
        Me.ToolTip1.SetToolTip(Me.Button基礎仕様変換, "全ての耐力壁の基礎仕様を、選択値に変更します" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "今まで選択されていた仕様と同じ仕様の壁だけを選択値に" & _
                "変更します" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "壁の基礎仕様を、変更しません" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "３種類から選択で" & _
                "きます")
        Me.Button基礎仕様変換.UseVisualStyleBackColor = False
        '
        'CheckＤＦ壁率比面積
        '
        Me.CheckＤＦ壁率比面積.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckＤＦ壁率比面積.Location = New System.Drawing.Point(510, 128)
        Me.CheckＤＦ壁率比面積.Name = "CheckＤＦ壁率比面積"
        Me.CheckＤＦ壁率比面積.Size = New System.Drawing.Size(261, 25)
        Me.CheckＤＦ壁率比面積.TabIndex = 80
        Me.CheckＤＦ壁率比面積.Text = "デフォルト1/4床面積で算定する"
        Me.CheckＤＦ壁率比面積.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.CheckＤＦ壁率比面積, "デフォルト1/4床面積か" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "変更した内訳壁率比用1/4床面積か" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "選択できます")
        Me.CheckＤＦ壁率比面積.UseVisualStyleBackColor = True
        '
        'ButtonＤＦ壁率比面積元
        '
        Me.ButtonＤＦ壁率比面積元.Location = New System.Drawing.Point(510, 161)
        Me.ButtonＤＦ壁率比面積元.Name = "ButtonＤＦ壁率比面積元"
        Me.ButtonＤＦ壁率比面積元.Size = New System.Drawing.Size(261, 25)
        Me.ButtonＤＦ壁率比面積元.TabIndex = 79
        Me.ButtonＤＦ壁率比面積元.Text = "デフォルト"
        Me.ToolTip1.SetToolTip(Me.ButtonＤＦ壁率比面積元, "1/4床面積算定された" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "デフォルト状態に戻します")
        Me.ButtonＤＦ壁率比面積元.UseVisualStyleBackColor = True
        Me.ButtonＤＦ壁率比面積元.Visible = False
        '
        'CheckＤＦ床面積
        '
        Me.CheckＤＦ床面積.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckＤＦ床面積.Location = New System.Drawing.Point(234, 342)
        Me.CheckＤＦ床面積.Name = "CheckＤＦ床面積"
        Me.CheckＤＦ床面積.Size = New System.Drawing.Size(369, 25)
        Me.CheckＤＦ床面積.TabIndex = 78
        Me.CheckＤＦ床面積.Text = "デフォルト床面積で算定する"
        Me.CheckＤＦ床面積.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.CheckＤＦ床面積, "デフォルトの床面積か" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "変更した内容の内訳床面積か" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "選択できます")
        Me.CheckＤＦ床面積.UseVisualStyleBackColor = True
        '
        'Button報告書記入
        '
        Me.Button報告書記入.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button報告書記入.Location = New System.Drawing.Point(447, 13)
        Me.Button報告書記入.Name = "Button報告書記入"
        Me.Button報告書記入.Size = New System.Drawing.Size(166, 70)
        Me.Button報告書記入.TabIndex = 4
        Me.Button報告書記入.Text = "報 告 書 記 入"
        Me.ToolTip1.SetToolTip(Me.Button報告書記入, "調査報告書に記入します")
        Me.Button報告書記入.UseVisualStyleBackColor = False
        '
        'Radio接合金物計算無
        '
        Me.Radio接合金物計算無.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接合金物計算無.Location = New System.Drawing.Point(6, 52)
        Me.Radio接合金物計算無.Name = "Radio接合金物計算無"
        Me.Radio接合金物計算無.Size = New System.Drawing.Size(84, 20)
        Me.Radio接合金物計算無.TabIndex = 9
        Me.Radio接合金物計算無.TabStop = True
        Me.Radio接合金物計算無.Text = "計算無"
        Me.Radio接合金物計算無.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio接合金物計算無, "通り芯・軸組図作成不可")
        Me.Radio接合金物計算無.UseVisualStyleBackColor = True
        '
        'Radio接合金物計算有
        '
        Me.Radio接合金物計算有.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接合金物計算有.Location = New System.Drawing.Point(6, 12)
        Me.Radio接合金物計算有.Name = "Radio接合金物計算有"
        Me.Radio接合金物計算有.Size = New System.Drawing.Size(84, 20)
        Me.Radio接合金物計算有.TabIndex = 8
        Me.Radio接合金物計算有.TabStop = True
        Me.Radio接合金物計算有.Text = "計算有"
        Me.Radio接合金物計算有.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio接合金物計算有, "通り芯・軸組図を作成し" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "接合金物計算可能")
        Me.Radio接合金物計算有.UseVisualStyleBackColor = True
        '
        'GroupBox43
        '
        Me.GroupBox43.BackColor = System.Drawing.Color.Teal
        Me.GroupBox43.Controls.Add(Me.Label剛性率低減Y)
        Me.GroupBox43.Controls.Add(Me.Text精密２階剛Ｙ)
        Me.GroupBox43.Controls.Add(Me.Text精密３階剛Ｙ)
        Me.GroupBox43.Controls.Add(Me.Label剛性率低減X)
        Me.GroupBox43.Controls.Add(Me.Text精密２階剛Ｘ)
        Me.GroupBox43.Controls.Add(Me.Text精密３階剛Ｘ)
        Me.GroupBox43.Controls.Add(Me.Label剛性率低減)
        Me.GroupBox43.Controls.Add(Me.Text精密１階高)
        Me.GroupBox43.Controls.Add(Me.Text精密２階高)
        Me.GroupBox43.Controls.Add(Me.Label358)
        Me.GroupBox43.Controls.Add(Me.Label359)
        Me.GroupBox43.Controls.Add(Me.Label360)
        Me.GroupBox43.Controls.Add(Me.Text精密３階高)
        Me.GroupBox43.ForeColor = System.Drawing.Color.White
        Me.GroupBox43.Location = New System.Drawing.Point(5, 151)
        Me.GroupBox43.Name = "GroupBox43"
        Me.GroupBox43.Size = New System.Drawing.Size(215, 84)
        Me.GroupBox43.TabIndex = 2
        Me.GroupBox43.TabStop = False
        Me.GroupBox43.Text = "建物高さ　ｍ"
        Me.ToolTip1.SetToolTip(Me.GroupBox43, "剛性率低減は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「１階非木造割増」を選択した場合、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "使用可能")
        '
        'Label剛性率低減Y
        '
        Me.Label剛性率低減Y.AutoSize = True
        Me.Label剛性率低減Y.BackColor = System.Drawing.Color.Teal
        Me.Label剛性率低減Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label剛性率低減Y.ForeColor = System.Drawing.Color.White
        Me.Label剛性率低減Y.Location = New System.Drawing.Point(175, 61)
        Me.Label剛性率低減Y.Name = "Label剛性率低減Y"
        Me.Label剛性率低減Y.Size = New System.Drawing.Size(17, 12)
        Me.Label剛性率低減Y.TabIndex = 26
        Me.Label剛性率低減Y.Text = "Ｙ"
        '
        'Text精密２階剛Ｙ
        '
        Me.Text精密２階剛Ｙ.Location = New System.Drawing.Point(167, 36)
        Me.Text精密２階剛Ｙ.Name = "Text精密２階剛Ｙ"
        Me.Text精密２階剛Ｙ.Size = New System.Drawing.Size(33, 19)
        Me.Text精密２階剛Ｙ.TabIndex = 24
        Me.Text精密２階剛Ｙ.Tag = "127"
        Me.Text精密２階剛Ｙ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text精密３階剛Ｙ
        '
        Me.Text精密３階剛Ｙ.Location = New System.Drawing.Point(167, 14)
        Me.Text精密３階剛Ｙ.Name = "Text精密３階剛Ｙ"
        Me.Text精密３階剛Ｙ.Size = New System.Drawing.Size(33, 19)
        Me.Text精密３階剛Ｙ.TabIndex = 23
        Me.Text精密３階剛Ｙ.Tag = "128"
        Me.Text精密３階剛Ｙ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label剛性率低減X
        '
        Me.Label剛性率低減X.AutoSize = True
        Me.Label剛性率低減X.BackColor = System.Drawing.Color.Teal
        Me.Label剛性率低減X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label剛性率低減X.ForeColor = System.Drawing.Color.White
        Me.Label剛性率低減X.Location = New System.Drawing.Point(135, 61)
        Me.Label剛性率低減X.Name = "Label剛性率低減X"
        Me.Label剛性率低減X.Size = New System.Drawing.Size(17, 12)
        Me.Label剛性率低減X.TabIndex = 22
        Me.Label剛性率低減X.Text = "Ｘ"
        '
        'Text精密２階剛Ｘ
        '
        Me.Text精密２階剛Ｘ.Location = New System.Drawing.Point(128, 36)
        Me.Text精密２階剛Ｘ.Name = "Text精密２階剛Ｘ"
        Me.Text精密２階剛Ｘ.Size = New System.Drawing.Size(33, 19)
        Me.Text精密２階剛Ｘ.TabIndex = 20
        Me.Text精密２階剛Ｘ.Tag = "125"
        Me.Text精密２階剛Ｘ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text精密３階剛Ｘ
        '
        Me.Text精密３階剛Ｘ.Location = New System.Drawing.Point(128, 14)
        Me.Text精密３階剛Ｘ.Name = "Text精密３階剛Ｘ"
        Me.Text精密３階剛Ｘ.Size = New System.Drawing.Size(33, 19)
        Me.Text精密３階剛Ｘ.TabIndex = 19
        Me.Text精密３階剛Ｘ.Tag = "126"
        Me.Text精密３階剛Ｘ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label剛性率低減
        '
        Me.Label剛性率低減.AutoSize = True
        Me.Label剛性率低減.BackColor = System.Drawing.Color.Teal
        Me.Label剛性率低減.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label剛性率低減.ForeColor = System.Drawing.Color.White
        Me.Label剛性率低減.Location = New System.Drawing.Point(133, 1)
        Me.Label剛性率低減.Name = "Label剛性率低減"
        Me.Label剛性率低減.Size = New System.Drawing.Size(65, 12)
        Me.Label剛性率低減.TabIndex = 18
        Me.Label剛性率低減.Text = "剛性率低減"
        '
        'Text精密１階高
        '
        Me.Text精密１階高.Location = New System.Drawing.Point(50, 58)
        Me.Text精密１階高.Name = "Text精密１階高"
        Me.Text精密１階高.Size = New System.Drawing.Size(43, 19)
        Me.Text精密１階高.TabIndex = 17
        Me.Text精密１階高.Tag = "122"
        Me.Text精密１階高.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text精密２階高
        '
        Me.Text精密２階高.Location = New System.Drawing.Point(50, 36)
        Me.Text精密２階高.Name = "Text精密２階高"
        Me.Text精密２階高.Size = New System.Drawing.Size(43, 19)
        Me.Text精密２階高.TabIndex = 16
        Me.Text精密２階高.Tag = "123"
        Me.Text精密２階高.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label358
        '
        Me.Label358.AutoSize = True
        Me.Label358.BackColor = System.Drawing.Color.Teal
        Me.Label358.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label358.ForeColor = System.Drawing.Color.White
        Me.Label358.Location = New System.Drawing.Point(10, 61)
        Me.Label358.Name = "Label358"
        Me.Label358.Size = New System.Drawing.Size(29, 12)
        Me.Label358.TabIndex = 15
        Me.Label358.Text = "１階"
        '
        'Label359
        '
        Me.Label359.AutoSize = True
        Me.Label359.BackColor = System.Drawing.Color.Teal
        Me.Label359.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label359.ForeColor = System.Drawing.Color.White
        Me.Label359.Location = New System.Drawing.Point(10, 39)
        Me.Label359.Name = "Label359"
        Me.Label359.Size = New System.Drawing.Size(29, 12)
        Me.Label359.TabIndex = 14
        Me.Label359.Text = "２階"
        '
        'Label360
        '
        Me.Label360.AutoSize = True
        Me.Label360.BackColor = System.Drawing.Color.Teal
        Me.Label360.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label360.ForeColor = System.Drawing.Color.White
        Me.Label360.Location = New System.Drawing.Point(10, 17)
        Me.Label360.Name = "Label360"
        Me.Label360.Size = New System.Drawing.Size(29, 12)
        Me.Label360.TabIndex = 13
        Me.Label360.Text = "３階"
        '
        'Text精密３階高
        '
        Me.Text精密３階高.Location = New System.Drawing.Point(50, 14)
        Me.Text精密３階高.Name = "Text精密３階高"
        Me.Text精密３階高.Size = New System.Drawing.Size(43, 19)
        Me.Text精密３階高.TabIndex = 5
        Me.Text精密３階高.Tag = "124"
        Me.Text精密３階高.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button筋かい耐力計算
        '
        Me.Button筋かい耐力計算.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button筋かい耐力計算.Location = New System.Drawing.Point(58, 94)
        Me.Button筋かい耐力計算.Name = "Button筋かい耐力計算"
        Me.Button筋かい耐力計算.Size = New System.Drawing.Size(351, 23)
        Me.Button筋かい耐力計算.TabIndex = 49
        Me.Button筋かい耐力計算.Tag = "1"
        Me.Button筋かい耐力計算.Text = "軸組要素の筋かいだけを特記　×低減率"
        Me.ToolTip1.SetToolTip(Me.Button筋かい耐力計算, "軸組要素の筋かいだけを特記し、低減率を乗算" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "合計には加算しない" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "壁の内法高と柱間隔比が3.5を超える" & _
                "場合、筋かい低減に使用")
        Me.Button筋かい耐力計算.UseVisualStyleBackColor = True
        '
        'Radio精密開口有
        '
        Me.Radio精密開口有.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio精密開口有.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio精密開口有.Location = New System.Drawing.Point(2, 36)
        Me.Radio精密開口有.Name = "Radio精密開口有"
        Me.Radio精密開口有.Size = New System.Drawing.Size(47, 22)
        Me.Radio精密開口有.TabIndex = 3
        Me.Radio精密開口有.TabStop = True
        Me.Radio精密開口有.Tag = "2"
        Me.Radio精密開口有.Text = "有"
        Me.Radio精密開口有.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio精密開口有, "開口有")
        Me.Radio精密開口有.UseVisualStyleBackColor = True
        '
        'Radio精密開口無
        '
        Me.Radio精密開口無.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio精密開口無.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio精密開口無.Location = New System.Drawing.Point(2, 14)
        Me.Radio精密開口無.Name = "Radio精密開口無"
        Me.Radio精密開口無.Size = New System.Drawing.Size(47, 22)
        Me.Radio精密開口無.TabIndex = 2
        Me.Radio精密開口無.TabStop = True
        Me.Radio精密開口無.Tag = "1"
        Me.Radio精密開口無.Text = "無"
        Me.Radio精密開口無.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio精密開口無, "開口無")
        Me.Radio精密開口無.UseVisualStyleBackColor = True
        '
        'Radio精密開口掃出
        '
        Me.Radio精密開口掃出.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio精密開口掃出.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio精密開口掃出.Location = New System.Drawing.Point(2, 35)
        Me.Radio精密開口掃出.Name = "Radio精密開口掃出"
        Me.Radio精密開口掃出.Size = New System.Drawing.Size(47, 22)
        Me.Radio精密開口掃出.TabIndex = 4
        Me.Radio精密開口掃出.TabStop = True
        Me.Radio精密開口掃出.Tag = "2"
        Me.Radio精密開口掃出.Text = "掃出"
        Me.Radio精密開口掃出.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio精密開口掃出, "掃出開口")
        Me.Radio精密開口掃出.UseVisualStyleBackColor = True
        '
        'Radio精密開口窓
        '
        Me.Radio精密開口窓.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio精密開口窓.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio精密開口窓.Location = New System.Drawing.Point(2, 14)
        Me.Radio精密開口窓.Name = "Radio精密開口窓"
        Me.Radio精密開口窓.Size = New System.Drawing.Size(47, 22)
        Me.Radio精密開口窓.TabIndex = 2
        Me.Radio精密開口窓.TabStop = True
        Me.Radio精密開口窓.Tag = "1"
        Me.Radio精密開口窓.Text = "窓"
        Me.Radio精密開口窓.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio精密開口窓, "窓型開口")
        Me.Radio精密開口窓.UseVisualStyleBackColor = True
        '
        'Radio精密接合4
        '
        Me.Radio精密接合4.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio精密接合4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio精密接合4.Location = New System.Drawing.Point(27, 35)
        Me.Radio精密接合4.Name = "Radio精密接合4"
        Me.Radio精密接合4.Size = New System.Drawing.Size(26, 22)
        Me.Radio精密接合4.TabIndex = 5
        Me.Radio精密接合4.TabStop = True
        Me.Radio精密接合4.Tag = "4"
        Me.Radio精密接合4.Text = "Ⅳ"
        Me.Radio精密接合4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio精密接合4, "ほぞ差し、釘打ち、かすがい等")
        Me.Radio精密接合4.UseVisualStyleBackColor = True
        '
        'Radio精密接合3
        '
        Me.Radio精密接合3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio精密接合3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio精密接合3.Location = New System.Drawing.Point(2, 35)
        Me.Radio精密接合3.Name = "Radio精密接合3"
        Me.Radio精密接合3.Size = New System.Drawing.Size(26, 22)
        Me.Radio精密接合3.TabIndex = 4
        Me.Radio精密接合3.TabStop = True
        Me.Radio精密接合3.Tag = "3"
        Me.Radio精密接合3.Text = "Ⅲ"
        Me.Radio精密接合3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio精密接合3, "ほぞ差し、釘打ち、かすがい等" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（構面の両端が、通し柱の場合）")
        Me.Radio精密接合3.UseVisualStyleBackColor = True
        '
        'Radio精密接合2
        '
        Me.Radio精密接合2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio精密接合2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio精密接合2.Location = New System.Drawing.Point(27, 14)
        Me.Radio精密接合2.Name = "Radio精密接合2"
        Me.Radio精密接合2.Size = New System.Drawing.Size(26, 22)
        Me.Radio精密接合2.TabIndex = 3
        Me.Radio精密接合2.TabStop = True
        Me.Radio精密接合2.Tag = "2"
        Me.Radio精密接合2.Text = "Ⅱ"
        Me.Radio精密接合2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio精密接合2, "羽子板ﾎﾞﾙﾄ、山形ﾌﾟﾚｰﾄVP" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "かど金物CP-T、CP-L、込み栓")
        Me.Radio精密接合2.UseVisualStyleBackColor = True
        '
        'Radio精密接合1
        '
        Me.Radio精密接合1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio精密接合1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio精密接合1.Location = New System.Drawing.Point(2, 14)
        Me.Radio精密接合1.Name = "Radio精密接合1"
        Me.Radio精密接合1.Size = New System.Drawing.Size(26, 22)
        Me.Radio精密接合1.TabIndex = 2
        Me.Radio精密接合1.TabStop = True
        Me.Radio精密接合1.Tag = "1"
        Me.Radio精密接合1.Text = "Ⅰ"
        Me.Radio精密接合1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio精密接合1, "平12建告1460号に適合する仕様")
        Me.Radio精密接合1.UseVisualStyleBackColor = True
        '
        'Radio精密基礎3
        '
        Me.Radio精密基礎3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio精密基礎3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio精密基礎3.Location = New System.Drawing.Point(2, 35)
        Me.Radio精密基礎3.Name = "Radio精密基礎3"
        Me.Radio精密基礎3.Size = New System.Drawing.Size(26, 22)
        Me.Radio精密基礎3.TabIndex = 4
        Me.Radio精密基礎3.TabStop = True
        Me.Radio精密基礎3.Tag = "3"
        Me.Radio精密基礎3.Text = "Ⅲ"
        Me.Radio精密基礎3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio精密基礎3, "その他の基礎")
        Me.Radio精密基礎3.UseVisualStyleBackColor = True
        '
        'Radio精密基礎2
        '
        Me.Radio精密基礎2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio精密基礎2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio精密基礎2.Location = New System.Drawing.Point(27, 14)
        Me.Radio精密基礎2.Name = "Radio精密基礎2"
        Me.Radio精密基礎2.Size = New System.Drawing.Size(26, 22)
        Me.Radio精密基礎2.TabIndex = 3
        Me.Radio精密基礎2.TabStop = True
        Me.Radio精密基礎2.Tag = "2"
        Me.Radio精密基礎2.Text = "Ⅱ"
        Me.Radio精密基礎2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio精密基礎2, "ひび割れがある鉄筋コンクリートの布基礎またはべた基礎" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "無筋コンクリートの布基礎" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "柱脚に足固めを設けた玉石基礎")
        Me.Radio精密基礎2.UseVisualStyleBackColor = True
        '
        'Radio精密基礎1
        '
        Me.Radio精密基礎1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio精密基礎1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio精密基礎1.Location = New System.Drawing.Point(2, 14)
        Me.Radio精密基礎1.Name = "Radio精密基礎1"
        Me.Radio精密基礎1.Size = New System.Drawing.Size(26, 22)
        Me.Radio精密基礎1.TabIndex = 2
        Me.Radio精密基礎1.TabStop = True
        Me.Radio精密基礎1.Tag = "1"
        Me.Radio精密基礎1.Text = "Ⅰ"
        Me.Radio精密基礎1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio精密基礎1, "健全な鉄筋コンクリートの布基礎またはべた基礎")
        Me.Radio精密基礎1.UseVisualStyleBackColor = True
        '
        'Radio精密劣化3
        '
        Me.Radio精密劣化3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio精密劣化3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio精密劣化3.Location = New System.Drawing.Point(2, 35)
        Me.Radio精密劣化3.Name = "Radio精密劣化3"
        Me.Radio精密劣化3.Size = New System.Drawing.Size(26, 22)
        Me.Radio精密劣化3.TabIndex = 4
        Me.Radio精密劣化3.TabStop = True
        Me.Radio精密劣化3.Tag = "3"
        Me.Radio精密劣化3.Text = "Ⅲ"
        Me.Radio精密劣化3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio精密劣化3, "著しい劣化が認められる")
        Me.Radio精密劣化3.UseVisualStyleBackColor = True
        '
        'Radio精密劣化2
        '
        Me.Radio精密劣化2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio精密劣化2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio精密劣化2.Location = New System.Drawing.Point(27, 14)
        Me.Radio精密劣化2.Name = "Radio精密劣化2"
        Me.Radio精密劣化2.Size = New System.Drawing.Size(26, 22)
        Me.Radio精密劣化2.TabIndex = 3
        Me.Radio精密劣化2.TabStop = True
        Me.Radio精密劣化2.Tag = "2"
        Me.Radio精密劣化2.Text = "Ⅱ"
        Me.Radio精密劣化2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio精密劣化2, "部分的な劣化が認められる")
        Me.Radio精密劣化2.UseVisualStyleBackColor = True
        '
        'Radio精密劣化1
        '
        Me.Radio精密劣化1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio精密劣化1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio精密劣化1.Location = New System.Drawing.Point(2, 14)
        Me.Radio精密劣化1.Name = "Radio精密劣化1"
        Me.Radio精密劣化1.Size = New System.Drawing.Size(26, 22)
        Me.Radio精密劣化1.TabIndex = 2
        Me.Radio精密劣化1.TabStop = True
        Me.Radio精密劣化1.Tag = "1"
        Me.Radio精密劣化1.Text = "Ⅰ"
        Me.Radio精密劣化1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio精密劣化1, "劣化が認められない")
        Me.Radio精密劣化1.UseVisualStyleBackColor = True
        '
        'Radio壁複仕様A
        '
        Me.Radio壁複仕様A.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様A.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様A.Image = CType(resources.GetObject("Radio壁複仕様A.Image"), System.Drawing.Image)
        Me.Radio壁複仕様A.Location = New System.Drawing.Point(6, 105)
        Me.Radio壁複仕様A.Name = "Radio壁複仕様A"
        Me.Radio壁複仕様A.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様A.TabIndex = 57
        Me.Radio壁複仕様A.TabStop = True
        Me.Radio壁複仕様A.Tag = "21"
        Me.Radio壁複仕様A.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様B
        '
        Me.Radio壁複仕様B.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様B.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様B.Image = CType(resources.GetObject("Radio壁複仕様B.Image"), System.Drawing.Image)
        Me.Radio壁複仕様B.Location = New System.Drawing.Point(29, 105)
        Me.Radio壁複仕様B.Name = "Radio壁複仕様B"
        Me.Radio壁複仕様B.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様B.TabIndex = 58
        Me.Radio壁複仕様B.TabStop = True
        Me.Radio壁複仕様B.Tag = "22"
        Me.Radio壁複仕様B.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様C
        '
        Me.Radio壁複仕様C.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様C.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様C.Image = CType(resources.GetObject("Radio壁複仕様C.Image"), System.Drawing.Image)
        Me.Radio壁複仕様C.Location = New System.Drawing.Point(52, 105)
        Me.Radio壁複仕様C.Name = "Radio壁複仕様C"
        Me.Radio壁複仕様C.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様C.TabIndex = 59
        Me.Radio壁複仕様C.TabStop = True
        Me.Radio壁複仕様C.Tag = "23"
        Me.Radio壁複仕様C.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様D
        '
        Me.Radio壁複仕様D.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様D.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様D.Image = CType(resources.GetObject("Radio壁複仕様D.Image"), System.Drawing.Image)
        Me.Radio壁複仕様D.Location = New System.Drawing.Point(75, 105)
        Me.Radio壁複仕様D.Name = "Radio壁複仕様D"
        Me.Radio壁複仕様D.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様D.TabIndex = 60
        Me.Radio壁複仕様D.TabStop = True
        Me.Radio壁複仕様D.Tag = "24"
        Me.Radio壁複仕様D.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様E
        '
        Me.Radio壁複仕様E.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様E.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様E.Image = CType(resources.GetObject("Radio壁複仕様E.Image"), System.Drawing.Image)
        Me.Radio壁複仕様E.Location = New System.Drawing.Point(98, 105)
        Me.Radio壁複仕様E.Name = "Radio壁複仕様E"
        Me.Radio壁複仕様E.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様E.TabIndex = 61
        Me.Radio壁複仕様E.TabStop = True
        Me.Radio壁複仕様E.Tag = "25"
        Me.Radio壁複仕様E.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様F
        '
        Me.Radio壁複仕様F.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様F.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様F.Image = CType(resources.GetObject("Radio壁複仕様F.Image"), System.Drawing.Image)
        Me.Radio壁複仕様F.Location = New System.Drawing.Point(6, 128)
        Me.Radio壁複仕様F.Name = "Radio壁複仕様F"
        Me.Radio壁複仕様F.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様F.TabIndex = 62
        Me.Radio壁複仕様F.TabStop = True
        Me.Radio壁複仕様F.Tag = "26"
        Me.Radio壁複仕様F.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様G
        '
        Me.Radio壁複仕様G.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様G.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様G.Image = CType(resources.GetObject("Radio壁複仕様G.Image"), System.Drawing.Image)
        Me.Radio壁複仕様G.Location = New System.Drawing.Point(29, 128)
        Me.Radio壁複仕様G.Name = "Radio壁複仕様G"
        Me.Radio壁複仕様G.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様G.TabIndex = 63
        Me.Radio壁複仕様G.TabStop = True
        Me.Radio壁複仕様G.Tag = "27"
        Me.Radio壁複仕様G.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様H
        '
        Me.Radio壁複仕様H.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様H.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様H.Image = CType(resources.GetObject("Radio壁複仕様H.Image"), System.Drawing.Image)
        Me.Radio壁複仕様H.Location = New System.Drawing.Point(52, 128)
        Me.Radio壁複仕様H.Name = "Radio壁複仕様H"
        Me.Radio壁複仕様H.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様H.TabIndex = 64
        Me.Radio壁複仕様H.TabStop = True
        Me.Radio壁複仕様H.Tag = "28"
        Me.Radio壁複仕様H.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様I
        '
        Me.Radio壁複仕様I.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様I.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様I.Image = CType(resources.GetObject("Radio壁複仕様I.Image"), System.Drawing.Image)
        Me.Radio壁複仕様I.Location = New System.Drawing.Point(75, 128)
        Me.Radio壁複仕様I.Name = "Radio壁複仕様I"
        Me.Radio壁複仕様I.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様I.TabIndex = 65
        Me.Radio壁複仕様I.TabStop = True
        Me.Radio壁複仕様I.Tag = "29"
        Me.Radio壁複仕様I.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様J
        '
        Me.Radio壁複仕様J.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様J.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様J.Image = CType(resources.GetObject("Radio壁複仕様J.Image"), System.Drawing.Image)
        Me.Radio壁複仕様J.Location = New System.Drawing.Point(98, 128)
        Me.Radio壁複仕様J.Name = "Radio壁複仕様J"
        Me.Radio壁複仕様J.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様J.TabIndex = 66
        Me.Radio壁複仕様J.TabStop = True
        Me.Radio壁複仕様J.Tag = "30"
        Me.Radio壁複仕様J.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様K
        '
        Me.Radio壁複仕様K.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様K.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様K.Image = CType(resources.GetObject("Radio壁複仕様K.Image"), System.Drawing.Image)
        Me.Radio壁複仕様K.Location = New System.Drawing.Point(6, 151)
        Me.Radio壁複仕様K.Name = "Radio壁複仕様K"
        Me.Radio壁複仕様K.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様K.TabIndex = 67
        Me.Radio壁複仕様K.TabStop = True
        Me.Radio壁複仕様K.Tag = "31"
        Me.Radio壁複仕様K.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様L
        '
        Me.Radio壁複仕様L.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様L.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様L.Image = CType(resources.GetObject("Radio壁複仕様L.Image"), System.Drawing.Image)
        Me.Radio壁複仕様L.Location = New System.Drawing.Point(29, 151)
        Me.Radio壁複仕様L.Name = "Radio壁複仕様L"
        Me.Radio壁複仕様L.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様L.TabIndex = 68
        Me.Radio壁複仕様L.TabStop = True
        Me.Radio壁複仕様L.Tag = "32"
        Me.Radio壁複仕様L.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様M
        '
        Me.Radio壁複仕様M.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様M.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様M.Image = CType(resources.GetObject("Radio壁複仕様M.Image"), System.Drawing.Image)
        Me.Radio壁複仕様M.Location = New System.Drawing.Point(52, 151)
        Me.Radio壁複仕様M.Name = "Radio壁複仕様M"
        Me.Radio壁複仕様M.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様M.TabIndex = 69
        Me.Radio壁複仕様M.TabStop = True
        Me.Radio壁複仕様M.Tag = "33"
        Me.Radio壁複仕様M.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様N
        '
        Me.Radio壁複仕様N.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様N.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様N.Image = CType(resources.GetObject("Radio壁複仕様N.Image"), System.Drawing.Image)
        Me.Radio壁複仕様N.Location = New System.Drawing.Point(75, 151)
        Me.Radio壁複仕様N.Name = "Radio壁複仕様N"
        Me.Radio壁複仕様N.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様N.TabIndex = 70
        Me.Radio壁複仕様N.TabStop = True
        Me.Radio壁複仕様N.Tag = "34"
        Me.Radio壁複仕様N.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様O
        '
        Me.Radio壁複仕様O.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様O.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様O.Image = CType(resources.GetObject("Radio壁複仕様O.Image"), System.Drawing.Image)
        Me.Radio壁複仕様O.Location = New System.Drawing.Point(98, 151)
        Me.Radio壁複仕様O.Name = "Radio壁複仕様O"
        Me.Radio壁複仕様O.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様O.TabIndex = 71
        Me.Radio壁複仕様O.TabStop = True
        Me.Radio壁複仕様O.Tag = "35"
        Me.Radio壁複仕様O.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様P
        '
        Me.Radio壁複仕様P.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様P.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様P.Image = CType(resources.GetObject("Radio壁複仕様P.Image"), System.Drawing.Image)
        Me.Radio壁複仕様P.Location = New System.Drawing.Point(6, 174)
        Me.Radio壁複仕様P.Name = "Radio壁複仕様P"
        Me.Radio壁複仕様P.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様P.TabIndex = 72
        Me.Radio壁複仕様P.TabStop = True
        Me.Radio壁複仕様P.Tag = "36"
        Me.Radio壁複仕様P.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様Q
        '
        Me.Radio壁複仕様Q.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様Q.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様Q.Image = CType(resources.GetObject("Radio壁複仕様Q.Image"), System.Drawing.Image)
        Me.Radio壁複仕様Q.Location = New System.Drawing.Point(29, 174)
        Me.Radio壁複仕様Q.Name = "Radio壁複仕様Q"
        Me.Radio壁複仕様Q.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様Q.TabIndex = 73
        Me.Radio壁複仕様Q.TabStop = True
        Me.Radio壁複仕様Q.Tag = "37"
        Me.Radio壁複仕様Q.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様R
        '
        Me.Radio壁複仕様R.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様R.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様R.Image = CType(resources.GetObject("Radio壁複仕様R.Image"), System.Drawing.Image)
        Me.Radio壁複仕様R.Location = New System.Drawing.Point(52, 174)
        Me.Radio壁複仕様R.Name = "Radio壁複仕様R"
        Me.Radio壁複仕様R.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様R.TabIndex = 74
        Me.Radio壁複仕様R.TabStop = True
        Me.Radio壁複仕様R.Tag = "38"
        Me.Radio壁複仕様R.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様S
        '
        Me.Radio壁複仕様S.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様S.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様S.Image = CType(resources.GetObject("Radio壁複仕様S.Image"), System.Drawing.Image)
        Me.Radio壁複仕様S.Location = New System.Drawing.Point(75, 174)
        Me.Radio壁複仕様S.Name = "Radio壁複仕様S"
        Me.Radio壁複仕様S.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様S.TabIndex = 75
        Me.Radio壁複仕様S.TabStop = True
        Me.Radio壁複仕様S.Tag = "39"
        Me.Radio壁複仕様S.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様T
        '
        Me.Radio壁複仕様T.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様T.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様T.Image = CType(resources.GetObject("Radio壁複仕様T.Image"), System.Drawing.Image)
        Me.Radio壁複仕様T.Location = New System.Drawing.Point(98, 174)
        Me.Radio壁複仕様T.Name = "Radio壁複仕様T"
        Me.Radio壁複仕様T.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様T.TabIndex = 76
        Me.Radio壁複仕様T.TabStop = True
        Me.Radio壁複仕様T.Tag = "40"
        Me.Radio壁複仕様T.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様01
        '
        Me.Radio壁複仕様01.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様01.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様01.Image = CType(resources.GetObject("Radio壁複仕様01.Image"), System.Drawing.Image)
        Me.Radio壁複仕様01.Location = New System.Drawing.Point(6, 13)
        Me.Radio壁複仕様01.Name = "Radio壁複仕様01"
        Me.Radio壁複仕様01.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様01.TabIndex = 77
        Me.Radio壁複仕様01.TabStop = True
        Me.Radio壁複仕様01.Tag = "1"
        Me.Radio壁複仕様01.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様02
        '
        Me.Radio壁複仕様02.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様02.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様02.Image = CType(resources.GetObject("Radio壁複仕様02.Image"), System.Drawing.Image)
        Me.Radio壁複仕様02.Location = New System.Drawing.Point(29, 13)
        Me.Radio壁複仕様02.Name = "Radio壁複仕様02"
        Me.Radio壁複仕様02.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様02.TabIndex = 78
        Me.Radio壁複仕様02.TabStop = True
        Me.Radio壁複仕様02.Tag = "2"
        Me.Radio壁複仕様02.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様03
        '
        Me.Radio壁複仕様03.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様03.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様03.Image = CType(resources.GetObject("Radio壁複仕様03.Image"), System.Drawing.Image)
        Me.Radio壁複仕様03.Location = New System.Drawing.Point(52, 13)
        Me.Radio壁複仕様03.Name = "Radio壁複仕様03"
        Me.Radio壁複仕様03.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様03.TabIndex = 79
        Me.Radio壁複仕様03.TabStop = True
        Me.Radio壁複仕様03.Tag = "3"
        Me.Radio壁複仕様03.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様04
        '
        Me.Radio壁複仕様04.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様04.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様04.Image = CType(resources.GetObject("Radio壁複仕様04.Image"), System.Drawing.Image)
        Me.Radio壁複仕様04.Location = New System.Drawing.Point(75, 13)
        Me.Radio壁複仕様04.Name = "Radio壁複仕様04"
        Me.Radio壁複仕様04.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様04.TabIndex = 80
        Me.Radio壁複仕様04.TabStop = True
        Me.Radio壁複仕様04.Tag = "4"
        Me.Radio壁複仕様04.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様05
        '
        Me.Radio壁複仕様05.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様05.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様05.Image = CType(resources.GetObject("Radio壁複仕様05.Image"), System.Drawing.Image)
        Me.Radio壁複仕様05.Location = New System.Drawing.Point(98, 13)
        Me.Radio壁複仕様05.Name = "Radio壁複仕様05"
        Me.Radio壁複仕様05.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様05.TabIndex = 81
        Me.Radio壁複仕様05.TabStop = True
        Me.Radio壁複仕様05.Tag = "5"
        Me.Radio壁複仕様05.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様06
        '
        Me.Radio壁複仕様06.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様06.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様06.Image = CType(resources.GetObject("Radio壁複仕様06.Image"), System.Drawing.Image)
        Me.Radio壁複仕様06.Location = New System.Drawing.Point(6, 36)
        Me.Radio壁複仕様06.Name = "Radio壁複仕様06"
        Me.Radio壁複仕様06.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様06.TabIndex = 82
        Me.Radio壁複仕様06.TabStop = True
        Me.Radio壁複仕様06.Tag = "6"
        Me.Radio壁複仕様06.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様07
        '
        Me.Radio壁複仕様07.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様07.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様07.Image = CType(resources.GetObject("Radio壁複仕様07.Image"), System.Drawing.Image)
        Me.Radio壁複仕様07.Location = New System.Drawing.Point(29, 36)
        Me.Radio壁複仕様07.Name = "Radio壁複仕様07"
        Me.Radio壁複仕様07.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様07.TabIndex = 83
        Me.Radio壁複仕様07.TabStop = True
        Me.Radio壁複仕様07.Tag = "7"
        Me.Radio壁複仕様07.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様08
        '
        Me.Radio壁複仕様08.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様08.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様08.Image = CType(resources.GetObject("Radio壁複仕様08.Image"), System.Drawing.Image)
        Me.Radio壁複仕様08.Location = New System.Drawing.Point(52, 36)
        Me.Radio壁複仕様08.Name = "Radio壁複仕様08"
        Me.Radio壁複仕様08.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様08.TabIndex = 84
        Me.Radio壁複仕様08.TabStop = True
        Me.Radio壁複仕様08.Tag = "8"
        Me.Radio壁複仕様08.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様09
        '
        Me.Radio壁複仕様09.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様09.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様09.Image = CType(resources.GetObject("Radio壁複仕様09.Image"), System.Drawing.Image)
        Me.Radio壁複仕様09.Location = New System.Drawing.Point(75, 36)
        Me.Radio壁複仕様09.Name = "Radio壁複仕様09"
        Me.Radio壁複仕様09.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様09.TabIndex = 85
        Me.Radio壁複仕様09.TabStop = True
        Me.Radio壁複仕様09.Tag = "9"
        Me.Radio壁複仕様09.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様10
        '
        Me.Radio壁複仕様10.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様10.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様10.Image = CType(resources.GetObject("Radio壁複仕様10.Image"), System.Drawing.Image)
        Me.Radio壁複仕様10.Location = New System.Drawing.Point(98, 36)
        Me.Radio壁複仕様10.Name = "Radio壁複仕様10"
        Me.Radio壁複仕様10.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁複仕様10.TabIndex = 86
        Me.Radio壁複仕様10.TabStop = True
        Me.Radio壁複仕様10.Tag = "10"
        Me.Radio壁複仕様10.UseVisualStyleBackColor = False
        '
        'Radio壁複仕様11
        '
        Me.Radio壁複仕様11.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁複仕様11.BackColor = System.Drawing.Color.Lime
        Me.Radio壁複仕様11.Image = CType(resources.GetObject("Radio壁複仕様11.Image"), System.Drawing.Image)
    End Sub

End Class
