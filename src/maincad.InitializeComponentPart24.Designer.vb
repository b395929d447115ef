Partial Class maincad
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart24()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(maincad))
        '
        'GroupBox48
        '
        Me.GroupBox48.Location = New System.Drawing.Point(2, 77)
        Me.GroupBox48.Name = "GroupBox48"
        Me.GroupBox48.Size = New System.Drawing.Size(50, 60)
        Me.GroupBox48.TabIndex = 41
        Me.GroupBox48.TabStop = False
        Me.GroupBox48.Text = "種類"
        '
        'Group精密接合
        '
        Me.Group精密接合.BackColor = System.Drawing.SystemColors.Control
        Me.Group精密接合.Controls.Add(Me.Radio精密接合4)
        Me.Group精密接合.Controls.Add(Me.Radio精密接合3)
        Me.Group精密接合.Controls.Add(Me.Radio精密接合2)
        Me.Group精密接合.Controls.Add(Me.Radio精密接合1)
        Me.Group精密接合.ForeColor = System.Drawing.Color.Black
        Me.Group精密接合.Location = New System.Drawing.Point(5, 10)
        Me.Group精密接合.Name = "Group精密接合"
        Me.Group精密接合.Size = New System.Drawing.Size(54, 60)
        Me.Group精密接合.TabIndex = 42
        Me.Group精密接合.TabStop = False
        Me.Group精密接合.Text = "接合"
        '
        'Group精密基礎
        '
        Me.Group精密基礎.BackColor = System.Drawing.SystemColors.Control
        Me.Group精密基礎.Controls.Add(Me.Radio精密基礎3)
        Me.Group精密基礎.Controls.Add(Me.Radio精密基礎2)
        Me.Group精密基礎.Controls.Add(Me.Radio精密基礎1)
        Me.Group精密基礎.ForeColor = System.Drawing.Color.Black
        Me.Group精密基礎.Location = New System.Drawing.Point(5, 72)
        Me.Group精密基礎.Name = "Group精密基礎"
        Me.Group精密基礎.Size = New System.Drawing.Size(54, 60)
        Me.Group精密基礎.TabIndex = 43
        Me.Group精密基礎.TabStop = False
        Me.Group精密基礎.Text = "基礎"
        '
        'Group精密劣化
        '
        Me.Group精密劣化.BackColor = System.Drawing.SystemColors.Control
        Me.Group精密劣化.Controls.Add(Me.Radio精密劣化3)
        Me.Group精密劣化.Controls.Add(Me.Radio精密劣化2)
        Me.Group精密劣化.Controls.Add(Me.Radio精密劣化1)
        Me.Group精密劣化.ForeColor = System.Drawing.Color.Black
        Me.Group精密劣化.Location = New System.Drawing.Point(5, 275)
        Me.Group精密劣化.Name = "Group精密劣化"
        Me.Group精密劣化.Size = New System.Drawing.Size(54, 60)
        Me.Group精密劣化.TabIndex = 44
        Me.Group精密劣化.TabStop = False
        Me.Group精密劣化.Text = "劣化"
        '
        'Group精密Box
        '
        Me.Group精密Box.Controls.Add(Me.Group精密接合)
        Me.Group精密Box.Controls.Add(Me.Group精密基礎)
        Me.Group精密Box.Controls.Add(Me.Group精密開口)
        Me.Group精密Box.Controls.Add(Me.Group精密劣化)
        Me.Group精密Box.ForeColor = System.Drawing.Color.Black
        Me.Group精密Box.Location = New System.Drawing.Point(59, 375)
        Me.Group精密Box.Name = "Group精密Box"
        Me.Group精密Box.Size = New System.Drawing.Size(65, 338)
        Me.Group精密Box.TabIndex = 45
        Me.Group精密Box.TabStop = False
        Me.Group精密Box.Visible = False
        '
        'Panel積雪割増
        '
        Me.Panel積雪割増.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel積雪割増.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel積雪割増.Controls.Add(Me.Label300)
        Me.Panel積雪割増.Controls.Add(Me.Text積割増計5)
        Me.Panel積雪割増.Controls.Add(Me.Text積割増計4)
        Me.Panel積雪割増.Controls.Add(Me.Text積割増計3)
        Me.Panel積雪割増.Controls.Add(Me.Text積割増計2)
        Me.Panel積雪割増.Controls.Add(Me.Text積割増計1)
        Me.Panel積雪割増.Controls.Add(Me.Label299)
        Me.Panel積雪割増.Controls.Add(Me.Label298)
        Me.Panel積雪割増.Controls.Add(Me.Label297)
        Me.Panel積雪割増.Controls.Add(Me.Label296)
        Me.Panel積雪割増.Controls.Add(Me.Label295)
        Me.Panel積雪割増.Controls.Add(Me.Label294)
        Me.Panel積雪割増.Controls.Add(Me.Button積雪割増3)
        Me.Panel積雪割増.Controls.Add(Me.Button積雪割増2)
        Me.Panel積雪割増.Location = New System.Drawing.Point(619, 717)
        Me.Panel積雪割増.Name = "Panel積雪割増"
        Me.Panel積雪割増.Size = New System.Drawing.Size(313, 207)
        Me.Panel積雪割増.TabIndex = 46
        '
        'Label300
        '
        Me.Label300.AutoSize = True
        Me.Label300.BackColor = System.Drawing.Color.White
        Me.Label300.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label300.ForeColor = System.Drawing.Color.Black
        Me.Label300.Location = New System.Drawing.Point(191, 13)
        Me.Label300.Name = "Label300"
        Me.Label300.Size = New System.Drawing.Size(77, 12)
        Me.Label300.TabIndex = 64
        Me.Label300.Text = "単位積雪重量"
        '
        'Text積割増計5
        '
        Me.Text積割増計5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text積割増計5.Location = New System.Drawing.Point(200, 145)
        Me.Text積割増計5.Name = "Text積割増計5"
        Me.Text積割増計5.Size = New System.Drawing.Size(43, 19)
        Me.Text積割増計5.TabIndex = 63
        Me.Text積割増計5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text積割増計4
        '
        Me.Text積割増計4.BackColor = System.Drawing.SystemColors.Window
        Me.Text積割増計4.Location = New System.Drawing.Point(200, 115)
        Me.Text積割増計4.Name = "Text積割増計4"
        Me.Text積割増計4.Size = New System.Drawing.Size(43, 19)
        Me.Text積割増計4.TabIndex = 62
        Me.Text積割増計4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text積割増計3
        '
        Me.Text積割増計3.Location = New System.Drawing.Point(200, 85)
        Me.Text積割増計3.Name = "Text積割増計3"
        Me.Text積割増計3.Size = New System.Drawing.Size(43, 19)
        Me.Text積割増計3.TabIndex = 61
        Me.Text積割増計3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text積割増計2
        '
        Me.Text積割増計2.Location = New System.Drawing.Point(200, 60)
        Me.Text積割増計2.Name = "Text積割増計2"
        Me.Text積割増計2.Size = New System.Drawing.Size(43, 19)
        Me.Text積割増計2.TabIndex = 60
        Me.Text積割増計2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text積割増計1
        '
        Me.Text積割増計1.Location = New System.Drawing.Point(200, 35)
        Me.Text積割増計1.Name = "Text積割増計1"
        Me.Text積割増計1.Size = New System.Drawing.Size(43, 19)
        Me.Text積割増計1.TabIndex = 59
        Me.Text積割増計1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label299
        '
        Me.Label299.AutoSize = True
        Me.Label299.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label299.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label299.ForeColor = System.Drawing.Color.White
        Me.Label299.Location = New System.Drawing.Point(20, 148)
        Me.Label299.Name = "Label299"
        Me.Label299.Size = New System.Drawing.Size(113, 12)
        Me.Label299.TabIndex = 58
        Me.Label299.Text = "積雪割増荷重 kN/㎡"
        '
        'Label298
        '
        Me.Label298.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label298.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label298.ForeColor = System.Drawing.Color.White
        Me.Label298.Location = New System.Drawing.Point(20, 113)
        Me.Label298.Name = "Label298"
        Me.Label298.Size = New System.Drawing.Size(162, 26)
        Me.Label298.TabIndex = 57
        Me.Label298.Text = "地震力と同時に作用する場合低減係数"
        Me.Label298.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label297
        '
        Me.Label297.AutoSize = True
        Me.Label297.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label297.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label297.ForeColor = System.Drawing.Color.White
        Me.Label297.Location = New System.Drawing.Point(20, 88)
        Me.Label297.Name = "Label297"
        Me.Label297.Size = New System.Drawing.Size(59, 12)
        Me.Label297.TabIndex = 56
        Me.Label297.Text = "軒の出  m"
        '
        'Label296
        '
        Me.Label296.AutoSize = True
        Me.Label296.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label296.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label296.ForeColor = System.Drawing.Color.White
        Me.Label296.Location = New System.Drawing.Point(20, 63)
        Me.Label296.Name = "Label296"
        Me.Label296.Size = New System.Drawing.Size(119, 12)
        Me.Label296.TabIndex = 55
        Me.Label296.Text = "屋根勾配（*寸勾配）"
        '
        'Label295
        '
        Me.Label295.AutoSize = True
        Me.Label295.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label295.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label295.ForeColor = System.Drawing.Color.White
        Me.Label295.Location = New System.Drawing.Point(20, 38)
        Me.Label295.Name = "Label295"
        Me.Label295.Size = New System.Drawing.Size(125, 12)
        Me.Label295.TabIndex = 54
        Me.Label295.Text = "単位積雪重量 kN/m･㎡"
        '
        'Label294
        '
        Me.Label294.AutoSize = True
        Me.Label294.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label294.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label294.ForeColor = System.Drawing.Color.Yellow
        Me.Label294.Location = New System.Drawing.Point(60, 13)
        Me.Label294.Name = "Label294"
        Me.Label294.Size = New System.Drawing.Size(101, 12)
        Me.Label294.TabIndex = 53
        Me.Label294.Text = "積雪割増荷重算定"
        '
        'Button積雪割増3
        '
        Me.Button積雪割増3.BackColor = System.Drawing.SystemColors.Control
        Me.Button積雪割増3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button積雪割増3.ForeColor = System.Drawing.Color.Black
        Me.Button積雪割増3.Location = New System.Drawing.Point(170, 170)
        Me.Button積雪割増3.Name = "Button積雪割増3"
        Me.Button積雪割増3.Size = New System.Drawing.Size(100, 25)
        Me.Button積雪割増3.TabIndex = 52
        Me.Button積雪割増3.Tag = "3"
        Me.Button積雪割増3.Text = "設定・戻る"
        Me.Button積雪割増3.UseVisualStyleBackColor = False
        '
        'Button積雪割増2
        '
        Me.Button積雪割増2.BackColor = System.Drawing.SystemColors.Control
        Me.Button積雪割増2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button積雪割増2.ForeColor = System.Drawing.Color.Black
        Me.Button積雪割増2.Location = New System.Drawing.Point(30, 170)
        Me.Button積雪割増2.Name = "Button積雪割増2"
        Me.Button積雪割増2.Size = New System.Drawing.Size(100, 25)
        Me.Button積雪割増2.TabIndex = 51
        Me.Button積雪割増2.Tag = "2"
        Me.Button積雪割増2.Text = "計算"
        Me.Button積雪割増2.UseVisualStyleBackColor = False
        '
        'ListBox6
        '
        Me.ListBox6.FormattingEnabled = True
        Me.ListBox6.ItemHeight = 12
        Me.ListBox6.Location = New System.Drawing.Point(12, 306)
        Me.ListBox6.Name = "ListBox6"
        Me.ListBox6.Size = New System.Drawing.Size(52, 16)
        Me.ListBox6.Sorted = True
        Me.ListBox6.TabIndex = 47
        Me.ListBox6.Visible = False
        '
        'ListBox5
        '
        Me.ListBox5.FormattingEnabled = True
        Me.ListBox5.ItemHeight = 12
        Me.ListBox5.Location = New System.Drawing.Point(11, 287)
        Me.ListBox5.Name = "ListBox5"
        Me.ListBox5.Size = New System.Drawing.Size(52, 16)
        Me.ListBox5.Sorted = True
        Me.ListBox5.TabIndex = 48
        Me.ListBox5.Visible = False
        '
        'Panel計測
        '
        Me.Panel計測.BackColor = System.Drawing.Color.Teal
        Me.Panel計測.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel計測.Controls.Add(Me.Label306)
        Me.Panel計測.Controls.Add(Me.Label309)
        Me.Panel計測.Controls.Add(Me.Label計測表示)
        Me.Panel計測.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel計測.Location = New System.Drawing.Point(69, 185)
        Me.Panel計測.Name = "Panel計測"
        Me.Panel計測.Size = New System.Drawing.Size(160, 42)
        Me.Panel計測.TabIndex = 50
        Me.Panel計測.Visible = False
        '
        'Label306
        '
        Me.Label306.AutoSize = True
        Me.Label306.BackColor = System.Drawing.Color.Teal
        Me.Label306.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label306.ForeColor = System.Drawing.Color.White
        Me.Label306.Location = New System.Drawing.Point(130, 13)
        Me.Label306.Name = "Label306"
        Me.Label306.Size = New System.Drawing.Size(17, 12)
        Me.Label306.TabIndex = 16
        Me.Label306.Text = "mm"
        '
        'Label309
        '
        Me.Label309.AutoSize = True
        Me.Label309.ForeColor = System.Drawing.Color.White
        Me.Label309.Location = New System.Drawing.Point(5, 13)
        Me.Label309.Name = "Label309"
        Me.Label309.Size = New System.Drawing.Size(53, 12)
        Me.Label309.TabIndex = 15
        Me.Label309.Text = "計測距離"
        '
        'Label計測表示
        '
        Me.Label計測表示.BackColor = System.Drawing.Color.White
        Me.Label計測表示.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label計測表示.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label計測表示.Location = New System.Drawing.Point(65, 10)
        Me.Label計測表示.Name = "Label計測表示"
        Me.Label計測表示.Size = New System.Drawing.Size(60, 16)
        Me.Label計測表示.TabIndex = 14
        Me.Label計測表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(6, 371)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox1.TabIndex = 54
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(32, 373)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox2.TabIndex = 55
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'ListBox7
        '
        Me.ListBox7.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.ListBox7.FormattingEnabled = True
        Me.ListBox7.ItemHeight = 12
        Me.ListBox7.Location = New System.Drawing.Point(114, 302)
        Me.ListBox7.Name = "ListBox7"
        Me.ListBox7.Size = New System.Drawing.Size(450, 52)
        Me.ListBox7.TabIndex = 56
        Me.ListBox7.Visible = False
        '
        'ListBox8
        '
        Me.ListBox8.FormattingEnabled = True
        Me.ListBox8.ItemHeight = 12
        Me.ListBox8.Location = New System.Drawing.Point(9, 206)
        Me.ListBox8.Name = "ListBox8"
        Me.ListBox8.Size = New System.Drawing.Size(52, 16)
        Me.ListBox8.Sorted = True
        Me.ListBox8.TabIndex = 57
        Me.ListBox8.Visible = False
        '
        'maincad
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(984, 750)
        Me.Controls.Add(Me.Panel壁仕様変更表)
        Me.Controls.Add(Me.Panel壁仕様設定新)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Panel壁仕様複写)
        Me.Controls.Add(Me.Panel積雪割増)
        Me.Controls.Add(Me.Panel精密荷重設定)
        Me.Controls.Add(Me.ListBox8)
        Me.Controls.Add(Me.ListBox7)
        Me.Controls.Add(Me.Panel進捗)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panelドラッグドロップ)
        Me.Controls.Add(Me.Panel部屋名編集)
        Me.Controls.Add(Me.Panel計測)
        Me.Controls.Add(Me.ListBox5)
        Me.Controls.Add(Me.ListBox6)
        Me.Controls.Add(Me.Group精密Box)
        Me.Controls.Add(Me.Panel上部構造評点)
        Me.Controls.Add(Me.Panel耐震Converter)
        Me.Controls.Add(Me.Panel形状割係)
        Me.Controls.Add(Me.Panel計算内容変更)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.List室名一覧)
        Me.Controls.Add(Me.ListBox4)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.Group特筋かい)
        Me.Controls.Add(Me.Group特壁倍率)
        Me.Controls.Add(Me.Panel筋かい表)
        Me.Controls.Add(Me.Group原点)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Panel上下階枠)
        Me.Controls.Add(Me.Panelグリッド分割)
        Me.Controls.Add(Me.Panel入力状態)
        Me.Controls.Add(Me.Button接合金物一覧)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel座標面積)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.sub_bord)
        Me.Controls.Add(Me.ShigutiMainBord)
        Me.Controls.Add(Me.main_bord)
        Me.Controls.Add(Me.Panel属性移動)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "maincad"
        Me.Text = "耐震Check5"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel部屋名編集.ResumeLayout(False)
        Me.Panel部屋名編集.PerformLayout()
        Me.Panel座標面積.ResumeLayout(False)
        Me.Panel座標面積.PerformLayout()
        Me.Panelドラッグドロップ.ResumeLayout(False)
        Me.Panelドラッグドロップ.PerformLayout()
        Me.Panel筋かい表.ResumeLayout(False)
        Me.GroupBox54.ResumeLayout(False)
        Me.GroupBox54.PerformLayout()
        Me.GroupBox43.ResumeLayout(False)
        Me.GroupBox43.PerformLayout()
        Me.Panel入力状態.ResumeLayout(False)
        Me.ShigutiMainBord.ResumeLayout(False)
        CType(Me.ShigutiSubBord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panelグリッド分割.ResumeLayout(False)
        Me.Panel上下階枠.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel設計概要.ResumeLayout(False)
        Me.Group必要耐力精密.ResumeLayout(False)
        Me.Group必要耐力精密.PerformLayout()
        Me.GroupBox39.ResumeLayout(False)
        Me.Group上部構造評点精密.ResumeLayout(False)
        Me.Group上部構造評点精密.PerformLayout()
        Me.Group上部構造評点一般.ResumeLayout(False)
        Me.Group上部構造評点一般.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Group必要耐力一般.ResumeLayout(False)
        Me.Group必要耐力一般.PerformLayout()
        Me.Group切り上げ.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.Group最深積雪量.ResumeLayout(False)
        Me.Group最深積雪量.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.Group床仕様.ResumeLayout(False)
        Me.Group接合部仕様.ResumeLayout(False)
        Me.Panel精密接合部仕様.ResumeLayout(False)
        Me.Panel接合３階.ResumeLayout(False)
        Me.Panel接合３階.PerformLayout()
        Me.Panel接合２階.ResumeLayout(False)
        Me.Panel接合２階.PerformLayout()
        Me.Panel接合１階.ResumeLayout(False)
        Me.Panel接合１階.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.Group制震金具.ResumeLayout(False)
        Me.GroupBox36.ResumeLayout(False)
        Me.GroupBox36.PerformLayout()
        Me.GroupBox35.ResumeLayout(False)
        Me.GroupBox35.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel特殊壁.ResumeLayout(False)
        CType(Me.Picture特殊壁, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Group無開口壁率.ResumeLayout(False)
        Me.Group無開口壁率Y.ResumeLayout(False)
        Me.Group無開口壁率Y.PerformLayout()
        Me.Group無開口壁率X.ResumeLayout(False)
        Me.Group無開口壁率X.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.Group劣化低減係数.ResumeLayout(False)
        Me.Group劣化低減係数.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox34.ResumeLayout(False)
        Me.GroupBox34.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox31.PerformLayout()
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.Panel床面積.ResumeLayout(False)
        Me.Group壁率比面積.ResumeLayout(False)
        Me.Group壁率比面積３階.ResumeLayout(False)
        Me.Group壁率比面積３階.PerformLayout()
        CType(Me.Numeric３階壁率面積右, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric３階壁率面積左, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric３階壁率面積下, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric３階壁率面積上, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Group壁率比面積２階.ResumeLayout(False)
        Me.Group壁率比面積２階.PerformLayout()
        CType(Me.Numeric２階壁率面積右, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric２階壁率面積左, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric２階壁率面積下, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric２階壁率面積上, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Group壁率比面積１階.ResumeLayout(False)
        Me.Group壁率比面積１階.PerformLayout()
        CType(Me.Numeric１階壁率面積右, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric１階壁率面積左, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric１階壁率面積下, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric１階壁率面積上, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox49.ResumeLayout(False)
        Me.GroupBox49.PerformLayout()
        Me.Group支持重量計算.ResumeLayout(False)
        Me.Group支持重量計算.PerformLayout()
        CType(Me.Numeric３階考無床, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric３階吹抜, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric３階小屋裏, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric３階床面積, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric２階考無置換床, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric２階考無床, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric２階吹抜, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric２階ＯＨ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric２階ＢＡＬ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric２階小屋裏, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric２階床面積, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric１階考無置換床, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric１階ポーチ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric１階ＯＨ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric１階ＢＡＬ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric１階小屋裏, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric１階床面積, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox33.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.GroupBox51.ResumeLayout(False)
        Me.GroupBox51.PerformLayout()
        Me.GroupBox50.ResumeLayout(False)
        Me.GroupBox50.PerformLayout()
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox32.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.Group特殊床倍率.ResumeLayout(False)
        Me.Group特殊床倍率.PerformLayout()
        Me.Panel壁仕様複写.ResumeLayout(False)
        Me.GroupBox38.ResumeLayout(False)
        Me.GroupBox38.PerformLayout()
        Me.GroupBox52.ResumeLayout(False)
        Me.Group原点.ResumeLayout(False)
        Me.Panel属性移動.ResumeLayout(False)
        Me.Panel属性移動.PerformLayout()
        Me.Panel進捗.ResumeLayout(False)
        Me.Panel進捗.PerformLayout()
        Me.Group特壁倍率.ResumeLayout(False)
        Me.Group特壁倍率.PerformLayout()
        Me.Group特筋かい.ResumeLayout(False)
        Me.Group特筋かい.PerformLayout()
        CType(Me.main_bord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sub_bord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel計算内容変更.ResumeLayout(False)
        Me.Panel計算内容変更.PerformLayout()
        Me.Panel形状割係.ResumeLayout(False)
        Me.Panel形状割係.PerformLayout()
        Me.Panel壁仕様設定新.ResumeLayout(False)
        Me.Panel壁仕様設定新.PerformLayout()
        Me.Group接合仕様低減.ResumeLayout(False)
        Me.Group接合仕様低減.PerformLayout()
        Me.Panel壁仕様変更表.ResumeLayout(False)
        Me.Panel壁仕様変更表.PerformLayout()
        Me.GroupBox37.ResumeLayout(False)
        Me.GroupBox37.PerformLayout()
        Me.GroupBox40.ResumeLayout(False)
        Me.GroupBox40.PerformLayout()
        Me.Panel耐震Converter.ResumeLayout(False)
        Me.Panel精密荷重設定.ResumeLayout(False)
        Me.Panel精密荷重設定.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox44.ResumeLayout(False)
        Me.GroupBox44.PerformLayout()
        Me.GroupBox42.ResumeLayout(False)
        Me.GroupBox42.PerformLayout()
        Me.GroupBox41.ResumeLayout(False)
        Me.GroupBox41.PerformLayout()
        Me.Panel上部構造評点.ResumeLayout(False)
        Me.GroupBox45.ResumeLayout(False)
        Me.GroupBox46.ResumeLayout(False)
        Me.Group精密開口.ResumeLayout(False)
        Me.GroupBox48.ResumeLayout(False)
        Me.Group精密接合.ResumeLayout(False)
        Me.Group精密基礎.ResumeLayout(False)
        Me.Group精密劣化.ResumeLayout(False)
        Me.Group精密Box.ResumeLayout(False)
        Me.Panel積雪割増.ResumeLayout(False)
        Me.Panel積雪割増.PerformLayout()
        Me.Panel計測.ResumeLayout(False)
        Me.Panel計測.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
