Partial Class maincad
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart11()
        '
        'Label評1階Y判定
        '
        Me.Label評1階Y判定.BackColor = System.Drawing.SystemColors.Control
        Me.Label評1階Y判定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評1階Y判定.Location = New System.Drawing.Point(616, 145)
        Me.Label評1階Y判定.Name = "Label評1階Y判定"
        Me.Label評1階Y判定.Size = New System.Drawing.Size(151, 12)
        Me.Label評1階Y判定.TabIndex = 73
        Me.Label評1階Y判定.Text = "数値中央"
        Me.Label評1階Y判定.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label評1階X判定
        '
        Me.Label評1階X判定.BackColor = System.Drawing.SystemColors.Control
        Me.Label評1階X判定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評1階X判定.Location = New System.Drawing.Point(616, 128)
        Me.Label評1階X判定.Name = "Label評1階X判定"
        Me.Label評1階X判定.Size = New System.Drawing.Size(151, 12)
        Me.Label評1階X判定.TabIndex = 72
        Me.Label評1階X判定.Text = "数値中央"
        Me.Label評1階X判定.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label評2階Y判定
        '
        Me.Label評2階Y判定.BackColor = System.Drawing.SystemColors.Control
        Me.Label評2階Y判定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評2階Y判定.Location = New System.Drawing.Point(616, 107)
        Me.Label評2階Y判定.Name = "Label評2階Y判定"
        Me.Label評2階Y判定.Size = New System.Drawing.Size(151, 12)
        Me.Label評2階Y判定.TabIndex = 71
        Me.Label評2階Y判定.Text = "数値中央"
        Me.Label評2階Y判定.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label評2階X判定
        '
        Me.Label評2階X判定.BackColor = System.Drawing.SystemColors.Control
        Me.Label評2階X判定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評2階X判定.Location = New System.Drawing.Point(616, 90)
        Me.Label評2階X判定.Name = "Label評2階X判定"
        Me.Label評2階X判定.Size = New System.Drawing.Size(151, 12)
        Me.Label評2階X判定.TabIndex = 70
        Me.Label評2階X判定.Text = "数値中央"
        Me.Label評2階X判定.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label評3階Y判定
        '
        Me.Label評3階Y判定.BackColor = System.Drawing.SystemColors.Control
        Me.Label評3階Y判定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評3階Y判定.Location = New System.Drawing.Point(616, 69)
        Me.Label評3階Y判定.Name = "Label評3階Y判定"
        Me.Label評3階Y判定.Size = New System.Drawing.Size(151, 12)
        Me.Label評3階Y判定.TabIndex = 69
        Me.Label評3階Y判定.Text = "数値中央"
        Me.Label評3階Y判定.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label評1階Y点
        '
        Me.Label評1階Y点.BackColor = System.Drawing.SystemColors.Control
        Me.Label評1階Y点.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評1階Y点.Location = New System.Drawing.Point(543, 145)
        Me.Label評1階Y点.Name = "Label評1階Y点"
        Me.Label評1階Y点.Size = New System.Drawing.Size(53, 12)
        Me.Label評1階Y点.TabIndex = 68
        Me.Label評1階Y点.Text = "数値中央"
        Me.Label評1階Y点.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label評1階X点
        '
        Me.Label評1階X点.BackColor = System.Drawing.SystemColors.Control
        Me.Label評1階X点.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評1階X点.Location = New System.Drawing.Point(543, 128)
        Me.Label評1階X点.Name = "Label評1階X点"
        Me.Label評1階X点.Size = New System.Drawing.Size(53, 12)
        Me.Label評1階X点.TabIndex = 67
        Me.Label評1階X点.Text = "数値中央"
        Me.Label評1階X点.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label評2階Y点
        '
        Me.Label評2階Y点.BackColor = System.Drawing.SystemColors.Control
        Me.Label評2階Y点.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評2階Y点.Location = New System.Drawing.Point(543, 107)
        Me.Label評2階Y点.Name = "Label評2階Y点"
        Me.Label評2階Y点.Size = New System.Drawing.Size(53, 12)
        Me.Label評2階Y点.TabIndex = 66
        Me.Label評2階Y点.Text = "数値中央"
        Me.Label評2階Y点.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label評2階X点
        '
        Me.Label評2階X点.BackColor = System.Drawing.SystemColors.Control
        Me.Label評2階X点.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評2階X点.Location = New System.Drawing.Point(543, 90)
        Me.Label評2階X点.Name = "Label評2階X点"
        Me.Label評2階X点.Size = New System.Drawing.Size(53, 12)
        Me.Label評2階X点.TabIndex = 65
        Me.Label評2階X点.Text = "数値中央"
        Me.Label評2階X点.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label評3階Y点
        '
        Me.Label評3階Y点.AutoSize = True
        Me.Label評3階Y点.BackColor = System.Drawing.SystemColors.Control
        Me.Label評3階Y点.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評3階Y点.Location = New System.Drawing.Point(543, 69)
        Me.Label評3階Y点.Name = "Label評3階Y点"
        Me.Label評3階Y点.Size = New System.Drawing.Size(53, 12)
        Me.Label評3階Y点.TabIndex = 64
        Me.Label評3階Y点.Text = "数値中央"
        Me.Label評3階Y点.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label評1階YQr
        '
        Me.Label評1階YQr.BackColor = System.Drawing.SystemColors.Control
        Me.Label評1階YQr.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評1階YQr.Location = New System.Drawing.Point(459, 145)
        Me.Label評1階YQr.Name = "Label評1階YQr"
        Me.Label評1階YQr.Size = New System.Drawing.Size(53, 12)
        Me.Label評1階YQr.TabIndex = 63
        Me.Label評1階YQr.Text = "数値右"
        Me.Label評1階YQr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label評1階XQr
        '
        Me.Label評1階XQr.BackColor = System.Drawing.SystemColors.Control
        Me.Label評1階XQr.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評1階XQr.Location = New System.Drawing.Point(459, 128)
        Me.Label評1階XQr.Name = "Label評1階XQr"
        Me.Label評1階XQr.Size = New System.Drawing.Size(53, 12)
        Me.Label評1階XQr.TabIndex = 62
        Me.Label評1階XQr.Text = "数値右"
        Me.Label評1階XQr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label評2階YQr
        '
        Me.Label評2階YQr.BackColor = System.Drawing.SystemColors.Control
        Me.Label評2階YQr.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評2階YQr.Location = New System.Drawing.Point(459, 107)
        Me.Label評2階YQr.Name = "Label評2階YQr"
        Me.Label評2階YQr.Size = New System.Drawing.Size(53, 12)
        Me.Label評2階YQr.TabIndex = 61
        Me.Label評2階YQr.Text = "数値右"
        Me.Label評2階YQr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label評2階XQr
        '
        Me.Label評2階XQr.BackColor = System.Drawing.SystemColors.Control
        Me.Label評2階XQr.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評2階XQr.Location = New System.Drawing.Point(459, 90)
        Me.Label評2階XQr.Name = "Label評2階XQr"
        Me.Label評2階XQr.Size = New System.Drawing.Size(53, 12)
        Me.Label評2階XQr.TabIndex = 60
        Me.Label評2階XQr.Text = "数値右"
        Me.Label評2階XQr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label評3階YQr
        '
        Me.Label評3階YQr.BackColor = System.Drawing.SystemColors.Control
        Me.Label評3階YQr.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評3階YQr.Location = New System.Drawing.Point(459, 69)
        Me.Label評3階YQr.Name = "Label評3階YQr"
        Me.Label評3階YQr.Size = New System.Drawing.Size(53, 12)
        Me.Label評3階YQr.TabIndex = 59
        Me.Label評3階YQr.Text = "数値右"
        Me.Label評3階YQr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label評1階YPd
        '
        Me.Label評1階YPd.BackColor = System.Drawing.SystemColors.Control
        Me.Label評1階YPd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評1階YPd.Location = New System.Drawing.Point(382, 145)
        Me.Label評1階YPd.Name = "Label評1階YPd"
        Me.Label評1階YPd.Size = New System.Drawing.Size(41, 12)
        Me.Label評1階YPd.TabIndex = 58
        Me.Label評1階YPd.Text = "数値右"
        Me.Label評1階YPd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label評1階XPd
        '
        Me.Label評1階XPd.BackColor = System.Drawing.SystemColors.Control
        Me.Label評1階XPd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評1階XPd.Location = New System.Drawing.Point(382, 128)
        Me.Label評1階XPd.Name = "Label評1階XPd"
        Me.Label評1階XPd.Size = New System.Drawing.Size(41, 12)
        Me.Label評1階XPd.TabIndex = 57
        Me.Label評1階XPd.Text = "数値右"
        Me.Label評1階XPd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label評2階YPd
        '
        Me.Label評2階YPd.BackColor = System.Drawing.SystemColors.Control
        Me.Label評2階YPd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評2階YPd.Location = New System.Drawing.Point(382, 107)
        Me.Label評2階YPd.Name = "Label評2階YPd"
        Me.Label評2階YPd.Size = New System.Drawing.Size(41, 12)
        Me.Label評2階YPd.TabIndex = 56
        Me.Label評2階YPd.Text = "数値右"
        Me.Label評2階YPd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label評2階XPd
        '
        Me.Label評2階XPd.BackColor = System.Drawing.SystemColors.Control
        Me.Label評2階XPd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評2階XPd.Location = New System.Drawing.Point(382, 90)
        Me.Label評2階XPd.Name = "Label評2階XPd"
        Me.Label評2階XPd.Size = New System.Drawing.Size(41, 12)
        Me.Label評2階XPd.TabIndex = 55
        Me.Label評2階XPd.Text = "数値右"
        Me.Label評2階XPd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label評3階YPd
        '
        Me.Label評3階YPd.BackColor = System.Drawing.SystemColors.Control
        Me.Label評3階YPd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評3階YPd.Location = New System.Drawing.Point(382, 69)
        Me.Label評3階YPd.Name = "Label評3階YPd"
        Me.Label評3階YPd.Size = New System.Drawing.Size(41, 12)
        Me.Label評3階YPd.TabIndex = 54
        Me.Label評3階YPd.Text = "数値右"
        Me.Label評3階YPd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label評1階YD
        '
        Me.Label評1階YD.BackColor = System.Drawing.SystemColors.Control
        Me.Label評1階YD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評1階YD.Location = New System.Drawing.Point(291, 145)
        Me.Label評1階YD.Name = "Label評1階YD"
        Me.Label評1階YD.Size = New System.Drawing.Size(53, 12)
        Me.Label評1階YD.TabIndex = 53
        Me.Label評1階YD.Text = "数値中央"
        Me.Label評1階YD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label評1階XD
        '
        Me.Label評1階XD.BackColor = System.Drawing.SystemColors.Control
        Me.Label評1階XD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評1階XD.Location = New System.Drawing.Point(291, 128)
        Me.Label評1階XD.Name = "Label評1階XD"
        Me.Label評1階XD.Size = New System.Drawing.Size(53, 12)
        Me.Label評1階XD.TabIndex = 52
        Me.Label評1階XD.Text = "数値中央"
        Me.Label評1階XD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label評2階YD
        '
        Me.Label評2階YD.BackColor = System.Drawing.SystemColors.Control
        Me.Label評2階YD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評2階YD.Location = New System.Drawing.Point(291, 107)
        Me.Label評2階YD.Name = "Label評2階YD"
        Me.Label評2階YD.Size = New System.Drawing.Size(53, 12)
        Me.Label評2階YD.TabIndex = 51
        Me.Label評2階YD.Text = "数値中央"
        Me.Label評2階YD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label評2階XD
        '
        Me.Label評2階XD.BackColor = System.Drawing.SystemColors.Control
        Me.Label評2階XD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評2階XD.Location = New System.Drawing.Point(291, 90)
        Me.Label評2階XD.Name = "Label評2階XD"
        Me.Label評2階XD.Size = New System.Drawing.Size(53, 12)
        Me.Label評2階XD.TabIndex = 50
        Me.Label評2階XD.Text = "数値中央"
        Me.Label評2階XD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label評3階YD
        '
        Me.Label評3階YD.BackColor = System.Drawing.SystemColors.Control
        Me.Label評3階YD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評3階YD.Location = New System.Drawing.Point(291, 69)
        Me.Label評3階YD.Name = "Label評3階YD"
        Me.Label評3階YD.Size = New System.Drawing.Size(53, 12)
        Me.Label評3階YD.TabIndex = 49
        Me.Label評3階YD.Text = "数値中央"
        Me.Label評3階YD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label評1階YE
        '
        Me.Label評1階YE.BackColor = System.Drawing.SystemColors.Control
        Me.Label評1階YE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評1階YE.Location = New System.Drawing.Point(207, 145)
        Me.Label評1階YE.Name = "Label評1階YE"
        Me.Label評1階YE.Size = New System.Drawing.Size(53, 12)
        Me.Label評1階YE.TabIndex = 48
        Me.Label評1階YE.Text = "数値右"
        Me.Label評1階YE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label評1階XE
        '
        Me.Label評1階XE.BackColor = System.Drawing.SystemColors.Control
        Me.Label評1階XE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評1階XE.Location = New System.Drawing.Point(207, 128)
        Me.Label評1階XE.Name = "Label評1階XE"
        Me.Label評1階XE.Size = New System.Drawing.Size(53, 12)
        Me.Label評1階XE.TabIndex = 47
        Me.Label評1階XE.Text = "数値右"
        Me.Label評1階XE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label評2階YE
        '
        Me.Label評2階YE.BackColor = System.Drawing.SystemColors.Control
        Me.Label評2階YE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評2階YE.Location = New System.Drawing.Point(207, 107)
        Me.Label評2階YE.Name = "Label評2階YE"
        Me.Label評2階YE.Size = New System.Drawing.Size(53, 12)
        Me.Label評2階YE.TabIndex = 46
        Me.Label評2階YE.Text = "数値右"
        Me.Label評2階YE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label評2階XE
        '
        Me.Label評2階XE.BackColor = System.Drawing.SystemColors.Control
        Me.Label評2階XE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評2階XE.Location = New System.Drawing.Point(207, 90)
        Me.Label評2階XE.Name = "Label評2階XE"
        Me.Label評2階XE.Size = New System.Drawing.Size(53, 12)
        Me.Label評2階XE.TabIndex = 45
        Me.Label評2階XE.Text = "数値右"
        Me.Label評2階XE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label評3階YE
        '
        Me.Label評3階YE.BackColor = System.Drawing.SystemColors.Control
        Me.Label評3階YE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評3階YE.Location = New System.Drawing.Point(207, 69)
        Me.Label評3階YE.Name = "Label評3階YE"
        Me.Label評3階YE.Size = New System.Drawing.Size(53, 12)
        Me.Label評3階YE.TabIndex = 44
        Me.Label評3階YE.Text = "数値右"
        Me.Label評3階YE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label評1階YP
        '
        Me.Label評1階YP.BackColor = System.Drawing.SystemColors.Control
        Me.Label評1階YP.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評1階YP.Location = New System.Drawing.Point(123, 145)
        Me.Label評1階YP.Name = "Label評1階YP"
        Me.Label評1階YP.Size = New System.Drawing.Size(53, 12)
        Me.Label評1階YP.TabIndex = 43
        Me.Label評1階YP.Text = "数値入力"
        Me.Label評1階YP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label評1階XP
        '
        Me.Label評1階XP.BackColor = System.Drawing.SystemColors.Control
        Me.Label評1階XP.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評1階XP.Location = New System.Drawing.Point(123, 128)
        Me.Label評1階XP.Name = "Label評1階XP"
        Me.Label評1階XP.Size = New System.Drawing.Size(53, 12)
        Me.Label評1階XP.TabIndex = 42
        Me.Label評1階XP.Text = "数値入力"
        Me.Label評1階XP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label評2階YP
        '
        Me.Label評2階YP.BackColor = System.Drawing.SystemColors.Control
        Me.Label評2階YP.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評2階YP.Location = New System.Drawing.Point(123, 107)
        Me.Label評2階YP.Name = "Label評2階YP"
        Me.Label評2階YP.Size = New System.Drawing.Size(53, 12)
        Me.Label評2階YP.TabIndex = 41
        Me.Label評2階YP.Text = "数値入力"
        Me.Label評2階YP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label評2階XP
        '
        Me.Label評2階XP.BackColor = System.Drawing.SystemColors.Control
        Me.Label評2階XP.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評2階XP.Location = New System.Drawing.Point(123, 90)
        Me.Label評2階XP.Name = "Label評2階XP"
        Me.Label評2階XP.Size = New System.Drawing.Size(53, 12)
        Me.Label評2階XP.TabIndex = 40
        Me.Label評2階XP.Text = "数値入力"
        Me.Label評2階XP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label評3階YP
        '
        Me.Label評3階YP.BackColor = System.Drawing.SystemColors.Control
        Me.Label評3階YP.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評3階YP.Location = New System.Drawing.Point(123, 69)
        Me.Label評3階YP.Name = "Label評3階YP"
        Me.Label評3階YP.Size = New System.Drawing.Size(53, 12)
        Me.Label評3階YP.TabIndex = 39
        Me.Label評3階YP.Text = "数値入力"
        Me.Label評3階YP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label評3階XQr
        '
        Me.Label評3階XQr.BackColor = System.Drawing.SystemColors.Control
        Me.Label評3階XQr.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評3階XQr.Location = New System.Drawing.Point(459, 52)
        Me.Label評3階XQr.Name = "Label評3階XQr"
        Me.Label評3階XQr.Size = New System.Drawing.Size(53, 12)
        Me.Label評3階XQr.TabIndex = 38
        Me.Label評3階XQr.Text = "数値右"
        Me.Label評3階XQr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label評3階XPd
        '
        Me.Label評3階XPd.BackColor = System.Drawing.SystemColors.Control
        Me.Label評3階XPd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評3階XPd.Location = New System.Drawing.Point(382, 52)
        Me.Label評3階XPd.Name = "Label評3階XPd"
        Me.Label評3階XPd.Size = New System.Drawing.Size(41, 12)
        Me.Label評3階XPd.TabIndex = 37
        Me.Label評3階XPd.Text = "数値右"
        Me.Label評3階XPd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label評3階X点
        '
        Me.Label評3階X点.BackColor = System.Drawing.SystemColors.Control
        Me.Label評3階X点.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評3階X点.Location = New System.Drawing.Point(543, 52)
        Me.Label評3階X点.Name = "Label評3階X点"
        Me.Label評3階X点.Size = New System.Drawing.Size(53, 12)
        Me.Label評3階X点.TabIndex = 36
        Me.Label評3階X点.Text = "数値中央"
        Me.Label評3階X点.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label評3階XD
        '
        Me.Label評3階XD.BackColor = System.Drawing.SystemColors.Control
        Me.Label評3階XD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評3階XD.Location = New System.Drawing.Point(291, 52)
        Me.Label評3階XD.Name = "Label評3階XD"
        Me.Label評3階XD.Size = New System.Drawing.Size(53, 12)
        Me.Label評3階XD.TabIndex = 35
        Me.Label評3階XD.Text = "数値中央"
        Me.Label評3階XD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label評3階X判定
        '
        Me.Label評3階X判定.BackColor = System.Drawing.SystemColors.Control
        Me.Label評3階X判定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評3階X判定.Location = New System.Drawing.Point(616, 52)
        Me.Label評3階X判定.Name = "Label評3階X判定"
        Me.Label評3階X判定.Size = New System.Drawing.Size(151, 12)
        Me.Label評3階X判定.TabIndex = 34
        Me.Label評3階X判定.Text = "数値中央"
        Me.Label評3階X判定.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label評3階XE
        '
        Me.Label評3階XE.BackColor = System.Drawing.SystemColors.Control
        Me.Label評3階XE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評3階XE.Location = New System.Drawing.Point(207, 52)
        Me.Label評3階XE.Name = "Label評3階XE"
        Me.Label評3階XE.Size = New System.Drawing.Size(53, 12)
        Me.Label評3階XE.TabIndex = 33
        Me.Label評3階XE.Text = "数値右"
        Me.Label評3階XE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label評3階XP
        '
        Me.Label評3階XP.BackColor = System.Drawing.SystemColors.Control
        Me.Label評3階XP.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評3階XP.Location = New System.Drawing.Point(123, 52)
        Me.Label評3階XP.Name = "Label評3階XP"
        Me.Label評3階XP.Size = New System.Drawing.Size(53, 12)
        Me.Label評3階XP.TabIndex = 31
        Me.Label評3階XP.Text = "数値入力"
        Me.Label評3階XP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.SystemColors.Control
        Me.Label64.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label64.Location = New System.Drawing.Point(670, 25)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(41, 12)
        Me.Label64.TabIndex = 30
        Me.Label64.Text = "判　定"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.SystemColors.Control
        Me.Label63.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label63.Location = New System.Drawing.Point(542, 33)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(59, 12)
        Me.Label63.TabIndex = 29
        Me.Label63.Text = "edＱu/Ｑr"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.SystemColors.Control
        Me.Label62.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label62.Location = New System.Drawing.Point(531, 18)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(77, 12)
        Me.Label62.TabIndex = 28
        Me.Label62.Text = "上部構造評点"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.SystemColors.Control
        Me.Label61.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label61.Location = New System.Drawing.Point(470, 33)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(35, 12)
        Me.Label61.TabIndex = 27
        Me.Label61.Text = "edＱu"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.SystemColors.Control
        Me.Label60.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label60.Location = New System.Drawing.Point(449, 18)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(71, 12)
        Me.Label60.TabIndex = 26
        Me.Label60.Text = "保有耐力 kN"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.SystemColors.Control
        Me.Label59.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label59.Location = New System.Drawing.Point(387, 33)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(23, 12)
        Me.Label59.TabIndex = 25
        Me.Label59.Text = "dＫ"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.SystemColors.Control
        Me.Label58.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label58.Location = New System.Drawing.Point(375, 18)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(41, 12)
        Me.Label58.TabIndex = 24
        Me.Label58.Text = "劣化度"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.SystemColors.Control
        Me.Label57.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label57.Location = New System.Drawing.Point(303, 33)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(29, 12)
        Me.Label57.TabIndex = 23
        Me.Label57.Text = "eＫn"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.SystemColors.Control
        Me.Label56.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label56.Location = New System.Drawing.Point(291, 18)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(53, 12)
        Me.Label56.TabIndex = 22
        Me.Label56.Text = "配置低減"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.SystemColors.Control
        Me.Label55.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label55.Location = New System.Drawing.Point(222, 33)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(23, 12)
        Me.Label55.TabIndex = 21
        Me.Label55.Text = "Ｑe"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.SystemColors.Control
        Me.Label54.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label54.Location = New System.Drawing.Point(205, 18)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(59, 12)
        Me.Label54.TabIndex = 20
        Me.Label54.Text = "他耐力 kN"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.SystemColors.Control
        Me.Label53.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label53.Location = New System.Drawing.Point(137, 33)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(23, 12)
        Me.Label53.TabIndex = 19
        Me.Label53.Text = "Ｑw"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.SystemColors.Control
        Me.Label52.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label52.Location = New System.Drawing.Point(124, 18)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(59, 12)
        Me.Label52.TabIndex = 18
        Me.Label52.Text = "壁耐力 kN"
        '
        'Label評1階Y
        '
        Me.Label評1階Y.AutoSize = True
        Me.Label評1階Y.BackColor = System.Drawing.SystemColors.Control
        Me.Label評1階Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評1階Y.Location = New System.Drawing.Point(72, 145)
        Me.Label評1階Y.Name = "Label評1階Y"
        Me.Label評1階Y.Size = New System.Drawing.Size(17, 12)
        Me.Label評1階Y.TabIndex = 17
        Me.Label評1階Y.Text = "Ｙ"
        '
        'Label評1階X
        '
        Me.Label評1階X.AutoSize = True
        Me.Label評1階X.BackColor = System.Drawing.SystemColors.Control
        Me.Label評1階X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評1階X.Location = New System.Drawing.Point(72, 128)
        Me.Label評1階X.Name = "Label評1階X"
        Me.Label評1階X.Size = New System.Drawing.Size(17, 12)
        Me.Label評1階X.TabIndex = 16
        Me.Label評1階X.Text = "Ｘ"
        '
        'Label評2階Y
        '
        Me.Label評2階Y.AutoSize = True
        Me.Label評2階Y.BackColor = System.Drawing.SystemColors.Control
        Me.Label評2階Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評2階Y.Location = New System.Drawing.Point(72, 107)
        Me.Label評2階Y.Name = "Label評2階Y"
        Me.Label評2階Y.Size = New System.Drawing.Size(17, 12)
        Me.Label評2階Y.TabIndex = 15
        Me.Label評2階Y.Text = "Ｙ"
        '
        'Label評2階X
        '
        Me.Label評2階X.AutoSize = True
        Me.Label評2階X.BackColor = System.Drawing.SystemColors.Control
        Me.Label評2階X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評2階X.Location = New System.Drawing.Point(72, 90)
        Me.Label評2階X.Name = "Label評2階X"
        Me.Label評2階X.Size = New System.Drawing.Size(17, 12)
        Me.Label評2階X.TabIndex = 14
        Me.Label評2階X.Text = "Ｘ"
        '
        'Label評3階Y
        '
        Me.Label評3階Y.AutoSize = True
        Me.Label評3階Y.BackColor = System.Drawing.SystemColors.Control
        Me.Label評3階Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評3階Y.Location = New System.Drawing.Point(72, 69)
        Me.Label評3階Y.Name = "Label評3階Y"
        Me.Label評3階Y.Size = New System.Drawing.Size(17, 12)
        Me.Label評3階Y.TabIndex = 13
        Me.Label評3階Y.Text = "Ｙ"
        '
        'Label評3階X
        '
        Me.Label評3階X.AutoSize = True
        Me.Label評3階X.BackColor = System.Drawing.SystemColors.Control
        Me.Label評3階X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評3階X.Location = New System.Drawing.Point(72, 52)
        Me.Label評3階X.Name = "Label評3階X"
        Me.Label評3階X.Size = New System.Drawing.Size(17, 12)
        Me.Label評3階X.TabIndex = 12
        Me.Label評3階X.Text = "Ｘ"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.SystemColors.Control
        Me.Label45.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label45.Location = New System.Drawing.Point(66, 25)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(29, 12)
        Me.Label45.TabIndex = 11
        Me.Label45.Text = "方向"
        '
        'Label評1階
        '
        Me.Label評1階.AutoSize = True
        Me.Label評1階.BackColor = System.Drawing.SystemColors.Control
        Me.Label評1階.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評1階.Location = New System.Drawing.Point(15, 137)
        Me.Label評1階.Name = "Label評1階"
        Me.Label評1階.Size = New System.Drawing.Size(29, 12)
        Me.Label評1階.TabIndex = 10
        Me.Label評1階.Text = "１階"
        '
        'Label評2階
        '
        Me.Label評2階.AutoSize = True
        Me.Label評2階.BackColor = System.Drawing.SystemColors.Control
        Me.Label評2階.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評2階.Location = New System.Drawing.Point(15, 99)
        Me.Label評2階.Name = "Label評2階"
        Me.Label評2階.Size = New System.Drawing.Size(29, 12)
        Me.Label評2階.TabIndex = 9
        Me.Label評2階.Text = "２階"
        '
        'Label評3階
        '
        Me.Label評3階.AutoSize = True
        Me.Label評3階.BackColor = System.Drawing.SystemColors.Control
        Me.Label評3階.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label評3階.Location = New System.Drawing.Point(15, 61)
        Me.Label評3階.Name = "Label評3階"
        Me.Label評3階.Size = New System.Drawing.Size(29, 12)
        Me.Label評3階.TabIndex = 8
        Me.Label評3階.Text = "３階"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.SystemColors.Control
        Me.Label41.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label41.Location = New System.Drawing.Point(24, 25)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(17, 12)
        Me.Label41.TabIndex = 7
        Me.Label41.Text = "階"
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape58, Me.LineShape57, Me.LineShape56, Me.LineShape55, Me.LineShape54, Me.LineShape53, Me.LineShape52, Me.LineShape51, Me.LineShape50, Me.LineShape49, Me.LineShape48, Me.LineShape47, Me.LineShape46, Me.LineShape45, Me.LineShape44, Me.LineShape43, Me.LineShape42, Me.LineShape41})
        Me.ShapeContainer2.Size = New System.Drawing.Size(775, 153)
        Me.ShapeContainer2.TabIndex = 0
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape58
        '
        Me.LineShape58.BorderWidth = 2
        Me.LineShape58.Name = "LineShape58"
        Me.LineShape58.X1 = 770
        Me.LineShape58.X2 = 770
        Me.LineShape58.Y1 = 0
        Me.LineShape58.Y2 = 146
        '
        'LineShape57
        '
        Me.LineShape57.Name = "LineShape57"
        Me.LineShape57.X1 = 607
        Me.LineShape57.X2 = 607
        Me.LineShape57.Y1 = 0
        Me.LineShape57.Y2 = 146
        '
        'LineShape56
        '
        Me.LineShape56.BorderWidth = 2
        Me.LineShape56.Name = "LineShape56"
        Me.LineShape56.X1 = 523
        Me.LineShape56.X2 = 523
        Me.LineShape56.Y1 = 0
        Me.LineShape56.Y2 = 146
        '
        'LineShape55
        '
        Me.LineShape55.Name = "LineShape55"
        Me.LineShape55.X1 = 355
        Me.LineShape55.X2 = 355
        Me.LineShape55.Y1 = 0
        Me.LineShape55.Y2 = 146
        '
        'LineShape54
        '
        Me.LineShape54.Name = "LineShape54"
        Me.LineShape54.X1 = 439
        Me.LineShape54.X2 = 439
        Me.LineShape54.Y1 = 0
        Me.LineShape54.Y2 = 146
        '
        'LineShape53
        '
        Me.LineShape53.Name = "LineShape53"
        Me.LineShape53.X1 = 271
        Me.LineShape53.X2 = 271
        Me.LineShape53.Y1 = 0
        Me.LineShape53.Y2 = 146
        '
        'LineShape52
        '
        Me.LineShape52.Name = "LineShape52"
        Me.LineShape52.X1 = 187
        Me.LineShape52.X2 = 187
        Me.LineShape52.Y1 = 0
        Me.LineShape52.Y2 = 146
        '
        'LineShape51
        '
        Me.LineShape51.BorderWidth = 2
        Me.LineShape51.Name = "LineShape51"
        Me.LineShape51.X1 = 103
        Me.LineShape51.X2 = 103
        Me.LineShape51.Y1 = 0
        Me.LineShape51.Y2 = 146
        '
        'LineShape50
        '
        Me.LineShape50.Name = "LineShape50"
        Me.LineShape50.X1 = 53
        Me.LineShape50.X2 = 53
        Me.LineShape50.Y1 = 0
        Me.LineShape50.Y2 = 146
        '
        'LineShape49
        '
        Me.LineShape49.BorderWidth = 2
        Me.LineShape49.Name = "LineShape49"
        Me.LineShape49.X1 = 3
        Me.LineShape49.X2 = 3
        Me.LineShape49.Y1 = 0
        Me.LineShape49.Y2 = 146
        '
        'LineShape48
        '
        Me.LineShape48.BorderWidth = 2
        Me.LineShape48.Name = "LineShape48"
        Me.LineShape48.X1 = 3
        Me.LineShape48.X2 = 770
        Me.LineShape48.Y1 = 146
        Me.LineShape48.Y2 = 146
        '
        'LineShape47
        '
        Me.LineShape47.Name = "LineShape47"
        Me.LineShape47.X1 = 53
        Me.LineShape47.X2 = 770
        Me.LineShape47.Y1 = 127
        Me.LineShape47.Y2 = 127
        '
        'LineShape46
        '
        Me.LineShape46.BorderWidth = 2
        Me.LineShape46.Name = "LineShape46"
        Me.LineShape46.X1 = 3
        Me.LineShape46.X2 = 770
        Me.LineShape46.Y1 = 108
        Me.LineShape46.Y2 = 108
        '
        'LineShape45
        '
        Me.LineShape45.Name = "LineShape45"
        Me.LineShape45.X1 = 53
        Me.LineShape45.X2 = 770
        Me.LineShape45.Y1 = 89
        Me.LineShape45.Y2 = 89
        '
        'LineShape44
        '
        Me.LineShape44.BorderWidth = 2
        Me.LineShape44.Name = "LineShape44"
        Me.LineShape44.X1 = 3
        Me.LineShape44.X2 = 770
        Me.LineShape44.Y1 = 70
        Me.LineShape44.Y2 = 70
        '
        'LineShape43
        '
        Me.LineShape43.Name = "LineShape43"
        Me.LineShape43.X1 = 53
        Me.LineShape43.X2 = 770
        Me.LineShape43.Y1 = 51
        Me.LineShape43.Y2 = 51
        '
        'LineShape42
        '
        Me.LineShape42.BorderWidth = 2
        Me.LineShape42.Name = "LineShape42"
        Me.LineShape42.X1 = 3
        Me.LineShape42.X2 = 770
        Me.LineShape42.Y1 = 32
        Me.LineShape42.Y2 = 32
        '
        'LineShape41
        '
        Me.LineShape41.BorderWidth = 2
        Me.LineShape41.Name = "LineShape41"
        Me.LineShape41.X1 = 3
        Me.LineShape41.X2 = 770
        Me.LineShape41.Y1 = 0
        Me.LineShape41.Y2 = 0
        '
        'GroupBox22
        '
        Me.GroupBox22.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox22.Controls.Add(Me.Check偏心充足計算)
        Me.GroupBox22.Controls.Add(Me.Button基準施行床荷重)
        Me.GroupBox22.Controls.Add(Me.Panel1)
        Me.GroupBox22.Controls.Add(Me.Radio必耐略算充足)
        Me.GroupBox22.Controls.Add(Me.Radio必耐略算偏心)
        Me.GroupBox22.Controls.Add(Me.Radio必耐基準施行)
        Me.GroupBox22.ForeColor = System.Drawing.Color.Black
        Me.GroupBox22.Location = New System.Drawing.Point(449, 272)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(342, 87)
        Me.GroupBox22.TabIndex = 29
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "必要耐力算定方法"
        '
        'Button基準施行床荷重
        '
        Me.Button基準施行床荷重.BackColor = System.Drawing.SystemColors.Control
        Me.Button基準施行床荷重.Location = New System.Drawing.Point(209, 15)
        Me.Button基準施行床荷重.Name = "Button基準施行床荷重"
        Me.Button基準施行床荷重.Size = New System.Drawing.Size(123, 20)
        Me.Button基準施行床荷重.TabIndex = 15
        Me.Button基準施行床荷重.Text = "床荷重・高さ入力"
        Me.Button基準施行床荷重.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Radio略算必耐２)
        Me.Panel1.Controls.Add(Me.Radio略算必耐１)
        Me.Panel1.Location = New System.Drawing.Point(208, 54)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(125, 29)
        Me.Panel1.TabIndex = 9
        '
        'Radio必耐略算充足
        '
        Me.Radio必耐略算充足.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio必耐略算充足.Location = New System.Drawing.Point(13, 57)
        Me.Radio必耐略算充足.Name = "Radio必耐略算充足"
        Me.Radio必耐略算充足.Size = New System.Drawing.Size(192, 20)
        Me.Radio必耐略算充足.TabIndex = 6
        Me.Radio必耐略算充足.TabStop = True
        Me.Radio必耐略算充足.Text = "略算必要耐力（充足率）"
        Me.Radio必耐略算充足.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio必耐略算充足.UseVisualStyleBackColor = True
        '
        'Radio必耐略算偏心
        '
        Me.Radio必耐略算偏心.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio必耐略算偏心.Location = New System.Drawing.Point(13, 36)
        Me.Radio必耐略算偏心.Name = "Radio必耐略算偏心"
        Me.Radio必耐略算偏心.Size = New System.Drawing.Size(192, 20)
        Me.Radio必耐略算偏心.TabIndex = 5
        Me.Radio必耐略算偏心.TabStop = True
        Me.Radio必耐略算偏心.Text = "略算必要耐力（偏心率）"
        Me.Radio必耐略算偏心.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio必耐略算偏心.UseVisualStyleBackColor = True
        '
        'Radio必耐基準施行
        '
        Me.Radio必耐基準施行.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio必耐基準施行.Location = New System.Drawing.Point(13, 15)
        Me.Radio必耐基準施行.Name = "Radio必耐基準施行"
        Me.Radio必耐基準施行.Size = New System.Drawing.Size(192, 20)
        Me.Radio必耐基準施行.TabIndex = 4
        Me.Radio必耐基準施行.TabStop = True
        Me.Radio必耐基準施行.Text = "建築基準法施行令に準ずる"
        Me.Radio必耐基準施行.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio必耐基準施行.UseVisualStyleBackColor = True
        '
        'Group必要耐力一般
        '
        Me.Group必要耐力一般.BackColor = System.Drawing.SystemColors.Control
        Me.Group必要耐力一般.Controls.Add(Me.Label構造体)
        Me.Group必要耐力一般.Controls.Add(Me.Label必K6数値)
        Me.Group必要耐力一般.Controls.Add(Me.Label必K5数値)
        Me.Group必要耐力一般.Controls.Add(Me.Label必K4数値)
        Me.Group必要耐力一般.Controls.Add(Me.Label必K3数値)
        Me.Group必要耐力一般.Controls.Add(Me.Label必K2数値)
        Me.Group必要耐力一般.Controls.Add(Me.Label必K1数値)
        Me.Group必要耐力一般.Controls.Add(Me.Label必Rf2数値)
        Me.Group必要耐力一般.Controls.Add(Me.Label必Rf1数値)
        Me.Group必要耐力一般.Controls.Add(Me.Label必３階Qr)
        Me.Group必要耐力一般.Controls.Add(Me.Label必３階形割)
        Me.Group必要耐力一般.Controls.Add(Me.Label必３階積耐係)
        Me.Group必要耐力一般.Controls.Add(Me.Label必３階必耐係)
        Me.Group必要耐力一般.Controls.Add(Me.Label必３階床面)
        Me.Group必要耐力一般.Controls.Add(Me.Label必２階Qr)
        Me.Group必要耐力一般.Controls.Add(Me.Label必２階形割)
        Me.Group必要耐力一般.Controls.Add(Me.Label必２階積耐係)
        Me.Group必要耐力一般.Controls.Add(Me.Label必２階必耐係)
        Me.Group必要耐力一般.Controls.Add(Me.Label必２階床面)
        Me.Group必要耐力一般.Controls.Add(Me.Label必１階Qr)
        Me.Group必要耐力一般.Controls.Add(Me.Label必１階形割)
        Me.Group必要耐力一般.Controls.Add(Me.Label必耐非木割)
        Me.Group必要耐力一般.Controls.Add(Me.Label必耐軟弱地)
        Me.Group必要耐力一般.Controls.Add(Me.Label必耐地域)
        Me.Group必要耐力一般.Controls.Add(Me.Label必１階積耐係)
        Me.Group必要耐力一般.Controls.Add(Me.Label必１階必耐係)
        Me.Group必要耐力一般.Controls.Add(Me.Label必１階床面)
        Me.Group必要耐力一般.Controls.Add(Me.Label必K6)
        Me.Group必要耐力一般.Controls.Add(Me.Label必K4)
        Me.Group必要耐力一般.Controls.Add(Me.Label必K2)
        Me.Group必要耐力一般.Controls.Add(Me.Label必Rf2)
        Me.Group必要耐力一般.Controls.Add(Me.Label必K5)
        Me.Group必要耐力一般.Controls.Add(Me.Label必K3)
        Me.Group必要耐力一般.Controls.Add(Me.Label必K1)
        Me.Group必要耐力一般.Controls.Add(Me.Label必Rf1)
        Me.Group必要耐力一般.Controls.Add(Me.Label必３階)
        Me.Group必要耐力一般.Controls.Add(Me.Label必２階)
        Me.Group必要耐力一般.Controls.Add(Me.Label必１階)
        Me.Group必要耐力一般.Controls.Add(Me.Label14)
        Me.Group必要耐力一般.Controls.Add(Me.Label12)
        Me.Group必要耐力一般.Controls.Add(Me.Label11)
        Me.Group必要耐力一般.Controls.Add(Me.Label10)
        Me.Group必要耐力一般.Controls.Add(Me.Label9)
        Me.Group必要耐力一般.Controls.Add(Me.Label8)
        Me.Group必要耐力一般.Controls.Add(Me.Label7)
        Me.Group必要耐力一般.Controls.Add(Me.Label6)
        Me.Group必要耐力一般.Controls.Add(Me.ShapeContainer1)
        Me.Group必要耐力一般.ForeColor = System.Drawing.Color.Black
        Me.Group必要耐力一般.Location = New System.Drawing.Point(449, 5)
        Me.Group必要耐力一般.Name = "Group必要耐力一般"
        Me.Group必要耐力一般.Size = New System.Drawing.Size(342, 262)
        Me.Group必要耐力一般.TabIndex = 28
        Me.Group必要耐力一般.TabStop = False
        Me.Group必要耐力一般.Text = "必要耐力"
        '
        'Label構造体
        '
        Me.Label構造体.BackColor = System.Drawing.SystemColors.Control
        Me.Label構造体.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label構造体.Location = New System.Drawing.Point(230, 91)
        Me.Label構造体.Name = "Label構造体"
        Me.Label構造体.Size = New System.Drawing.Size(100, 12)
        Me.Label構造体.TabIndex = 54
        Me.Label構造体.Text = "構造体係数=1.0"
    End Sub
End Class
