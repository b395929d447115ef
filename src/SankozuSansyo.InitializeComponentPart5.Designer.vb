Partial Class SankozuSansyo
    Inherits System.Windows.Forms.Form

    'メモ : 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'Radio調査火合板３
        '
        Me.Radio調査火合板３.Size = New System.Drawing.Size(71, 16)
        Me.Radio調査火合板３.TabIndex = 3
        Me.Radio調査火合板３.TabStop = True
        Me.Radio調査火合板３.Text = "調査不可"
        Me.Radio調査火合板３.UseVisualStyleBackColor = False
        '
        'Radio調査火合板２
        '
        Me.Radio調査火合板２.AutoSize = True
        Me.Radio調査火合板２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査火合板２.Location = New System.Drawing.Point(18, 28)
        Me.Radio調査火合板２.Name = "Radio調査火合板２"
        Me.Radio調査火合板２.Size = New System.Drawing.Size(59, 16)
        Me.Radio調査火合板２.TabIndex = 2
        Me.Radio調査火合板２.TabStop = True
        Me.Radio調査火合板２.Text = "合板無"
        Me.Radio調査火合板２.UseVisualStyleBackColor = False
        '
        'Radio調査火合板１
        '
        Me.Radio調査火合板１.AutoSize = True
        Me.Radio調査火合板１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査火合板１.Location = New System.Drawing.Point(18, 10)
        Me.Radio調査火合板１.Name = "Radio調査火合板１"
        Me.Radio調査火合板１.Size = New System.Drawing.Size(59, 16)
        Me.Radio調査火合板１.TabIndex = 1
        Me.Radio調査火合板１.TabStop = True
        Me.Radio調査火合板１.Text = "合板有"
        Me.Radio調査火合板１.UseVisualStyleBackColor = False
        '
        'GroupBox32
        '
        Me.GroupBox32.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox32.Controls.Add(Me.GroupBox34)
        Me.GroupBox32.Controls.Add(Me.Radio調査火打１３)
        Me.GroupBox32.Controls.Add(Me.Radio調査火打１２)
        Me.GroupBox32.Controls.Add(Me.Radio調査火打１１)
        Me.GroupBox32.ForeColor = System.Drawing.Color.Black
        Me.GroupBox32.Location = New System.Drawing.Point(374, 415)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(256, 65)
        Me.GroupBox32.TabIndex = 29
        Me.GroupBox32.TabStop = False
        '
        'GroupBox34
        '
        Me.GroupBox34.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox34.Controls.Add(Me.Radio調査火打２２)
        Me.GroupBox34.Controls.Add(Me.Radio調査火打２１)
        Me.GroupBox34.ForeColor = System.Drawing.Color.Black
        Me.GroupBox34.Location = New System.Drawing.Point(130, 0)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(126, 55)
        Me.GroupBox34.TabIndex = 20
        Me.GroupBox34.TabStop = False
        '
        'Radio調査火打２２
        '
        Me.Radio調査火打２２.AutoSize = True
        Me.Radio調査火打２２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査火打２２.Location = New System.Drawing.Point(18, 28)
        Me.Radio調査火打２２.Name = "Radio調査火打２２"
        Me.Radio調査火打２２.Size = New System.Drawing.Size(59, 16)
        Me.Radio調査火打２２.TabIndex = 2
        Me.Radio調査火打２２.TabStop = True
        Me.Radio調査火打２２.Text = "金物無"
        Me.Radio調査火打２２.UseVisualStyleBackColor = False
        '
        'Radio調査火打２１
        '
        Me.Radio調査火打２１.AutoSize = True
        Me.Radio調査火打２１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査火打２１.Location = New System.Drawing.Point(18, 10)
        Me.Radio調査火打２１.Name = "Radio調査火打２１"
        Me.Radio調査火打２１.Size = New System.Drawing.Size(59, 16)
        Me.Radio調査火打２１.TabIndex = 1
        Me.Radio調査火打２１.TabStop = True
        Me.Radio調査火打２１.Text = "金物有"
        Me.Radio調査火打２１.UseVisualStyleBackColor = False
        '
        'Radio調査火打１３
        '
        Me.Radio調査火打１３.AutoSize = True
        Me.Radio調査火打１３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査火打１３.Location = New System.Drawing.Point(18, 46)
        Me.Radio調査火打１３.Name = "Radio調査火打１３"
        Me.Radio調査火打１３.Size = New System.Drawing.Size(71, 16)
        Me.Radio調査火打１３.TabIndex = 3
        Me.Radio調査火打１３.TabStop = True
        Me.Radio調査火打１３.Text = "調査不可"
        Me.Radio調査火打１３.UseVisualStyleBackColor = False
        '
        'Radio調査火打１２
        '
        Me.Radio調査火打１２.AutoSize = True
        Me.Radio調査火打１２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査火打１２.Location = New System.Drawing.Point(18, 28)
        Me.Radio調査火打１２.Name = "Radio調査火打１２"
        Me.Radio調査火打１２.Size = New System.Drawing.Size(71, 16)
        Me.Radio調査火打１２.TabIndex = 2
        Me.Radio調査火打１２.TabStop = True
        Me.Radio調査火打１２.Text = "火打ち無"
        Me.Radio調査火打１２.UseVisualStyleBackColor = False
        '
        'Radio調査火打１１
        '
        Me.Radio調査火打１１.AutoSize = True
        Me.Radio調査火打１１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査火打１１.Location = New System.Drawing.Point(18, 10)
        Me.Radio調査火打１１.Name = "Radio調査火打１１"
        Me.Radio調査火打１１.Size = New System.Drawing.Size(71, 16)
        Me.Radio調査火打１１.TabIndex = 1
        Me.Radio調査火打１１.TabStop = True
        Me.Radio調査火打１１.Text = "火打ち有"
        Me.Radio調査火打１１.UseVisualStyleBackColor = False
        '
        'Label88
        '
        Me.Label88.BackColor = System.Drawing.SystemColors.Control
        Me.Label88.Location = New System.Drawing.Point(135, 570)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(225, 28)
        Me.Label88.TabIndex = 28
        Me.Label88.Text = "吹き抜け面積、吹き抜け部分の対策、補強の有無"
        '
        'Label87
        '
        Me.Label87.BackColor = System.Drawing.SystemColors.Control
        Me.Label87.Location = New System.Drawing.Point(135, 473)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(225, 28)
        Me.Label87.TabIndex = 27
        Me.Label87.Text = "（火打ちの有無、床板は合板か、金物は充分使用されているか）"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.BackColor = System.Drawing.SystemColors.Control
        Me.Label86.Location = New System.Drawing.Point(19, 655)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(77, 12)
        Me.Label86.TabIndex = 26
        Me.Label86.Text = "下屋、増築部"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.BackColor = System.Drawing.SystemColors.Control
        Me.Label85.Location = New System.Drawing.Point(135, 458)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(65, 12)
        Me.Label85.TabIndex = 25
        Me.Label85.Text = "床仕様区分"
        '
        'Label84
        '
        Me.Label84.BackColor = System.Drawing.SystemColors.Control
        Me.Label84.Location = New System.Drawing.Point(53, 561)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(15, 50)
        Me.Label84.TabIndex = 24
        Me.Label84.Text = "吹抜部分"
        '
        'Label83
        '
        Me.Label83.BackColor = System.Drawing.SystemColors.Control
        Me.Label83.Location = New System.Drawing.Point(53, 439)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(15, 79)
        Me.Label83.TabIndex = 23
        Me.Label83.Text = "床面・小屋面"
        '
        'Label82
        '
        Me.Label82.BackColor = System.Drawing.SystemColors.Control
        Me.Label82.Location = New System.Drawing.Point(19, 439)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(15, 98)
        Me.Label82.TabIndex = 22
        Me.Label82.Text = "水平剛性の確保"
        '
        'Label81
        '
        Me.Label81.BackColor = System.Drawing.SystemColors.Control
        Me.Label81.Location = New System.Drawing.Point(506, 368)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(251, 28)
        Me.Label81.TabIndex = 21
        Me.Label81.Text = "※H12建告第1460号に適合する仕様の金具のある場合は「金物有」にﾁｪｯｸ"
        '
        'GroupBox31
        '
        Me.GroupBox31.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox31.Controls.Add(Me.Radio調査筋金３)
        Me.GroupBox31.Controls.Add(Me.Radio調査筋金２)
        Me.GroupBox31.Controls.Add(Me.Radio調査筋金１)
        Me.GroupBox31.ForeColor = System.Drawing.Color.Black
        Me.GroupBox31.Location = New System.Drawing.Point(374, 345)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(126, 65)
        Me.GroupBox31.TabIndex = 20
        Me.GroupBox31.TabStop = False
        '
        'Radio調査筋金３
        '
        Me.Radio調査筋金３.AutoSize = True
        Me.Radio調査筋金３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査筋金３.Location = New System.Drawing.Point(18, 46)
        Me.Radio調査筋金３.Name = "Radio調査筋金３"
        Me.Radio調査筋金３.Size = New System.Drawing.Size(71, 16)
        Me.Radio調査筋金３.TabIndex = 3
        Me.Radio調査筋金３.TabStop = True
        Me.Radio調査筋金３.Text = "調査不可"
        Me.Radio調査筋金３.UseVisualStyleBackColor = False
        '
        'Radio調査筋金２
        '
        Me.Radio調査筋金２.AutoSize = True
        Me.Radio調査筋金２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査筋金２.Location = New System.Drawing.Point(18, 28)
        Me.Radio調査筋金２.Name = "Radio調査筋金２"
        Me.Radio調査筋金２.Size = New System.Drawing.Size(59, 16)
        Me.Radio調査筋金２.TabIndex = 2
        Me.Radio調査筋金２.TabStop = True
        Me.Radio調査筋金２.Text = "金物無"
        Me.Radio調査筋金２.UseVisualStyleBackColor = False
        '
        'Radio調査筋金１
        '
        Me.Radio調査筋金１.AutoSize = True
        Me.Radio調査筋金１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査筋金１.Location = New System.Drawing.Point(18, 10)
        Me.Radio調査筋金１.Name = "Radio調査筋金１"
        Me.Radio調査筋金１.Size = New System.Drawing.Size(59, 16)
        Me.Radio調査筋金１.TabIndex = 1
        Me.Radio調査筋金１.TabStop = True
        Me.Radio調査筋金１.Text = "金物有"
        Me.Radio調査筋金１.UseVisualStyleBackColor = False
        '
        'GroupBox30
        '
        Me.GroupBox30.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox30.Controls.Add(Me.Radio調査足固３)
        Me.GroupBox30.Controls.Add(Me.Radio調査足固２)
        Me.GroupBox30.Controls.Add(Me.Radio調査足固１)
        Me.GroupBox30.ForeColor = System.Drawing.Color.Black
        Me.GroupBox30.Location = New System.Drawing.Point(374, 275)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(126, 65)
        Me.GroupBox30.TabIndex = 19
        Me.GroupBox30.TabStop = False
        '
        'Radio調査足固３
        '
        Me.Radio調査足固３.AutoSize = True
        Me.Radio調査足固３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査足固３.Location = New System.Drawing.Point(18, 46)
        Me.Radio調査足固３.Name = "Radio調査足固３"
        Me.Radio調査足固３.Size = New System.Drawing.Size(71, 16)
        Me.Radio調査足固３.TabIndex = 3
        Me.Radio調査足固３.TabStop = True
        Me.Radio調査足固３.Text = "調査不可"
        Me.Radio調査足固３.UseVisualStyleBackColor = False
        '
        'Radio調査足固２
        '
        Me.Radio調査足固２.AutoSize = True
        Me.Radio調査足固２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査足固２.Location = New System.Drawing.Point(18, 28)
        Me.Radio調査足固２.Name = "Radio調査足固２"
        Me.Radio調査足固２.Size = New System.Drawing.Size(71, 16)
        Me.Radio調査足固２.TabIndex = 2
        Me.Radio調査足固２.TabStop = True
        Me.Radio調査足固２.Text = "足固め無"
        Me.Radio調査足固２.UseVisualStyleBackColor = False
        '
        'Radio調査足固１
        '
        Me.Radio調査足固１.AutoSize = True
        Me.Radio調査足固１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査足固１.Location = New System.Drawing.Point(18, 10)
        Me.Radio調査足固１.Name = "Radio調査足固１"
        Me.Radio調査足固１.Size = New System.Drawing.Size(71, 16)
        Me.Radio調査足固１.TabIndex = 1
        Me.Radio調査足固１.TabStop = True
        Me.Radio調査足固１.Text = "足固め有"
        Me.Radio調査足固１.UseVisualStyleBackColor = False
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.BackColor = System.Drawing.SystemColors.Control
        Me.Label80.Location = New System.Drawing.Point(508, 305)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(209, 12)
        Me.Label80.TabIndex = 18
        Me.Label80.Text = "布基礎、土台のない形式の場合に調査"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.BackColor = System.Drawing.SystemColors.Control
        Me.Label79.Location = New System.Drawing.Point(135, 375)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(137, 12)
        Me.Label79.TabIndex = 17
        Me.Label79.Text = "筋かい端部の金物の有無"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.BackColor = System.Drawing.SystemColors.Control
        Me.Label78.Location = New System.Drawing.Point(135, 305)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(221, 12)
        Me.Label78.TabIndex = 16
        Me.Label78.Text = "足固め、根がらみ等で固められているか"
        '
        'Label77
        '
        Me.Label77.BackColor = System.Drawing.SystemColors.Control
        Me.Label77.Location = New System.Drawing.Point(95, 400)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(15, 50)
        Me.Label77.TabIndex = 15
        Me.Label77.Text = "接合方法"
        '
        'GroupBox28
        '
        Me.GroupBox28.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox28.Controls.Add(Me.GroupBox29)
        Me.GroupBox28.Controls.Add(Me.Radio調査軸接合１３)
        Me.GroupBox28.Controls.Add(Me.Radio調査軸接合１２)
        Me.GroupBox28.Controls.Add(Me.Radio調査軸接合１１)
        Me.GroupBox28.ForeColor = System.Drawing.Color.Black
        Me.GroupBox28.Location = New System.Drawing.Point(374, 113)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(387, 157)
        Me.GroupBox28.TabIndex = 14
        Me.GroupBox28.TabStop = False
        '
        'GroupBox29
        '
        Me.GroupBox29.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox29.Controls.Add(Me.Radio調査軸接合２４)
        Me.GroupBox29.Controls.Add(Me.Radio調査軸接合２３)
        Me.GroupBox29.Controls.Add(Me.Radio調査軸接合２２)
        Me.GroupBox29.Controls.Add(Me.Radio調査軸接合２１)
        Me.GroupBox29.ForeColor = System.Drawing.Color.Black
        Me.GroupBox29.Location = New System.Drawing.Point(106, 0)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(281, 123)
        Me.GroupBox29.TabIndex = 14
        Me.GroupBox29.TabStop = False
        '
        'Radio調査軸接合２４
        '
        Me.Radio調査軸接合２４.AutoSize = True
        Me.Radio調査軸接合２４.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査軸接合２４.Location = New System.Drawing.Point(15, 103)
        Me.Radio調査軸接合２４.Name = "Radio調査軸接合２４"
        Me.Radio調査軸接合２４.Size = New System.Drawing.Size(215, 16)
        Me.Radio調査軸接合２４.TabIndex = 4
        Me.Radio調査軸接合２４.TabStop = True
        Me.Radio調査軸接合２４.Text = "Ⅳ：ほぞ差し、釘打ち、かすがい等"
        Me.Radio調査軸接合２４.UseVisualStyleBackColor = False
        '
        'Radio調査軸接合２３
        '
        Me.Radio調査軸接合２３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査軸接合２３.Location = New System.Drawing.Point(15, 65)
        Me.Radio調査軸接合２３.Name = "Radio調査軸接合２３"
        Me.Radio調査軸接合２３.Size = New System.Drawing.Size(258, 35)
        Me.Radio調査軸接合２３.TabIndex = 3
        Me.Radio調査軸接合２３.TabStop = True
        Me.Radio調査軸接合２３.Text = "Ⅲ：　ほぞ差し、釘打ち、かすがい等（構面の両端が通し柱の場合）"
        Me.Radio調査軸接合２３.UseVisualStyleBackColor = False
        '
        'Radio調査軸接合２２
        '
        Me.Radio調査軸接合２２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査軸接合２２.Location = New System.Drawing.Point(15, 28)
        Me.Radio調査軸接合２２.Name = "Radio調査軸接合２２"
        Me.Radio調査軸接合２２.Size = New System.Drawing.Size(257, 34)
        Me.Radio調査軸接合２２.TabIndex = 2
        Me.Radio調査軸接合２２.TabStop = True
        Me.Radio調査軸接合２２.Text = "Ⅱ：　羽子板ﾎﾞﾙﾄ、山形ﾌﾟﾚｰﾄVP、かど金物CP-T、CP-L、込み栓"
        Me.Radio調査軸接合２２.UseVisualStyleBackColor = False
        '
        'Radio調査軸接合２１
        '
        Me.Radio調査軸接合２１.AutoSize = True
        Me.Radio調査軸接合２１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査軸接合２１.Location = New System.Drawing.Point(15, 10)
        Me.Radio調査軸接合２１.Name = "Radio調査軸接合２１"
        Me.Radio調査軸接合２１.Size = New System.Drawing.Size(233, 16)
        Me.Radio調査軸接合２１.TabIndex = 1
        Me.Radio調査軸接合２１.TabStop = True
        Me.Radio調査軸接合２１.Text = "Ⅰ：　H12建告第1460号に適合する仕様"
        Me.Radio調査軸接合２１.UseVisualStyleBackColor = False
        '
        'Radio調査軸接合１３
        '
        Me.Radio調査軸接合１３.AutoSize = True
        Me.Radio調査軸接合１３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査軸接合１３.Location = New System.Drawing.Point(18, 135)
        Me.Radio調査軸接合１３.Name = "Radio調査軸接合１３"
        Me.Radio調査軸接合１３.Size = New System.Drawing.Size(71, 16)
        Me.Radio調査軸接合１３.TabIndex = 3
        Me.Radio調査軸接合１３.TabStop = True
        Me.Radio調査軸接合１３.Text = "調査不可"
        Me.Radio調査軸接合１３.UseVisualStyleBackColor = False
        '
        'Radio調査軸接合１２
        '
        Me.Radio調査軸接合１２.AutoSize = True
        Me.Radio調査軸接合１２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査軸接合１２.Location = New System.Drawing.Point(18, 113)
        Me.Radio調査軸接合１２.Name = "Radio調査軸接合１２"
        Me.Radio調査軸接合１２.Size = New System.Drawing.Size(59, 16)
        Me.Radio調査軸接合１２.TabIndex = 2
        Me.Radio調査軸接合１２.TabStop = True
        Me.Radio調査軸接合１２.Text = "金物無"
        Me.Radio調査軸接合１２.UseVisualStyleBackColor = False
        '
        'Radio調査軸接合１１
        '
        Me.Radio調査軸接合１１.AutoSize = True
        Me.Radio調査軸接合１１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査軸接合１１.Location = New System.Drawing.Point(18, 10)
        Me.Radio調査軸接合１１.Name = "Radio調査軸接合１１"
        Me.Radio調査軸接合１１.Size = New System.Drawing.Size(59, 16)
        Me.Radio調査軸接合１１.TabIndex = 1
        Me.Radio調査軸接合１１.TabStop = True
        Me.Radio調査軸接合１１.Text = "金物有"
        Me.Radio調査軸接合１１.UseVisualStyleBackColor = False
        '
        'GroupBox27
        '
        Me.GroupBox27.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox27.Controls.Add(Me.Radio調査軸欠割２３)
        Me.GroupBox27.Controls.Add(Me.Radio調査軸欠割２２)
        Me.GroupBox27.Controls.Add(Me.Radio調査軸欠割２１)
        Me.GroupBox27.ForeColor = System.Drawing.Color.Black
        Me.GroupBox27.Location = New System.Drawing.Point(510, 43)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(126, 65)
        Me.GroupBox27.TabIndex = 13
        Me.GroupBox27.TabStop = False
        '
        'Radio調査軸欠割２３
        '
        Me.Radio調査軸欠割２３.AutoSize = True
        Me.Radio調査軸欠割２３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査軸欠割２３.Location = New System.Drawing.Point(18, 46)
        Me.Radio調査軸欠割２３.Name = "Radio調査軸欠割２３"
        Me.Radio調査軸欠割２３.Size = New System.Drawing.Size(71, 16)
        Me.Radio調査軸欠割２３.TabIndex = 3
        Me.Radio調査軸欠割２３.TabStop = True
        Me.Radio調査軸欠割２３.Text = "調査不可"
        Me.Radio調査軸欠割２３.UseVisualStyleBackColor = False
        '
        'Radio調査軸欠割２２
        '
        Me.Radio調査軸欠割２２.AutoSize = True
        Me.Radio調査軸欠割２２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査軸欠割２２.Location = New System.Drawing.Point(18, 28)
        Me.Radio調査軸欠割２２.Name = "Radio調査軸欠割２２"
        Me.Radio調査軸欠割２２.Size = New System.Drawing.Size(59, 16)
        Me.Radio調査軸欠割２２.TabIndex = 2
        Me.Radio調査軸欠割２２.TabStop = True
        Me.Radio調査軸欠割２２.Text = "割れ無"
        Me.Radio調査軸欠割２２.UseVisualStyleBackColor = False
        '
        'Radio調査軸欠割２１
        '
        Me.Radio調査軸欠割２１.AutoSize = True
        Me.Radio調査軸欠割２１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査軸欠割２１.Location = New System.Drawing.Point(18, 10)
        Me.Radio調査軸欠割２１.Name = "Radio調査軸欠割２１"
        Me.Radio調査軸欠割２１.Size = New System.Drawing.Size(59, 16)
        Me.Radio調査軸欠割２１.TabIndex = 1
        Me.Radio調査軸欠割２１.TabStop = True
        Me.Radio調査軸欠割２１.Text = "割れ有"
        Me.Radio調査軸欠割２１.UseVisualStyleBackColor = False
        '
        'GroupBox26
        '
        Me.GroupBox26.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox26.Controls.Add(Me.Radio調査軸欠割１３)
        Me.GroupBox26.Controls.Add(Me.Radio調査軸欠割１２)
        Me.GroupBox26.Controls.Add(Me.Radio調査軸欠割１１)
        Me.GroupBox26.ForeColor = System.Drawing.Color.Black
        Me.GroupBox26.Location = New System.Drawing.Point(374, 43)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(126, 65)
        Me.GroupBox26.TabIndex = 12
        Me.GroupBox26.TabStop = False
        '
        'Radio調査軸欠割１３
        '
        Me.Radio調査軸欠割１３.AutoSize = True
        Me.Radio調査軸欠割１３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査軸欠割１３.Location = New System.Drawing.Point(18, 46)
        Me.Radio調査軸欠割１３.Name = "Radio調査軸欠割１３"
        Me.Radio調査軸欠割１３.Size = New System.Drawing.Size(71, 16)
        Me.Radio調査軸欠割１３.TabIndex = 3
        Me.Radio調査軸欠割１３.TabStop = True
        Me.Radio調査軸欠割１３.Text = "調査不可"
        Me.Radio調査軸欠割１３.UseVisualStyleBackColor = False
        '
        'Radio調査軸欠割１２
        '
        Me.Radio調査軸欠割１２.AutoSize = True
        Me.Radio調査軸欠割１２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査軸欠割１２.Location = New System.Drawing.Point(18, 28)
        Me.Radio調査軸欠割１２.Name = "Radio調査軸欠割１２"
        Me.Radio調査軸欠割１２.Size = New System.Drawing.Size(83, 16)
        Me.Radio調査軸欠割１２.TabIndex = 2
        Me.Radio調査軸欠割１２.TabStop = True
        Me.Radio調査軸欠割１２.Text = "欠き込み無"
        Me.Radio調査軸欠割１２.UseVisualStyleBackColor = False
        '
        'Radio調査軸欠割１１
        '
        Me.Radio調査軸欠割１１.AutoSize = True
        Me.Radio調査軸欠割１１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio調査軸欠割１１.Location = New System.Drawing.Point(18, 10)
        Me.Radio調査軸欠割１１.Name = "Radio調査軸欠割１１"
        Me.Radio調査軸欠割１１.Size = New System.Drawing.Size(83, 16)
        Me.Radio調査軸欠割１１.TabIndex = 1
        Me.Radio調査軸欠割１１.TabStop = True
        Me.Radio調査軸欠割１１.Text = "欠き込み有"
        Me.Radio調査軸欠割１１.UseVisualStyleBackColor = False
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.BackColor = System.Drawing.SystemColors.Control
        Me.Label76.Location = New System.Drawing.Point(12, 375)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(65, 12)
        Me.Label76.TabIndex = 10
        Me.Label76.Text = "筋かい端部"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.SystemColors.Control
        Me.Label75.Location = New System.Drawing.Point(12, 305)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(53, 12)
        Me.Label75.TabIndex = 9
        Me.Label75.Text = "床下部分"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.SystemColors.Control
        Me.Label74.Location = New System.Drawing.Point(135, 67)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(161, 12)
        Me.Label74.TabIndex = 8
        Me.Label74.Text = "大きな欠き込み、割れの有無"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.SystemColors.Control
        Me.Label73.Location = New System.Drawing.Point(135, 163)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(137, 12)
        Me.Label73.TabIndex = 7
        Me.Label73.Text = "柱頭・柱脚接合部の仕様"
        '
        'Label72
        '
        Me.Label72.BackColor = System.Drawing.SystemColors.Control
        Me.Label72.Location = New System.Drawing.Point(95, 50)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(15, 150)
        Me.Label72.TabIndex = 6
        Me.Label72.Text = "部材の断面欠損・接合金物"
        '
        'Label71
        '
        Me.Label71.BackColor = System.Drawing.SystemColors.Control
        Me.Label71.Location = New System.Drawing.Point(36, 50)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(15, 150)
        Me.Label71.TabIndex = 5
        Me.Label71.Text = "構造耐力上　主要な軸組等"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.SystemColors.Control
        Me.Label70.Location = New System.Drawing.Point(527, 25)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(89, 12)
        Me.Label70.TabIndex = 4
        Me.Label70.Text = "調査実施・不可"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.SystemColors.Control
        Me.Label69.Location = New System.Drawing.Point(208, 25)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(53, 12)
        Me.Label69.TabIndex = 3
        Me.Label69.Text = "調査内容"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.SystemColors.Control
        Me.Label68.Location = New System.Drawing.Point(40, 25)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(41, 12)
        Me.Label68.TabIndex = 2
        Me.Label68.Text = "部位等"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.SystemColors.Control
        Me.Label67.Location = New System.Drawing.Point(28, 3)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(221, 12)
        Me.Label67.TabIndex = 1
        Me.Label67.Text = "※目視調査可能な部分において記入する"
        '
        'ShapeContainer3
        '
        Me.ShapeContainer3.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer3.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer3.Name = "ShapeContainer3"
        Me.ShapeContainer3.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape45, Me.LineShape44, Me.LineShape43, Me.LineShape42, Me.LineShape41, Me.LineShape40, Me.LineShape39, Me.LineShape38, Me.LineShape37, Me.LineShape36, Me.LineShape35, Me.LineShape34, Me.LineShape33, Me.LineShape32, Me.LineShape31, Me.LineShape30, Me.LineShape29, Me.LineShape28, Me.LineShape27, Me.LineShape26, Me.LineShape25})
        Me.ShapeContainer3.Size = New System.Drawing.Size(780, 920)
        Me.ShapeContainer3.TabIndex = 0
        Me.ShapeContainer3.TabStop = False
        '
        'LineShape45
        '
        Me.LineShape45.Name = "LineShape45"
        Me.LineShape45.X1 = 8
        Me.LineShape45.X2 = 766
        Me.LineShape45.Y1 = 692
        Me.LineShape45.Y2 = 692
        '
        'LineShape44
        '
        Me.LineShape44.Name = "LineShape44"
        Me.LineShape44.X1 = 8
        Me.LineShape44.X2 = 766
        Me.LineShape44.Y1 = 762
        Me.LineShape44.Y2 = 762
        '
        'LineShape43
        '
        Me.LineShape43.Name = "LineShape43"
        Me.LineShape43.X1 = 8
        Me.LineShape43.X2 = 766
        Me.LineShape43.Y1 = 900
        Me.LineShape43.Y2 = 900
        '
        'LineShape42
        '
        Me.LineShape42.Name = "LineShape42"
        Me.LineShape42.X1 = 8
        Me.LineShape42.X2 = 766
        Me.LineShape42.Y1 = 850
        Me.LineShape42.Y2 = 850
        '
        'LineShape41
        '
        Me.LineShape41.Name = "LineShape41"
        Me.LineShape41.X1 = 44
        Me.LineShape41.X2 = 44
        Me.LineShape41.Y1 = 412
        Me.LineShape41.Y2 = 622
        '
        'LineShape40
        '
        Me.LineShape40.Name = "LineShape40"
        Me.LineShape40.X1 = 126
        Me.LineShape40.X2 = 766
        Me.LineShape40.Y1 = 548
        Me.LineShape40.Y2 = 548
        '
        'LineShape39
        '
        Me.LineShape39.Name = "LineShape39"
        Me.LineShape39.X1 = 8
        Me.LineShape39.X2 = 766
        Me.LineShape39.Y1 = 622
        Me.LineShape39.Y2 = 622
        '
        'LineShape38
        '
        Me.LineShape38.Name = "LineShape38"
        Me.LineShape38.X1 = 44
        Me.LineShape38.X2 = 80
        Me.LineShape38.Y1 = 548
        Me.LineShape38.Y2 = 548
        '
        'LineShape37
        '
        Me.LineShape37.Name = "LineShape37"
        Me.LineShape37.X1 = 8
        Me.LineShape37.X2 = 80
        Me.LineShape37.Y1 = 412
        Me.LineShape37.Y2 = 412
        '
        'LineShape36
        '
        Me.LineShape36.Name = "LineShape36"
        Me.LineShape36.X1 = 126
        Me.LineShape36.X2 = 766
        Me.LineShape36.Y1 = 412
        Me.LineShape36.Y2 = 412
        '
        'LineShape35
        '
        Me.LineShape35.Name = "LineShape35"
        Me.LineShape35.X1 = 8
        Me.LineShape35.X2 = 80
        Me.LineShape35.Y1 = 342
        Me.LineShape35.Y2 = 342
        '
        'LineShape34
        '
        Me.LineShape34.Name = "LineShape34"
        Me.LineShape34.X1 = 126
        Me.LineShape34.X2 = 766
        Me.LineShape34.Y1 = 342
        Me.LineShape34.Y2 = 342
        '
        'LineShape33
        '
        Me.LineShape33.Name = "LineShape33"
        Me.LineShape33.X1 = 8
        Me.LineShape33.X2 = 766
        Me.LineShape33.Y1 = 272
        Me.LineShape33.Y2 = 272
        '
        'LineShape32
        '
        Me.LineShape32.Name = "LineShape32"
        Me.LineShape32.X1 = 126
        Me.LineShape32.X2 = 766
        Me.LineShape32.Y1 = 110
        Me.LineShape32.Y2 = 110
        '
        'LineShape31
        '
        Me.LineShape31.Name = "LineShape31"
        Me.LineShape31.X1 = 8
        Me.LineShape31.X2 = 766
        Me.LineShape31.Y1 = 40
        Me.LineShape31.Y2 = 40
        '
        'LineShape30
        '
        Me.LineShape30.Name = "LineShape30"
        Me.LineShape30.X1 = 766
        Me.LineShape30.X2 = 766
        Me.LineShape30.Y1 = 20
        Me.LineShape30.Y2 = 900
        '
        'LineShape29
        '
        Me.LineShape29.Name = "LineShape29"
        Me.LineShape29.X1 = 362
        Me.LineShape29.X2 = 362
        Me.LineShape29.Y1 = 20
        Me.LineShape29.Y2 = 850
        '
        'LineShape28
        '
        Me.LineShape28.Name = "LineShape28"
        Me.LineShape28.X1 = 126
        Me.LineShape28.X2 = 126
        Me.LineShape28.Y1 = 20
        Me.LineShape28.Y2 = 900
        '
        'LineShape27
        '
        Me.LineShape27.Name = "LineShape27"
        Me.LineShape27.X1 = 80
        Me.LineShape27.X2 = 80
        Me.LineShape27.Y1 = 40
        Me.LineShape27.Y2 = 622
        '
        'LineShape26
        '
        Me.LineShape26.Name = "LineShape26"
        Me.LineShape26.X1 = 8
        Me.LineShape26.X2 = 8
        Me.LineShape26.Y1 = 20
        Me.LineShape26.Y2 = 900
        '
        'LineShape25
        '
        Me.LineShape25.Name = "LineShape25"
        Me.LineShape25.X1 = 8
        Me.LineShape25.X2 = 766
        Me.LineShape25.Y1 = 20
        Me.LineShape25.Y2 = 20
        '
        'TabPage3
        '
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage3.Controls.Add(Me.Panel3)
        Me.TabPage3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(802, 753)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "聞き取り調査"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.GroupBox46)
        Me.Panel3.Controls.Add(Me.GroupBox45)
        Me.Panel3.Controls.Add(Me.GroupBox44)
        Me.Panel3.Controls.Add(Me.GroupBox43)
        Me.Panel3.Controls.Add(Me.GroupBox42)
        Me.Panel3.Controls.Add(Me.GroupBox41)
        Me.Panel3.Controls.Add(Me.GroupBox40)
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(780, 680)
        Me.Panel3.TabIndex = 0
        '
        'GroupBox46
        '
        Me.GroupBox46.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox46.Controls.Add(Me.Label105)
        Me.GroupBox46.Controls.Add(Me.Label103)
        Me.GroupBox46.Controls.Add(Me.Text聞取他)
        Me.GroupBox46.Controls.Add(Me.Check聞取他７)
        Me.GroupBox46.Controls.Add(Me.Check聞取他６)
        Me.GroupBox46.Controls.Add(Me.Check聞取他５)
        Me.GroupBox46.Controls.Add(Me.Check聞取他４)
        Me.GroupBox46.Controls.Add(Me.Check聞取他３)
        Me.GroupBox46.Controls.Add(Me.Check聞取他２)
        Me.GroupBox46.Controls.Add(Me.Check聞取他１)
        Me.GroupBox46.ForeColor = System.Drawing.Color.Black
        Me.GroupBox46.Location = New System.Drawing.Point(10, 501)
        Me.GroupBox46.Name = "GroupBox46"
        Me.GroupBox46.Size = New System.Drawing.Size(759, 147)
        Me.GroupBox46.TabIndex = 42
        Me.GroupBox46.TabStop = False
        Me.GroupBox46.Text = "その他事項"
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.BackColor = System.Drawing.SystemColors.Control
        Me.Label105.Location = New System.Drawing.Point(608, 123)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(89, 12)
        Me.Label105.TabIndex = 42
        Me.Label105.Text = ") ３０文字以内"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.BackColor = System.Drawing.SystemColors.Control
        Me.Label103.Location = New System.Drawing.Point(229, 123)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(11, 12)
        Me.Label103.TabIndex = 41
        Me.Label103.Text = "("
        '
        'Text聞取他
        '
        Me.Text聞取他.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text聞取他.Location = New System.Drawing.Point(241, 120)
        Me.Text聞取他.Name = "Text聞取他"
        Me.Text聞取他.Size = New System.Drawing.Size(366, 19)
        Me.Text聞取他.TabIndex = 39
        Me.Text聞取他.Tag = "84"
        Me.Text聞取他.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０"
        '
        'Check聞取他７
        '
        Me.Check聞取他７.AutoSize = True
        Me.Check聞取他７.BackColor = System.Drawing.SystemColors.Control
        Me.Check聞取他７.Location = New System.Drawing.Point(18, 122)
        Me.Check聞取他７.Name = "Check聞取他７"
        Me.Check聞取他７.Size = New System.Drawing.Size(168, 16)
        Me.Check聞取他７.TabIndex = 32
        Me.Check聞取他７.Text = "その他気になる場所がある"
        Me.Check聞取他７.UseVisualStyleBackColor = False
        '
        'Check聞取他６
        '
        Me.Check聞取他６.AutoSize = True
        Me.Check聞取他６.BackColor = System.Drawing.SystemColors.Control
        Me.Check聞取他６.Location = New System.Drawing.Point(18, 104)
        Me.Check聞取他６.Name = "Check聞取他６"
        Me.Check聞取他６.Size = New System.Drawing.Size(192, 16)
        Me.Check聞取他６.TabIndex = 31
        Me.Check聞取他６.Text = "柱、梁で腐っている場所がある"
        Me.Check聞取他６.UseVisualStyleBackColor = False
        '
        'Check聞取他５
        '
        Me.Check聞取他５.AutoSize = True
        Me.Check聞取他５.BackColor = System.Drawing.SystemColors.Control
        Me.Check聞取他５.Location = New System.Drawing.Point(18, 86)
        Me.Check聞取他５.Name = "Check聞取他５"
        Me.Check聞取他５.Size = New System.Drawing.Size(168, 16)
        Me.Check聞取他５.TabIndex = 30
        Me.Check聞取他５.Text = "雨漏りしている場所がある"
        Me.Check聞取他５.UseVisualStyleBackColor = False
        '
        'Check聞取他４
        '
        Me.Check聞取他４.AutoSize = True
        Me.Check聞取他４.BackColor = System.Drawing.SystemColors.Control
        Me.Check聞取他４.Location = New System.Drawing.Point(18, 68)
        Me.Check聞取他４.Name = "Check聞取他４"
        Me.Check聞取他４.Size = New System.Drawing.Size(264, 16)
        Me.Check聞取他４.TabIndex = 29
        Me.Check聞取他４.Text = "建具の建て付けが悪くなっている場所がある"
        Me.Check聞取他４.UseVisualStyleBackColor = False
        '
        'Check聞取他３
        '
        Me.Check聞取他３.AutoSize = True
        Me.Check聞取他３.BackColor = System.Drawing.SystemColors.Control
        Me.Check聞取他３.Location = New System.Drawing.Point(18, 50)
        Me.Check聞取他３.Name = "Check聞取他３"
        Me.Check聞取他３.Size = New System.Drawing.Size(180, 16)
        Me.Check聞取他３.TabIndex = 28
        Me.Check聞取他３.Text = "歩くと床が揺れる場所がある"
        Me.Check聞取他３.UseVisualStyleBackColor = False
        '
        'Check聞取他２
        '
        Me.Check聞取他２.AutoSize = True
        Me.Check聞取他２.BackColor = System.Drawing.SystemColors.Control
        Me.Check聞取他２.Location = New System.Drawing.Point(18, 32)
        Me.Check聞取他２.Name = "Check聞取他２"
        Me.Check聞取他２.Size = New System.Drawing.Size(168, 16)
        Me.Check聞取他２.TabIndex = 27
        Me.Check聞取他２.Text = "床が傾いている場所がある"
        Me.Check聞取他２.UseVisualStyleBackColor = False
        '
        'Check聞取他１
        '
        Me.Check聞取他１.AutoSize = True
        Me.Check聞取他１.BackColor = System.Drawing.SystemColors.Control
        Me.Check聞取他１.Location = New System.Drawing.Point(18, 14)
        Me.Check聞取他１.Name = "Check聞取他１"
        Me.Check聞取他１.Size = New System.Drawing.Size(180, 16)
        Me.Check聞取他１.TabIndex = 26
        Me.Check聞取他１.Text = "大型車通行時に揺れが大きい"
        Me.Check聞取他１.UseVisualStyleBackColor = False
        '
        'GroupBox45
        '
        Me.GroupBox45.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox45.Controls.Add(Me.Radio聞取地形４)
        Me.GroupBox45.Controls.Add(Me.Radio聞取地形３)
        Me.GroupBox45.Controls.Add(Me.Radio聞取地形２)
        Me.GroupBox45.Controls.Add(Me.Radio聞取地形１)
        Me.GroupBox45.ForeColor = System.Drawing.Color.Black
        Me.GroupBox45.Location = New System.Drawing.Point(10, 402)
        Me.GroupBox45.Name = "GroupBox45"
        Me.GroupBox45.Size = New System.Drawing.Size(759, 93)
        Me.GroupBox45.TabIndex = 26
        Me.GroupBox45.TabStop = False
        Me.GroupBox45.Text = "地形の状況"
        '
        'Radio聞取地形４
        '
        Me.Radio聞取地形４.AutoSize = True
        Me.Radio聞取地形４.BackColor = System.Drawing.SystemColors.Control
        Me.Radio聞取地形４.Location = New System.Drawing.Point(18, 68)
        Me.Radio聞取地形４.Name = "Radio聞取地形４"
        Me.Radio聞取地形４.Size = New System.Drawing.Size(95, 16)
        Me.Radio聞取地形４.TabIndex = 44
        Me.Radio聞取地形４.TabStop = True
        Me.Radio聞取地形４.Text = "特に何も無い"
        Me.Radio聞取地形４.UseVisualStyleBackColor = False
        '
        'Radio聞取地形３
        '
        Me.Radio聞取地形３.AutoSize = True
        Me.Radio聞取地形３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio聞取地形３.Location = New System.Drawing.Point(18, 50)
        Me.Radio聞取地形３.Name = "Radio聞取地形３"
        Me.Radio聞取地形３.Size = New System.Drawing.Size(107, 16)
        Me.Radio聞取地形３.TabIndex = 3
        Me.Radio聞取地形３.TabStop = True
        Me.Radio聞取地形３.Text = "地盤が沈下した"
        Me.Radio聞取地形３.UseVisualStyleBackColor = False
        '
        'Radio聞取地形２
        '
        Me.Radio聞取地形２.AutoSize = True
        Me.Radio聞取地形２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio聞取地形２.Location = New System.Drawing.Point(18, 32)
        Me.Radio聞取地形２.Name = "Radio聞取地形２"
        Me.Radio聞取地形２.Size = New System.Drawing.Size(119, 16)
        Me.Radio聞取地形２.TabIndex = 2
        Me.Radio聞取地形２.TabStop = True
        Me.Radio聞取地形２.Text = "地すべりがあった"
        Me.Radio聞取地形２.UseVisualStyleBackColor = False
        '
        'Radio聞取地形１
        '
        Me.Radio聞取地形１.AutoSize = True
        Me.Radio聞取地形１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio聞取地形１.Location = New System.Drawing.Point(18, 14)
        Me.Radio聞取地形１.Name = "Radio聞取地形１"
        Me.Radio聞取地形１.Size = New System.Drawing.Size(287, 16)
        Me.Radio聞取地形１.TabIndex = 1
        Me.Radio聞取地形１.TabStop = True
        Me.Radio聞取地形１.Text = "過去に山崩れ・がけ崩れ等があった（隣地含む）"
        Me.Radio聞取地形１.UseVisualStyleBackColor = False
        '
        'GroupBox44
        '
        Me.GroupBox44.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox44.Controls.Add(Me.Radio聞取地盤４)
        Me.GroupBox44.Controls.Add(Me.Radio聞取地盤３)
        Me.GroupBox44.Controls.Add(Me.Radio聞取地盤２)
        Me.GroupBox44.Controls.Add(Me.Radio聞取地盤１)
        Me.GroupBox44.ForeColor = System.Drawing.Color.Black
        Me.GroupBox44.Location = New System.Drawing.Point(10, 303)
        Me.GroupBox44.Name = "GroupBox44"
        Me.GroupBox44.Size = New System.Drawing.Size(759, 93)
        Me.GroupBox44.TabIndex = 25
        Me.GroupBox44.TabStop = False
        Me.GroupBox44.Text = "地盤の状況"
        '
        'Radio聞取地盤４
        '
        Me.Radio聞取地盤４.AutoSize = True
        Me.Radio聞取地盤４.BackColor = System.Drawing.SystemColors.Control
        Me.Radio聞取地盤４.Location = New System.Drawing.Point(18, 68)
        Me.Radio聞取地盤４.Name = "Radio聞取地盤４"
        Me.Radio聞取地盤４.Size = New System.Drawing.Size(155, 16)
        Me.Radio聞取地盤４.TabIndex = 44
        Me.Radio聞取地盤４.TabStop = True
        Me.Radio聞取地盤４.Text = "地盤の状況は不明である"
        Me.Radio聞取地盤４.UseVisualStyleBackColor = False
        '
        'Radio聞取地盤３
        '
        Me.Radio聞取地盤３.AutoSize = True
        Me.Radio聞取地盤３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio聞取地盤３.Location = New System.Drawing.Point(18, 50)
        Me.Radio聞取地盤３.Name = "Radio聞取地盤３"
        Me.Radio聞取地盤３.Size = New System.Drawing.Size(203, 16)
        Me.Radio聞取地盤３.TabIndex = 3
        Me.Radio聞取地盤３.TabStop = True
        Me.Radio聞取地盤３.Text = "海・川・池・沼・水田等の埋立地"
        Me.Radio聞取地盤３.UseVisualStyleBackColor = False
        '
        'Radio聞取地盤２
        '
        Me.Radio聞取地盤２.AutoSize = True
        Me.Radio聞取地盤２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio聞取地盤２.Location = New System.Drawing.Point(18, 32)
        Me.Radio聞取地盤２.Name = "Radio聞取地盤２"
        Me.Radio聞取地盤２.Size = New System.Drawing.Size(107, 16)
        Me.Radio聞取地盤２.TabIndex = 2
        Me.Radio聞取地盤２.TabStop = True
        Me.Radio聞取地盤２.Text = "丘陵地の盛土地"
        Me.Radio聞取地盤２.UseVisualStyleBackColor = False
        '
        'Radio聞取地盤１
        '
        Me.Radio聞取地盤１.AutoSize = True
        Me.Radio聞取地盤１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio聞取地盤１.Location = New System.Drawing.Point(18, 14)
        Me.Radio聞取地盤１.Name = "Radio聞取地盤１"
        Me.Radio聞取地盤１.Size = New System.Drawing.Size(359, 16)
        Me.Radio聞取地盤１.TabIndex = 1
        Me.Radio聞取地盤１.TabStop = True
        Me.Radio聞取地盤１.Text = "大規模な造成工事（転圧・地盤改良）による埋立地及び盛土地"
        Me.Radio聞取地盤１.UseVisualStyleBackColor = False
        '
        'GroupBox43
        '
        Me.GroupBox43.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox43.Controls.Add(Me.Radio聞取白蟻５)
        Me.GroupBox43.Controls.Add(Me.Radio聞取白蟻４)
        Me.GroupBox43.Controls.Add(Me.Radio聞取白蟻３)
        Me.GroupBox43.Controls.Add(Me.Radio聞取白蟻２)
        Me.GroupBox43.Controls.Add(Me.Radio聞取白蟻１)
        Me.GroupBox43.ForeColor = System.Drawing.Color.Black
        Me.GroupBox43.Location = New System.Drawing.Point(10, 186)
        Me.GroupBox43.Name = "GroupBox43"
        Me.GroupBox43.Size = New System.Drawing.Size(759, 111)
        Me.GroupBox43.TabIndex = 24
        Me.GroupBox43.TabStop = False
        Me.GroupBox43.Text = "白蟻"
        '
        'Radio聞取白蟻５
        '
        Me.Radio聞取白蟻５.AutoSize = True
        Me.Radio聞取白蟻５.BackColor = System.Drawing.SystemColors.Control
        Me.Radio聞取白蟻５.Location = New System.Drawing.Point(18, 86)
        Me.Radio聞取白蟻５.Name = "Radio聞取白蟻５"
        Me.Radio聞取白蟻５.Size = New System.Drawing.Size(167, 16)
        Me.Radio聞取白蟻５.TabIndex = 45
        Me.Radio聞取白蟻５.TabStop = True
        Me.Radio聞取白蟻５.Text = "白蟻については記憶がない"
        Me.Radio聞取白蟻５.UseVisualStyleBackColor = False
        '
        'Radio聞取白蟻４
        '
        Me.Radio聞取白蟻４.AutoSize = True
        Me.Radio聞取白蟻４.BackColor = System.Drawing.SystemColors.Control
        Me.Radio聞取白蟻４.Location = New System.Drawing.Point(18, 68)
        Me.Radio聞取白蟻４.Name = "Radio聞取白蟻４"
        Me.Radio聞取白蟻４.Size = New System.Drawing.Size(143, 16)
        Me.Radio聞取白蟻４.TabIndex = 44
        Me.Radio聞取白蟻４.TabStop = True
        Me.Radio聞取白蟻４.Text = "白蟻被害を受けている"
        Me.Radio聞取白蟻４.UseVisualStyleBackColor = False
        '
        'Radio聞取白蟻３
        '
        Me.Radio聞取白蟻３.AutoSize = True
        Me.Radio聞取白蟻３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio聞取白蟻３.Location = New System.Drawing.Point(18, 50)
        Me.Radio聞取白蟻３.Name = "Radio聞取白蟻３"
        Me.Radio聞取白蟻３.Size = New System.Drawing.Size(227, 16)
        Me.Radio聞取白蟻３.TabIndex = 3
        Me.Radio聞取白蟻３.TabStop = True
        Me.Radio聞取白蟻３.Text = "白蟻被害を受けたが、駆除のみ行った"
        Me.Radio聞取白蟻３.UseVisualStyleBackColor = False
        '
        'Radio聞取白蟻２
        '
        Me.Radio聞取白蟻２.AutoSize = True
        Me.Radio聞取白蟻２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio聞取白蟻２.Location = New System.Drawing.Point(18, 32)
        Me.Radio聞取白蟻２.Name = "Radio聞取白蟻２"
        Me.Radio聞取白蟻２.Size = New System.Drawing.Size(323, 16)
        Me.Radio聞取白蟻２.TabIndex = 2
        Me.Radio聞取白蟻２.TabStop = True
        Me.Radio聞取白蟻２.Text = "白蟻被害を受けたが、駆除し、被害部分の補強を行った"
        Me.Radio聞取白蟻２.UseVisualStyleBackColor = False
        '
        'Radio聞取白蟻１
        '
        Me.Radio聞取白蟻１.AutoSize = True
        Me.Radio聞取白蟻１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio聞取白蟻１.Location = New System.Drawing.Point(18, 14)
        Me.Radio聞取白蟻１.Name = "Radio聞取白蟻１"
        Me.Radio聞取白蟻１.Size = New System.Drawing.Size(107, 16)
        Me.Radio聞取白蟻１.TabIndex = 1
        Me.Radio聞取白蟻１.TabStop = True
        Me.Radio聞取白蟻１.Text = "白蟻被害は無い"
        Me.Radio聞取白蟻１.UseVisualStyleBackColor = False
        '
        'GroupBox42
        '
        Me.GroupBox42.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox42.Controls.Add(Me.Radio聞取基礎４)
        Me.GroupBox42.Controls.Add(Me.Label106)
        Me.GroupBox42.Controls.Add(Me.Radio聞取基礎３)
        Me.GroupBox42.Controls.Add(Me.Radio聞取基礎２)
        Me.GroupBox42.Controls.Add(Me.Radio聞取基礎１)
        Me.GroupBox42.ForeColor = System.Drawing.Color.Black
        Me.GroupBox42.Location = New System.Drawing.Point(10, 87)
        Me.GroupBox42.Name = "GroupBox42"
        Me.GroupBox42.Size = New System.Drawing.Size(759, 93)
        Me.GroupBox42.TabIndex = 23
        Me.GroupBox42.TabStop = False
        Me.GroupBox42.Text = "基礎形式"
        '
        'Radio聞取基礎４
        '
        Me.Radio聞取基礎４.AutoSize = True
        Me.Radio聞取基礎４.BackColor = System.Drawing.SystemColors.Control
        Me.Radio聞取基礎４.Location = New System.Drawing.Point(18, 68)
        Me.Radio聞取基礎４.Name = "Radio聞取基礎４"
        Me.Radio聞取基礎４.Size = New System.Drawing.Size(107, 16)
        Me.Radio聞取基礎４.TabIndex = 44
        Me.Radio聞取基礎４.TabStop = True
        Me.Radio聞取基礎４.Text = "基礎形式は不明"
        Me.Radio聞取基礎４.UseVisualStyleBackColor = False
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.BackColor = System.Drawing.SystemColors.Control
        Me.Label106.Location = New System.Drawing.Point(281, 32)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(365, 12)
        Me.Label106.TabIndex = 40
        Me.Label106.Text = "鉄筋の有無が不明な場合は、無筋コンクリート布基礎として扱う。"
        '
        'Radio聞取基礎３
        '
        Me.Radio聞取基礎３.AutoSize = True
        Me.Radio聞取基礎３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio聞取基礎３.Location = New System.Drawing.Point(18, 50)
        Me.Radio聞取基礎３.Name = "Radio聞取基礎３"
        Me.Radio聞取基礎３.Size = New System.Drawing.Size(215, 16)
        Me.Radio聞取基礎３.TabIndex = 3
        Me.Radio聞取基礎３.TabStop = True
        Me.Radio聞取基礎３.Text = "基礎は玉石、石積み、ブロック積み"
        Me.Radio聞取基礎３.UseVisualStyleBackColor = False
        '
        'Radio聞取基礎２
        '
        Me.Radio聞取基礎２.AutoSize = True
        Me.Radio聞取基礎２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio聞取基礎２.Location = New System.Drawing.Point(18, 32)
    End Sub
End Class
