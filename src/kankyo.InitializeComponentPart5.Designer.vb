Partial Class kankyo
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'Label146
        '
        Me.Label146.TabIndex = 21
        Me.Label146.Text = "8.5"
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.BackColor = System.Drawing.SystemColors.Control
        Me.Label145.Location = New System.Drawing.Point(123, 96)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(23, 12)
        Me.Label145.TabIndex = 20
        Me.Label145.Text = "7.5"
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.BackColor = System.Drawing.SystemColors.Control
        Me.Label144.Location = New System.Drawing.Point(123, 76)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(23, 12)
        Me.Label144.TabIndex = 19
        Me.Label144.Text = "5.1"
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.BackColor = System.Drawing.SystemColors.Control
        Me.Label143.Location = New System.Drawing.Point(123, 56)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(23, 12)
        Me.Label143.TabIndex = 18
        Me.Label143.Text = "3.4"
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.BackColor = System.Drawing.SystemColors.Control
        Me.Label142.Location = New System.Drawing.Point(123, 36)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(23, 12)
        Me.Label142.TabIndex = 17
        Me.Label142.Text = "0.0"
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.BackColor = System.Drawing.SystemColors.Control
        Me.Label141.Location = New System.Drawing.Point(6, 236)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(41, 12)
        Me.Label141.TabIndex = 16
        Me.Label141.Text = "5.6 超"
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.BackColor = System.Drawing.SystemColors.Control
        Me.Label140.Location = New System.Drawing.Point(6, 216)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(53, 12)
        Me.Label140.TabIndex = 15
        Me.Label140.Text = "5.6 以下"
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.BackColor = System.Drawing.SystemColors.Control
        Me.Label139.Location = New System.Drawing.Point(6, 196)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(53, 12)
        Me.Label139.TabIndex = 14
        Me.Label139.Text = "4.7 以下"
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.BackColor = System.Drawing.SystemColors.Control
        Me.Label138.Location = New System.Drawing.Point(6, 176)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(53, 12)
        Me.Label138.TabIndex = 13
        Me.Label138.Text = "3.7 以下"
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.BackColor = System.Drawing.SystemColors.Control
        Me.Label137.Location = New System.Drawing.Point(6, 156)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(53, 12)
        Me.Label137.TabIndex = 12
        Me.Label137.Text = "2.8 以下"
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.BackColor = System.Drawing.SystemColors.Control
        Me.Label136.Location = New System.Drawing.Point(6, 136)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(53, 12)
        Me.Label136.TabIndex = 11
        Me.Label136.Text = "1.8 以下"
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.BackColor = System.Drawing.SystemColors.Control
        Me.Label135.Location = New System.Drawing.Point(6, 116)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(53, 12)
        Me.Label135.TabIndex = 10
        Me.Label135.Text = "1.6 以下"
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.BackColor = System.Drawing.SystemColors.Control
        Me.Label134.Location = New System.Drawing.Point(6, 96)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(53, 12)
        Me.Label134.TabIndex = 9
        Me.Label134.Text = "1.4 以下"
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.BackColor = System.Drawing.SystemColors.Control
        Me.Label133.Location = New System.Drawing.Point(6, 76)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(53, 12)
        Me.Label133.TabIndex = 8
        Me.Label133.Text = "1.0 以下"
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.BackColor = System.Drawing.SystemColors.Control
        Me.Label132.Location = New System.Drawing.Point(6, 56)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(53, 12)
        Me.Label132.TabIndex = 7
        Me.Label132.Text = "0.65以下"
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.BackColor = System.Drawing.SystemColors.Control
        Me.Label131.Location = New System.Drawing.Point(6, 36)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(53, 12)
        Me.Label131.TabIndex = 6
        Me.Label131.Text = "0.0 以下"
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.BackColor = System.Drawing.SystemColors.Control
        Me.Label130.Location = New System.Drawing.Point(518, 15)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(29, 12)
        Me.Label130.TabIndex = 5
        Me.Label130.Text = "２階"
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.BackColor = System.Drawing.SystemColors.Control
        Me.Label129.Location = New System.Drawing.Point(472, 15)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(29, 12)
        Me.Label129.TabIndex = 4
        Me.Label129.Text = "１階"
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.BackColor = System.Drawing.SystemColors.Control
        Me.Label128.Location = New System.Drawing.Point(274, 15)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(41, 12)
        Me.Label128.TabIndex = 3
        Me.Label128.Text = "金物等"
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.BackColor = System.Drawing.SystemColors.Control
        Me.Label127.Location = New System.Drawing.Point(105, 15)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(53, 12)
        Me.Label127.TabIndex = 2
        Me.Label127.Text = "必要耐力"
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.BackColor = System.Drawing.SystemColors.Control
        Me.Label126.Location = New System.Drawing.Point(69, 15)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(29, 12)
        Me.Label126.TabIndex = 1
        Me.Label126.Text = "符号"
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.BackColor = System.Drawing.SystemColors.Control
        Me.Label125.Location = New System.Drawing.Point(21, 15)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(29, 12)
        Me.Label125.TabIndex = 0
        Me.Label125.Text = "Ｎ値"
        '
        'Button金物等Def
        '
        Me.Button金物等Def.Location = New System.Drawing.Point(446, 10)
        Me.Button金物等Def.Name = "Button金物等Def"
        Me.Button金物等Def.Size = New System.Drawing.Size(80, 22)
        Me.Button金物等Def.TabIndex = 70
        Me.Button金物等Def.Text = "金物等 Def"
        Me.Button金物等Def.UseVisualStyleBackColor = True
        '
        'kankyo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(574, 686)
        Me.Controls.Add(Me.GroupBox75)
        Me.Controls.Add(Me.Buttonキャンセル)
        Me.Controls.Add(Me.Button設定)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "kankyo"
        Me.ShowInTaskbar = False
        Me.Text = "　環境設定"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox81.ResumeLayout(False)
        Me.GroupBox79.ResumeLayout(False)
        Me.GroupBox79.PerformLayout()
        Me.GroupBox77.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox80.ResumeLayout(False)
        Me.GroupBox80.PerformLayout()
        Me.GroupBox39.ResumeLayout(False)
        Me.GroupBox39.PerformLayout()
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox31.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.GroupBox42.ResumeLayout(False)
        Me.GroupBox44.ResumeLayout(False)
        Me.GroupBox44.PerformLayout()
        Me.GroupBox43.ResumeLayout(False)
        Me.GroupBox43.PerformLayout()
        Me.GroupBox71.ResumeLayout(False)
        Me.GroupBox71.PerformLayout()
        Me.GroupBox65.ResumeLayout(False)
        Me.GroupBox68.ResumeLayout(False)
        Me.GroupBox66.ResumeLayout(False)
        Me.GroupBox66.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox40.ResumeLayout(False)
        Me.GroupBox40.PerformLayout()
        Me.GroupBox37.ResumeLayout(False)
        Me.GroupBox37.PerformLayout()
        Me.GroupBox34.ResumeLayout(False)
        Me.GroupBox34.PerformLayout()
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox32.PerformLayout()
        Me.GroupBox36.ResumeLayout(False)
        Me.GroupBox36.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.GroupBox35.ResumeLayout(False)
        Me.GroupBox35.PerformLayout()
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox33.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.Group壁仕様算定.ResumeLayout(False)
        Me.Group壁仕様算定.PerformLayout()
        Me.GroupBox38.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox41.ResumeLayout(False)
        Me.GroupBox41.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.GroupBox73.ResumeLayout(False)
        Me.GroupBox73.PerformLayout()
        Me.GroupBox72.ResumeLayout(False)
        Me.GroupBox75.ResumeLayout(False)
        Me.GroupBox75.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
