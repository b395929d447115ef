Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart22()
        Me.Text壁仕変３３.Tag = "160"
        Me.Text壁仕変２３.Location = New System.Drawing.Point(538, 46)
        Me.Text壁仕変２３.Name = "Text壁仕変２３"
        Me.Text壁仕変２３.Size = New System.Drawing.Size(59, 19)
        Me.Text壁仕変２３.TabIndex = 31
        Me.Text壁仕変２３.Tag = "157"
        Me.Text壁仕変１３.Location = New System.Drawing.Point(538, 21)
        Me.Text壁仕変１３.Name = "Text壁仕変１３"
        Me.Text壁仕変１３.Size = New System.Drawing.Size(59, 19)
        Me.Text壁仕変１３.TabIndex = 30
        Me.Text壁仕変１３.Tag = "153"
        Me.Label260.AutoSize = True
        Me.Label260.BackColor = System.Drawing.Color.Teal
        Me.Label260.ForeColor = System.Drawing.Color.White
        Me.Label260.Location = New System.Drawing.Point(415, 6)
        Me.Label260.Name = "Label260"
        Me.Label260.Size = New System.Drawing.Size(53, 12)
        Me.Label260.TabIndex = 29
        Me.Label260.Text = "基準耐力"
        Me.Text壁仕変３１.Location = New System.Drawing.Point(412, 71)
        Me.Text壁仕変３１.Name = "Text壁仕変３１"
        Me.Text壁仕変３１.Size = New System.Drawing.Size(59, 19)
        Me.Text壁仕変３１.TabIndex = 28
        Me.Text壁仕変３１.Tag = "159"
        Me.Text壁仕変２１.Location = New System.Drawing.Point(412, 46)
        Me.Text壁仕変２１.Name = "Text壁仕変２１"
        Me.Text壁仕変２１.Size = New System.Drawing.Size(59, 19)
        Me.Text壁仕変２１.TabIndex = 27
        Me.Text壁仕変２１.Tag = "155"
        Me.Text壁仕変１１.Location = New System.Drawing.Point(412, 21)
        Me.Text壁仕変１１.Name = "Text壁仕変１１"
        Me.Text壁仕変１１.Size = New System.Drawing.Size(59, 19)
        Me.Text壁仕変１１.TabIndex = 26
        Me.Text壁仕変１１.Tag = "152"
        Me.GroupBox40.BackColor = System.Drawing.Color.Teal
        Me.GroupBox40.Controls.Add(Me.Radio壁仕変筋902)
        Me.GroupBox40.Controls.Add(Me.Radio壁仕変筋452)
        Me.GroupBox40.Controls.Add(Me.Radio壁仕変筋302)
        Me.GroupBox40.Controls.Add(Me.Radio壁仕変筋90)
        Me.GroupBox40.Controls.Add(Me.Radio壁仕変筋45)
        Me.GroupBox40.Controls.Add(Me.Radio壁仕変筋30)
        Me.GroupBox40.Controls.Add(Me.Radio壁仕変筋なし)
        Me.GroupBox40.ForeColor = System.Drawing.Color.White
        Me.GroupBox40.Location = New System.Drawing.Point(94, 124)
        Me.GroupBox40.Name = "GroupBox40"
        Me.GroupBox40.Size = New System.Drawing.Size(252, 53)
        Me.GroupBox40.TabIndex = 25
        Me.GroupBox40.TabStop = False
        Me.GroupBox40.Text = "筋かい"
        Me.Radio壁仕変筋902.AutoSize = True
        Me.Radio壁仕変筋902.BackColor = System.Drawing.Color.Teal
        Me.Radio壁仕変筋902.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio壁仕変筋902.Location = New System.Drawing.Point(194, 33)
        Me.Radio壁仕変筋902.Name = "Radio壁仕変筋902"
        Me.Radio壁仕変筋902.Size = New System.Drawing.Size(47, 16)
        Me.Radio壁仕変筋902.TabIndex = 6
        Me.Radio壁仕変筋902.TabStop = True
        Me.Radio壁仕変筋902.Text = "90*2"
        Me.Radio壁仕変筋902.UseVisualStyleBackColor = False
        Me.Radio壁仕変筋452.AutoSize = True
        Me.Radio壁仕変筋452.BackColor = System.Drawing.Color.Teal
        Me.Radio壁仕変筋452.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio壁仕変筋452.Location = New System.Drawing.Point(138, 33)
        Me.Radio壁仕変筋452.Name = "Radio壁仕変筋452"
        Me.Radio壁仕変筋452.Size = New System.Drawing.Size(47, 16)
        Me.Radio壁仕変筋452.TabIndex = 5
        Me.Radio壁仕変筋452.TabStop = True
        Me.Radio壁仕変筋452.Text = "45*2"
        Me.Radio壁仕変筋452.UseVisualStyleBackColor = False
        Me.Radio壁仕変筋302.AutoSize = True
        Me.Radio壁仕変筋302.BackColor = System.Drawing.Color.Teal
        Me.Radio壁仕変筋302.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio壁仕変筋302.Location = New System.Drawing.Point(82, 33)
        Me.Radio壁仕変筋302.Name = "Radio壁仕変筋302"
        Me.Radio壁仕変筋302.Size = New System.Drawing.Size(47, 16)
        Me.Radio壁仕変筋302.TabIndex = 4
        Me.Radio壁仕変筋302.TabStop = True
        Me.Radio壁仕変筋302.Text = "30*2"
        Me.Radio壁仕変筋302.UseVisualStyleBackColor = False
        Me.Radio壁仕変筋90.AutoSize = True
        Me.Radio壁仕変筋90.BackColor = System.Drawing.Color.Teal
        Me.Radio壁仕変筋90.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio壁仕変筋90.Location = New System.Drawing.Point(194, 14)
        Me.Radio壁仕変筋90.Name = "Radio壁仕変筋90"
        Me.Radio壁仕変筋90.Size = New System.Drawing.Size(35, 16)
        Me.Radio壁仕変筋90.TabIndex = 3
        Me.Radio壁仕変筋90.TabStop = True
        Me.Radio壁仕変筋90.Text = "90"
        Me.Radio壁仕変筋90.UseVisualStyleBackColor = False
        Me.Radio壁仕変筋45.AutoSize = True
        Me.Radio壁仕変筋45.BackColor = System.Drawing.Color.Teal
        Me.Radio壁仕変筋45.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio壁仕変筋45.Location = New System.Drawing.Point(138, 14)
        Me.Radio壁仕変筋45.Name = "Radio壁仕変筋45"
        Me.Radio壁仕変筋45.Size = New System.Drawing.Size(35, 16)
        Me.Radio壁仕変筋45.TabIndex = 2
        Me.Radio壁仕変筋45.TabStop = True
        Me.Radio壁仕変筋45.Text = "45"
        Me.Radio壁仕変筋45.UseVisualStyleBackColor = False
        Me.Radio壁仕変筋30.AutoSize = True
        Me.Radio壁仕変筋30.BackColor = System.Drawing.Color.Teal
        Me.Radio壁仕変筋30.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio壁仕変筋30.Location = New System.Drawing.Point(82, 14)
        Me.Radio壁仕変筋30.Name = "Radio壁仕変筋30"
        Me.Radio壁仕変筋30.Size = New System.Drawing.Size(35, 16)
        Me.Radio壁仕変筋30.TabIndex = 1
        Me.Radio壁仕変筋30.TabStop = True
        Me.Radio壁仕変筋30.Text = "30"
        Me.Radio壁仕変筋30.UseVisualStyleBackColor = False
        Me.Radio壁仕変筋なし.AutoSize = True
        Me.Radio壁仕変筋なし.BackColor = System.Drawing.Color.Teal
        Me.Radio壁仕変筋なし.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio壁仕変筋なし.Location = New System.Drawing.Point(26, 14)
        Me.Radio壁仕変筋なし.Name = "Radio壁仕変筋なし"
        Me.Radio壁仕変筋なし.Size = New System.Drawing.Size(47, 16)
        Me.Radio壁仕変筋なし.TabIndex = 0
        Me.Radio壁仕変筋なし.TabStop = True
        Me.Radio壁仕変筋なし.Text = "なし"
        Me.Radio壁仕変筋なし.UseVisualStyleBackColor = False
        Me.Text壁仕変３０.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text壁仕変３０.Location = New System.Drawing.Point(60, 71)
        Me.Text壁仕変３０.Name = "Text壁仕変３０"
        Me.Text壁仕変３０.Size = New System.Drawing.Size(347, 19)
        Me.Text壁仕変３０.TabIndex = 24
        Me.Text壁仕変３０.Tag = "158"
        Me.Text壁仕変２０.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text壁仕変２０.Location = New System.Drawing.Point(60, 46)
        Me.Text壁仕変２０.Name = "Text壁仕変２０"
        Me.Text壁仕変２０.Size = New System.Drawing.Size(347, 19)
        Me.Text壁仕変２０.TabIndex = 23
        Me.Text壁仕変２０.Tag = "154"
        Me.Text壁仕変１０.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text壁仕変１０.Location = New System.Drawing.Point(60, 21)
        Me.Text壁仕変１０.Name = "Text壁仕変１０"
        Me.Text壁仕変１０.Size = New System.Drawing.Size(347, 19)
        Me.Text壁仕変１０.TabIndex = 22
        Me.Text壁仕変１０.Tag = "151"
        Me.Label257.AutoSize = True
        Me.Label257.BackColor = System.Drawing.Color.Teal
        Me.Label257.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label257.ForeColor = System.Drawing.Color.White
        Me.Label257.Location = New System.Drawing.Point(3, 72)
        Me.Label257.Name = "Label257"
        Me.Label257.Size = New System.Drawing.Size(53, 12)
        Me.Label257.TabIndex = 21
        Me.Label257.Text = "内壁要素"
        Me.Label258.AutoSize = True
        Me.Label258.BackColor = System.Drawing.Color.Teal
        Me.Label258.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label258.ForeColor = System.Drawing.Color.White
        Me.Label258.Location = New System.Drawing.Point(3, 49)
        Me.Label258.Name = "Label258"
        Me.Label258.Size = New System.Drawing.Size(53, 12)
        Me.Label258.TabIndex = 20
        Me.Label258.Text = "軸組要素"
        Me.Label259.AutoSize = True
        Me.Label259.BackColor = System.Drawing.Color.Teal
        Me.Label259.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label259.ForeColor = System.Drawing.Color.White
        Me.Label259.Location = New System.Drawing.Point(3, 24)
        Me.Label259.Name = "Label259"
        Me.Label259.Size = New System.Drawing.Size(53, 12)
        Me.Label259.TabIndex = 19
        Me.Label259.Text = "外壁要素"
        Me.Panel耐震Converter.BackColor = System.Drawing.Color.Teal
        Me.Panel耐震Converter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel耐震Converter.Controls.Add(Me.Button耐震Ｃｏｎクリア)
        Me.Panel耐震Converter.Controls.Add(Me.Button耐震Ｃｏｎ不明)
        Me.Panel耐震Converter.Controls.Add(Me.Label耐震Ｃｏｎ合計)
        Me.Panel耐震Converter.Controls.Add(Me.Label270)
        Me.Panel耐震Converter.Controls.Add(Me.Label耐震Ｃｏｎ３)
        Me.Panel耐震Converter.Controls.Add(Me.Label耐震Ｃｏｎ２)
        Me.Panel耐震Converter.Controls.Add(Me.Label耐震Ｃｏｎ１)
        Me.Panel耐震Converter.Controls.Add(Me.Label264)
        Me.Panel耐震Converter.Controls.Add(Me.Label265)
        Me.Panel耐震Converter.Controls.Add(Me.Label266)
        Me.Panel耐震Converter.Controls.Add(Me.Combo耐震Ｃｏｎ３)
        Me.Panel耐震Converter.Controls.Add(Me.Combo耐震Ｃｏｎ２)
        Me.Panel耐震Converter.Controls.Add(Me.Combo耐震Ｃｏｎ１)
        Me.Panel耐震Converter.Location = New System.Drawing.Point(561, 927)
        Me.Panel耐震Converter.Name = "Panel耐震Converter"
        Me.Panel耐震Converter.Size = New System.Drawing.Size(399, 111)
        Me.Panel耐震Converter.TabIndex = 37
        Me.Panel耐震Converter.Visible = False
        Me.Button耐震Ｃｏｎクリア.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button耐震Ｃｏｎクリア.Location = New System.Drawing.Point(284, 81)
        Me.Button耐震Ｃｏｎクリア.Name = "Button耐震Ｃｏｎクリア"
        Me.Button耐震Ｃｏｎクリア.Size = New System.Drawing.Size(100, 20)
        Me.Button耐震Ｃｏｎクリア.TabIndex = 39
        Me.Button耐震Ｃｏｎクリア.Text = "クリア"
        Me.Button耐震Ｃｏｎクリア.UseVisualStyleBackColor = True
        Me.Button耐震Ｃｏｎ不明.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button耐震Ｃｏｎ不明.Location = New System.Drawing.Point(180, 81)
        Me.Button耐震Ｃｏｎ不明.Name = "Button耐震Ｃｏｎ不明"
        Me.Button耐震Ｃｏｎ不明.Size = New System.Drawing.Size(100, 20)
        Me.Button耐震Ｃｏｎ不明.TabIndex = 38
        Me.Button耐震Ｃｏｎ不明.Text = "全て不明"
        Me.Button耐震Ｃｏｎ不明.UseVisualStyleBackColor = True
        Me.Label耐震Ｃｏｎ合計.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label耐震Ｃｏｎ合計.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label耐震Ｃｏｎ合計.ForeColor = System.Drawing.Color.Black
        Me.Label耐震Ｃｏｎ合計.Location = New System.Drawing.Point(103, 85)
        Me.Label耐震Ｃｏｎ合計.Name = "Label耐震Ｃｏｎ合計"
        Me.Label耐震Ｃｏｎ合計.Size = New System.Drawing.Size(53, 12)
        Me.Label耐震Ｃｏｎ合計.TabIndex = 29
        Me.Label耐震Ｃｏｎ合計.Text = "外面"
        Me.Label耐震Ｃｏｎ合計.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label270.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label270.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label270.ForeColor = System.Drawing.Color.Black
        Me.Label270.Location = New System.Drawing.Point(4, 85)
        Me.Label270.Name = "Label270"
        Me.Label270.Size = New System.Drawing.Size(98, 12)
        Me.Label270.TabIndex = 28
        Me.Label270.Text = "合計強さ倍率 ="
        Me.Label270.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label耐震Ｃｏｎ３.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label耐震Ｃｏｎ３.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label耐震Ｃｏｎ３.ForeColor = System.Drawing.Color.Black
        Me.Label耐震Ｃｏｎ３.Location = New System.Drawing.Point(331, 58)
        Me.Label耐震Ｃｏｎ３.Name = "Label耐震Ｃｏｎ３"
        Me.Label耐震Ｃｏｎ３.Size = New System.Drawing.Size(53, 12)
        Me.Label耐震Ｃｏｎ３.TabIndex = 27
        Me.Label耐震Ｃｏｎ３.Text = "外面"
        Me.Label耐震Ｃｏｎ３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label耐震Ｃｏｎ２.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label耐震Ｃｏｎ２.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label耐震Ｃｏｎ２.ForeColor = System.Drawing.Color.Black
        Me.Label耐震Ｃｏｎ２.Location = New System.Drawing.Point(331, 33)
        Me.Label耐震Ｃｏｎ２.Name = "Label耐震Ｃｏｎ２"
        Me.Label耐震Ｃｏｎ２.Size = New System.Drawing.Size(53, 12)
        Me.Label耐震Ｃｏｎ２.TabIndex = 26
        Me.Label耐震Ｃｏｎ２.Text = "外面"
        Me.Label耐震Ｃｏｎ２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label耐震Ｃｏｎ１.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label耐震Ｃｏｎ１.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label耐震Ｃｏｎ１.ForeColor = System.Drawing.Color.Black
        Me.Label耐震Ｃｏｎ１.Location = New System.Drawing.Point(331, 8)
        Me.Label耐震Ｃｏｎ１.Name = "Label耐震Ｃｏｎ１"
        Me.Label耐震Ｃｏｎ１.Size = New System.Drawing.Size(53, 12)
        Me.Label耐震Ｃｏｎ１.TabIndex = 25
        Me.Label耐震Ｃｏｎ１.Text = "外面"
        Me.Label耐震Ｃｏｎ１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label264.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label264.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label264.ForeColor = System.Drawing.Color.Black
        Me.Label264.Location = New System.Drawing.Point(4, 58)
        Me.Label264.Name = "Label264"
        Me.Label264.Size = New System.Drawing.Size(53, 12)
        Me.Label264.TabIndex = 24
        Me.Label264.Text = "外面"
        Me.Label264.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label265.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label265.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label265.ForeColor = System.Drawing.Color.Black
        Me.Label265.Location = New System.Drawing.Point(4, 33)
        Me.Label265.Name = "Label265"
        Me.Label265.Size = New System.Drawing.Size(53, 12)
        Me.Label265.TabIndex = 23
        Me.Label265.Text = "芯"
        Me.Label265.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label266.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label266.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label266.ForeColor = System.Drawing.Color.Black
        Me.Label266.Location = New System.Drawing.Point(4, 8)
        Me.Label266.Name = "Label266"
        Me.Label266.Size = New System.Drawing.Size(53, 12)
        Me.Label266.TabIndex = 22
        Me.Label266.Text = "外面"
        Me.Label266.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Combo耐震Ｃｏｎ３.FormattingEnabled = True
        Me.Combo耐震Ｃｏｎ３.Location = New System.Drawing.Point(61, 55)
        Me.Combo耐震Ｃｏｎ３.Name = "Combo耐震Ｃｏｎ３"
        Me.Combo耐震Ｃｏｎ３.Size = New System.Drawing.Size(263, 20)
        Me.Combo耐震Ｃｏｎ３.TabIndex = 21
        Me.Combo耐震Ｃｏｎ２.FormattingEnabled = True
        Me.Combo耐震Ｃｏｎ２.Location = New System.Drawing.Point(61, 30)
        Me.Combo耐震Ｃｏｎ２.Name = "Combo耐震Ｃｏｎ２"
        Me.Combo耐震Ｃｏｎ２.Size = New System.Drawing.Size(263, 20)
        Me.Combo耐震Ｃｏｎ２.TabIndex = 20
        Me.Combo耐震Ｃｏｎ１.FormattingEnabled = True
        Me.Combo耐震Ｃｏｎ１.Location = New System.Drawing.Point(61, 5)
        Me.Combo耐震Ｃｏｎ１.Name = "Combo耐震Ｃｏｎ１"
        Me.Combo耐震Ｃｏｎ１.Size = New System.Drawing.Size(263, 20)
        Me.Combo耐震Ｃｏｎ１.TabIndex = 19
        Me.Panel精密荷重設定.BackColor = System.Drawing.Color.Teal
        Me.Panel精密荷重設定.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel精密荷重設定.Controls.Add(Me.GroupBox20)
        Me.Panel精密荷重設定.Controls.Add(Me.Button精密荷キャンセル)
        Me.Panel精密荷重設定.Controls.Add(Me.Button精密荷設定)
        Me.Panel精密荷重設定.Controls.Add(Me.Button精密荷非常重)
        Me.Panel精密荷重設定.Controls.Add(Me.Button精密荷重い)
        Me.Panel精密荷重設定.Controls.Add(Me.Button精密荷軽い)
        Me.Panel精密荷重設定.Controls.Add(Me.Label精密設定荷)
        Me.Panel精密荷重設定.Controls.Add(Me.Label精密建物仕)
        Me.Panel精密荷重設定.Controls.Add(Me.Label324)
        Me.Panel精密荷重設定.Controls.Add(Me.Label323)
        Me.Panel精密荷重設定.Controls.Add(Me.GroupBox44)
        Me.Panel精密荷重設定.Controls.Add(Me.GroupBox43)
        Me.Panel精密荷重設定.Controls.Add(Me.GroupBox42)
        Me.Panel精密荷重設定.Controls.Add(Me.GroupBox41)
        Me.Panel精密荷重設定.Location = New System.Drawing.Point(150, 350)
        Me.Panel精密荷重設定.Name = "Panel精密荷重設定"
        Me.Panel精密荷重設定.Size = New System.Drawing.Size(661, 283)
        Me.Panel精密荷重設定.TabIndex = 38
        Me.Panel精密荷重設定.Visible = False
        Me.GroupBox20.BackColor = System.Drawing.Color.Teal
        Me.GroupBox20.Controls.Add(Me.Button積雪割増1)
        Me.GroupBox20.Controls.Add(Me.Text積雪割増)
        Me.GroupBox20.ForeColor = System.Drawing.Color.White
        Me.GroupBox20.Location = New System.Drawing.Point(125, 110)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(95, 35)
        Me.GroupBox20.TabIndex = 54
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "積雪 kN/㎡"
        Me.Button積雪割増1.BackColor = System.Drawing.SystemColors.Control
        Me.Button積雪割増1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button積雪割増1.ForeColor = System.Drawing.Color.Black
        Me.Button積雪割増1.Location = New System.Drawing.Point(50, 9)
        Me.Button積雪割増1.Name = "Button積雪割増1"
        Me.Button積雪割増1.Size = New System.Drawing.Size(43, 25)
        Me.Button積雪割増1.TabIndex = 50
        Me.Button積雪割増1.Tag = "1"
        Me.Button積雪割増1.Text = "計算"
        Me.Button積雪割増1.UseVisualStyleBackColor = False
        Me.Text積雪割増.Location = New System.Drawing.Point(5, 12)
        Me.Text積雪割増.Name = "Text積雪割増"
        Me.Text積雪割増.Size = New System.Drawing.Size(43, 19)
        Me.Text積雪割増.TabIndex = 5
        Me.Text積雪割増.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Button精密荷キャンセル.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button精密荷キャンセル.Location = New System.Drawing.Point(576, 249)
        Me.Button精密荷キャンセル.Name = "Button精密荷キャンセル"
        Me.Button精密荷キャンセル.Size = New System.Drawing.Size(75, 25)
        Me.Button精密荷キャンセル.TabIndex = 53
        Me.Button精密荷キャンセル.Tag = "2"
        Me.Button精密荷キャンセル.Text = "キャンセル"
        Me.Button精密荷キャンセル.UseVisualStyleBackColor = True
        Me.Button精密荷設定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button精密荷設定.Location = New System.Drawing.Point(501, 249)
        Me.Button精密荷設定.Name = "Button精密荷設定"
        Me.Button精密荷設定.Size = New System.Drawing.Size(75, 25)
        Me.Button精密荷設定.TabIndex = 52
        Me.Button精密荷設定.Tag = "1"
        Me.Button精密荷設定.Text = "設　定"
        Me.Button精密荷設定.UseVisualStyleBackColor = True
        Me.Button精密荷非常重.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button精密荷非常重.Location = New System.Drawing.Point(385, 249)
        Me.Button精密荷非常重.Name = "Button精密荷非常重"
        Me.Button精密荷非常重.Size = New System.Drawing.Size(75, 25)
        Me.Button精密荷非常重.TabIndex = 51
        Me.Button精密荷非常重.Tag = "3"
        Me.Button精密荷非常重.Text = "非常重建物"
        Me.Button精密荷非常重.UseVisualStyleBackColor = True
        Me.Button精密荷重い.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button精密荷重い.Location = New System.Drawing.Point(310, 249)
        Me.Button精密荷重い.Name = "Button精密荷重い"
        Me.Button精密荷重い.Size = New System.Drawing.Size(75, 25)
        Me.Button精密荷重い.TabIndex = 50
        Me.Button精密荷重い.Tag = "2"
        Me.Button精密荷重い.Text = "重い建物"
        Me.Button精密荷重い.UseVisualStyleBackColor = True
        Me.Button精密荷軽い.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button精密荷軽い.Location = New System.Drawing.Point(235, 249)
        Me.Button精密荷軽い.Name = "Button精密荷軽い"
        Me.Button精密荷軽い.Size = New System.Drawing.Size(75, 25)
        Me.Button精密荷軽い.TabIndex = 49
        Me.Button精密荷軽い.Tag = "1"
        Me.Button精密荷軽い.Text = "軽い建物"
        Me.Button精密荷軽い.UseVisualStyleBackColor = True
        Me.Label精密設定荷.BackColor = System.Drawing.Color.White
        Me.Label精密設定荷.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精密設定荷.ForeColor = System.Drawing.Color.Blue
        Me.Label精密設定荷.Location = New System.Drawing.Point(70, 260)
        Me.Label精密設定荷.Name = "Label精密設定荷"
        Me.Label精密設定荷.Size = New System.Drawing.Size(149, 12)
        Me.Label精密設定荷.TabIndex = 48
        Me.Label精密設定荷.Text = "小屋物置"
        Me.Label精密設定荷.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label精密建物仕.BackColor = System.Drawing.Color.White
        Me.Label精密建物仕.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精密建物仕.ForeColor = System.Drawing.Color.Red
        Me.Label精密建物仕.Location = New System.Drawing.Point(70, 242)
        Me.Label精密建物仕.Name = "Label精密建物仕"
        Me.Label精密建物仕.Size = New System.Drawing.Size(149, 12)
        Me.Label精密建物仕.TabIndex = 47
        Me.Label精密建物仕.Text = "小屋物置"
        Me.Label精密建物仕.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label324.AutoSize = True
        Me.Label324.BackColor = System.Drawing.Color.Teal
        Me.Label324.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label324.ForeColor = System.Drawing.Color.White
        Me.Label324.Location = New System.Drawing.Point(14, 260)
        Me.Label324.Name = "Label324"
        Me.Label324.Size = New System.Drawing.Size(53, 12)
        Me.Label324.TabIndex = 15
        Me.Label324.Text = "設定荷重"
        Me.Label323.AutoSize = True
        Me.Label323.BackColor = System.Drawing.Color.Teal
        Me.Label323.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label323.ForeColor = System.Drawing.Color.White
        Me.Label323.Location = New System.Drawing.Point(14, 242)
        Me.Label323.Name = "Label323"
        Me.Label323.Size = New System.Drawing.Size(53, 12)
        Me.Label323.TabIndex = 14
        Me.Label323.Text = "建物仕様"
        Me.GroupBox44.BackColor = System.Drawing.Color.Teal
        Me.GroupBox44.Controls.Add(Me.Label336)
        Me.GroupBox44.Controls.Add(Me.Text精密荷せん断)
        Me.GroupBox44.ForeColor = System.Drawing.Color.White
        Me.GroupBox44.Location = New System.Drawing.Point(4, 110)
        Me.GroupBox44.Name = "GroupBox44"
        Me.GroupBox44.Size = New System.Drawing.Size(115, 35)
        Me.GroupBox44.TabIndex = 3
        Me.GroupBox44.TabStop = False
        Me.GroupBox44.Text = "標準せん断力係数"
        Me.Label336.AutoSize = True
        Me.Label336.BackColor = System.Drawing.Color.Teal
        Me.Label336.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label336.ForeColor = System.Drawing.Color.White
        Me.Label336.Location = New System.Drawing.Point(10, 15)
        Me.Label336.Name = "Label336"
        Me.Label336.Size = New System.Drawing.Size(35, 12)
        Me.Label336.TabIndex = 13
        Me.Label336.Text = "Ｃ0 ="
        Me.Text精密荷せん断.Location = New System.Drawing.Point(50, 12)
        Me.Text精密荷せん断.Name = "Text精密荷せん断"
        Me.Text精密荷せん断.Size = New System.Drawing.Size(43, 19)
        Me.Text精密荷せん断.TabIndex = 5
        Me.Text精密荷せん断.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GroupBox42.BackColor = System.Drawing.Color.Teal
        Me.GroupBox42.Controls.Add(Me.Button床面積内訳転写)
        Me.GroupBox42.Controls.Add(Me.Label322)
        Me.GroupBox42.Controls.Add(Me.Check精層面直入)
        Me.GroupBox42.Controls.Add(Me.Label精１階面直４)
        Me.GroupBox42.Controls.Add(Me.Label精１階面直３)
        Me.GroupBox42.Controls.Add(Me.Label精１階面直２)
        Me.GroupBox42.Controls.Add(Me.Label精１階面直１)
        Me.GroupBox42.Controls.Add(Me.Text精１階面直４)
        Me.GroupBox42.Controls.Add(Me.Text精１階面直３)
        Me.GroupBox42.Controls.Add(Me.Text精１階面直２)
        Me.GroupBox42.Controls.Add(Me.Text精１階面直１)
        Me.GroupBox42.Controls.Add(Me.Label332)
        Me.GroupBox42.Controls.Add(Me.Label精１層面直４)
        Me.GroupBox42.Controls.Add(Me.Label精２層面直４)
        Me.GroupBox42.Controls.Add(Me.Label精３層面直４)
        Me.GroupBox42.Controls.Add(Me.Label精１層面直３)
        Me.GroupBox42.Controls.Add(Me.Label精２層面直３)
        Me.GroupBox42.Controls.Add(Me.Label精３層面直３)
        Me.GroupBox42.Controls.Add(Me.Label精１層面直２)
        Me.GroupBox42.Controls.Add(Me.Label精２層面直２)
        Me.GroupBox42.Controls.Add(Me.Label精３層面直２)
        Me.GroupBox42.Controls.Add(Me.Label精１層面直１)
        Me.GroupBox42.Controls.Add(Me.Label精２層面直１)
        Me.GroupBox42.Controls.Add(Me.Label精３層面直１)
        Me.GroupBox42.Controls.Add(Me.Label318)
        Me.GroupBox42.Controls.Add(Me.Label319)
        Me.GroupBox42.Controls.Add(Me.Label320)
        Me.GroupBox42.Controls.Add(Me.Label321)
        Me.GroupBox42.Controls.Add(Me.Label325)
        Me.GroupBox42.Controls.Add(Me.Text精１層面直４)
        Me.GroupBox42.Controls.Add(Me.Text精２層面直４)
        Me.GroupBox42.Controls.Add(Me.Text精３層面直４)
        Me.GroupBox42.Controls.Add(Me.Label326)
        Me.GroupBox42.Controls.Add(Me.Text精１層面直３)
        Me.GroupBox42.Controls.Add(Me.Text精２層面直３)
        Me.GroupBox42.Controls.Add(Me.Text精３層面直３)
        Me.GroupBox42.Controls.Add(Me.Label327)
        Me.GroupBox42.Controls.Add(Me.Text精１層面直２)
        Me.GroupBox42.Controls.Add(Me.Text精２層面直２)
        Me.GroupBox42.Controls.Add(Me.Text精３層面直２)
        Me.GroupBox42.Controls.Add(Me.Label328)
        Me.GroupBox42.Controls.Add(Me.Text精１層面直１)
        Me.GroupBox42.Controls.Add(Me.Text精２層面直１)
        Me.GroupBox42.Controls.Add(Me.Label329)
        Me.GroupBox42.Controls.Add(Me.Label330)
        Me.GroupBox42.Controls.Add(Me.Label331)
        Me.GroupBox42.Controls.Add(Me.Text精３層面直１)
        Me.GroupBox42.ForeColor = System.Drawing.Color.White
        Me.GroupBox42.Location = New System.Drawing.Point(224, 110)
        Me.GroupBox42.Name = "GroupBox42"
        Me.GroupBox42.Size = New System.Drawing.Size(429, 125)
        Me.GroupBox42.TabIndex = 1
        Me.GroupBox42.TabStop = False
        Me.Button床面積内訳転写.BackColor = System.Drawing.SystemColors.Control
        Me.Button床面積内訳転写.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button床面積内訳転写.ForeColor = System.Drawing.Color.Black
        Me.Button床面積内訳転写.Location = New System.Drawing.Point(245, 51)
        Me.Button床面積内訳転写.Name = "Button床面積内訳転写"
        Me.Button床面積内訳転写.Size = New System.Drawing.Size(178, 25)
        Me.Button床面積内訳転写.TabIndex = 74
        Me.Button床面積内訳転写.Text = "床面積内訳から転写"
        Me.Button床面積内訳転写.UseVisualStyleBackColor = False
        Me.Label322.AutoSize = True
        Me.Label322.BackColor = System.Drawing.Color.Teal
        Me.Label322.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label322.ForeColor = System.Drawing.Color.White
        Me.Label322.Location = New System.Drawing.Point(290, 0)
        Me.Label322.Name = "Label322"
        Me.Label322.Size = New System.Drawing.Size(77, 12)
        Me.Label322.TabIndex = 73
        Me.Label322.Text = "参考面積　㎡"
        Me.Check精層面直入.AutoSize = True
        Me.Check精層面直入.Location = New System.Drawing.Point(10, 0)
        Me.Check精層面直入.Name = "Check精層面直入"
        Me.Check精層面直入.Size = New System.Drawing.Size(144, 16)
        Me.Check精層面直入.TabIndex = 72
        Me.Check精層面直入.Text = "各面積の直接入力　㎡"
        Me.Check精層面直入.UseVisualStyleBackColor = True
        Me.Label精１階面直４.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精１階面直４.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精１階面直４.ForeColor = System.Drawing.Color.Black
        Me.Label精１階面直４.Location = New System.Drawing.Point(382, 102)
        Me.Label精１階面直４.Name = "Label精１階面直４"
        Me.Label精１階面直４.Size = New System.Drawing.Size(40, 12)
        Me.Label精１階面直４.TabIndex = 71
        Me.Label精１階面直４.Text = "数値"
        Me.Label精１階面直４.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label精１階面直３.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精１階面直３.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精１階面直３.ForeColor = System.Drawing.Color.Black
        Me.Label精１階面直３.Location = New System.Drawing.Point(337, 102)
        Me.Label精１階面直３.Name = "Label精１階面直３"
        Me.Label精１階面直３.Size = New System.Drawing.Size(40, 12)
        Me.Label精１階面直３.TabIndex = 70
        Me.Label精１階面直３.Text = "数値"
        Me.Label精１階面直３.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label精１階面直２.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精１階面直２.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精１階面直２.ForeColor = System.Drawing.Color.Black
        Me.Label精１階面直２.Location = New System.Drawing.Point(292, 102)
        Me.Label精１階面直２.Name = "Label精１階面直２"
        Me.Label精１階面直２.Size = New System.Drawing.Size(40, 12)
        Me.Label精１階面直２.TabIndex = 69
        Me.Label精１階面直２.Text = "数値"
        Me.Label精１階面直２.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label精１階面直１.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精１階面直１.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精１階面直１.ForeColor = System.Drawing.Color.Black
        Me.Label精１階面直１.Location = New System.Drawing.Point(247, 102)
        Me.Label精１階面直１.Name = "Label精１階面直１"
        Me.Label精１階面直１.Size = New System.Drawing.Size(40, 12)
        Me.Label精１階面直１.TabIndex = 68
        Me.Label精１階面直１.Text = "数値"
        Me.Label精１階面直１.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Text精１階面直４.Location = New System.Drawing.Point(192, 99)
        Me.Text精１階面直４.Name = "Text精１階面直４"
        Me.Text精１階面直４.Size = New System.Drawing.Size(43, 19)
        Me.Text精１階面直４.TabIndex = 67
        Me.Text精１階面直４.Tag = "132"
        Me.Text精１階面直４.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Text精１階面直３.Location = New System.Drawing.Point(145, 99)
        Me.Text精１階面直３.Name = "Text精１階面直３"
        Me.Text精１階面直３.Size = New System.Drawing.Size(43, 19)
        Me.Text精１階面直３.TabIndex = 66
        Me.Text精１階面直３.Tag = "131"
        Me.Text精１階面直３.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Text精１階面直２.Location = New System.Drawing.Point(98, 99)
        Me.Text精１階面直２.Name = "Text精１階面直２"
        Me.Text精１階面直２.Size = New System.Drawing.Size(43, 19)
        Me.Text精１階面直２.TabIndex = 65
        Me.Text精１階面直２.Tag = "130"
        Me.Text精１階面直２.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Text精１階面直１.Location = New System.Drawing.Point(51, 99)
        Me.Text精１階面直１.Name = "Text精１階面直１"
        Me.Text精１階面直１.Size = New System.Drawing.Size(43, 19)
        Me.Text精１階面直１.TabIndex = 64
        Me.Text精１階面直１.Tag = "129"
        Me.Text精１階面直１.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label332.AutoSize = True
        Me.Label332.BackColor = System.Drawing.Color.Teal
        Me.Label332.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label332.ForeColor = System.Drawing.Color.White
        Me.Label332.Location = New System.Drawing.Point(6, 102)
        Me.Label332.Name = "Label332"
        Me.Label332.Size = New System.Drawing.Size(41, 12)
        Me.Label332.TabIndex = 63
        Me.Label332.Text = "１階床"
        Me.Label精１層面直４.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精１層面直４.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精１層面直４.ForeColor = System.Drawing.Color.Black
        Me.Label精１層面直４.Location = New System.Drawing.Point(382, 80)
        Me.Label精１層面直４.Name = "Label精１層面直４"
        Me.Label精１層面直４.Size = New System.Drawing.Size(40, 12)
        Me.Label精１層面直４.TabIndex = 59
        Me.Label精１層面直４.Text = "数値"
        Me.Label精１層面直４.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label精２層面直４.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精２層面直４.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精２層面直４.ForeColor = System.Drawing.Color.Black
        Me.Label精２層面直４.Location = New System.Drawing.Point(382, 58)
        Me.Label精２層面直４.Name = "Label精２層面直４"
        Me.Label精２層面直４.Size = New System.Drawing.Size(40, 12)
        Me.Label精２層面直４.TabIndex = 58
        Me.Label精２層面直４.Text = "数値"
        Me.Label精２層面直４.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label精３層面直４.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精３層面直４.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精３層面直４.ForeColor = System.Drawing.Color.Black
        Me.Label精３層面直４.Location = New System.Drawing.Point(382, 36)
        Me.Label精３層面直４.Name = "Label精３層面直４"
        Me.Label精３層面直４.Size = New System.Drawing.Size(40, 12)
        Me.Label精３層面直４.TabIndex = 57
        Me.Label精３層面直４.Text = "数値"
        Me.Label精３層面直４.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label精１層面直３.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精１層面直３.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精１層面直３.ForeColor = System.Drawing.Color.Black
        Me.Label精１層面直３.Location = New System.Drawing.Point(337, 80)
        Me.Label精１層面直３.Name = "Label精１層面直３"
        Me.Label精１層面直３.Size = New System.Drawing.Size(40, 12)
        Me.Label精１層面直３.TabIndex = 56
        Me.Label精１層面直３.Text = "数値"
        Me.Label精１層面直３.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label精２層面直３.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精２層面直３.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精２層面直３.ForeColor = System.Drawing.Color.Black
        Me.Label精２層面直３.Location = New System.Drawing.Point(337, 58)
        Me.Label精２層面直３.Name = "Label精２層面直３"
        Me.Label精２層面直３.Size = New System.Drawing.Size(40, 12)
        Me.Label精２層面直３.TabIndex = 55
        Me.Label精２層面直３.Text = "数値"
        Me.Label精２層面直３.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label精３層面直３.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精３層面直３.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精３層面直３.ForeColor = System.Drawing.Color.Black
        Me.Label精３層面直３.Location = New System.Drawing.Point(337, 36)
        Me.Label精３層面直３.Name = "Label精３層面直３"
        Me.Label精３層面直３.Size = New System.Drawing.Size(40, 12)
        Me.Label精３層面直３.TabIndex = 54
        Me.Label精３層面直３.Text = "数値"
        Me.Label精３層面直３.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label精１層面直２.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精１層面直２.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精１層面直２.ForeColor = System.Drawing.Color.Black
        Me.Label精１層面直２.Location = New System.Drawing.Point(292, 80)
        Me.Label精１層面直２.Name = "Label精１層面直２"
        Me.Label精１層面直２.Size = New System.Drawing.Size(40, 12)
        Me.Label精１層面直２.TabIndex = 53
        Me.Label精１層面直２.Text = "数値"
        Me.Label精１層面直２.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label精２層面直２.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精２層面直２.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精２層面直２.ForeColor = System.Drawing.Color.Black
        Me.Label精２層面直２.Location = New System.Drawing.Point(292, 58)
        Me.Label精２層面直２.Name = "Label精２層面直２"
        Me.Label精２層面直２.Size = New System.Drawing.Size(40, 12)
        Me.Label精２層面直２.TabIndex = 52
        Me.Label精２層面直２.Text = "数値"
        Me.Label精２層面直２.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label精３層面直２.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精３層面直２.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精３層面直２.ForeColor = System.Drawing.Color.Black
        Me.Label精３層面直２.Location = New System.Drawing.Point(292, 36)
        Me.Label精３層面直２.Name = "Label精３層面直２"
        Me.Label精３層面直２.Size = New System.Drawing.Size(40, 12)
        Me.Label精３層面直２.TabIndex = 51
        Me.Label精３層面直２.Text = "数値"
        Me.Label精３層面直２.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label精１層面直１.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精１層面直１.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精１層面直１.ForeColor = System.Drawing.Color.Black
        Me.Label精１層面直１.Location = New System.Drawing.Point(247, 80)
        Me.Label精１層面直１.Name = "Label精１層面直１"
        Me.Label精１層面直１.Size = New System.Drawing.Size(40, 12)
        Me.Label精１層面直１.TabIndex = 50
        Me.Label精１層面直１.Text = "数値"
        Me.Label精１層面直１.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label精２層面直１.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精２層面直１.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精２層面直１.ForeColor = System.Drawing.Color.Black
        Me.Label精２層面直１.Location = New System.Drawing.Point(247, 58)
        Me.Label精２層面直１.Name = "Label精２層面直１"
        Me.Label精２層面直１.Size = New System.Drawing.Size(40, 12)
        Me.Label精２層面直１.TabIndex = 49
        Me.Label精２層面直１.Text = "数値"
        Me.Label精２層面直１.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label精３層面直１.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label精３層面直１.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精３層面直１.ForeColor = System.Drawing.Color.Black
        Me.Label精３層面直１.Location = New System.Drawing.Point(247, 36)
        Me.Label精３層面直１.Name = "Label精３層面直１"
        Me.Label精３層面直１.Size = New System.Drawing.Size(40, 12)
        Me.Label精３層面直１.TabIndex = 48
        Me.Label精３層面直１.Text = "数値"
        Me.Label精３層面直１.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label318.AutoSize = True
        Me.Label318.BackColor = System.Drawing.Color.White
        Me.Label318.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label318.ForeColor = System.Drawing.Color.Black
        Me.Label318.Location = New System.Drawing.Point(374, 19)
        Me.Label318.Name = "Label318"
        Me.Label318.Size = New System.Drawing.Size(53, 12)
        Me.Label318.TabIndex = 46
        Me.Label318.Text = "小屋物置"
        Me.Label319.AutoSize = True
        Me.Label319.BackColor = System.Drawing.Color.White
        Me.Label319.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label319.ForeColor = System.Drawing.Color.Black
        Me.Label319.Location = New System.Drawing.Point(332, 19)
        Me.Label319.Name = "Label319"
        Me.Label319.Size = New System.Drawing.Size(41, 12)
        Me.Label319.TabIndex = 45
        Me.Label319.Text = "ﾊﾞﾙｺﾆｰ"
        Me.Label320.AutoSize = True
        Me.Label320.BackColor = System.Drawing.Color.White
        Me.Label320.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label320.ForeColor = System.Drawing.Color.Black
        Me.Label320.Location = New System.Drawing.Point(294, 19)
        Me.Label320.Name = "Label320"
        Me.Label320.Size = New System.Drawing.Size(29, 12)
        Me.Label320.TabIndex = 44
        Me.Label320.Text = "屋根"
        Me.Label321.AutoSize = True
        Me.Label321.BackColor = System.Drawing.Color.White
        Me.Label321.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label321.ForeColor = System.Drawing.Color.Black
        Me.Label321.Location = New System.Drawing.Point(257, 19)
        Me.Label321.Name = "Label321"
        Me.Label321.Size = New System.Drawing.Size(17, 12)
        Me.Label321.TabIndex = 43
        Me.Label321.Text = "床"
        Me.Label325.AutoSize = True
        Me.Label325.BackColor = System.Drawing.Color.Teal
        Me.Label325.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label325.ForeColor = System.Drawing.Color.White
        Me.Label325.Location = New System.Drawing.Point(188, 19)
        Me.Label325.Name = "Label325"
        Me.Label325.Size = New System.Drawing.Size(53, 12)
        Me.Label325.TabIndex = 30
        Me.Label325.Text = "小屋物置"
        Me.Text精１層面直４.Location = New System.Drawing.Point(192, 77)
        Me.Text精１層面直４.Name = "Text精１層面直４"
        Me.Text精１層面直４.Size = New System.Drawing.Size(43, 19)
        Me.Text精１層面直４.TabIndex = 29
        Me.Text精１層面直４.Tag = "136"
        Me.Text精１層面直４.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Text精２層面直４.Location = New System.Drawing.Point(192, 55)
        Me.Text精２層面直４.Name = "Text精２層面直４"
        Me.Text精２層面直４.Size = New System.Drawing.Size(43, 19)
        Me.Text精２層面直４.TabIndex = 28
        Me.Text精２層面直４.Tag = "140"

    End Sub


End Class
