Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart10()
        Me.Group上部構造評点精密.Controls.Add(Me.Label118)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評1階Y)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評1階X)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評2階Y)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評2階X)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評3階Y)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評3階X)
        Me.Group上部構造評点精密.Controls.Add(Me.Label136)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評1階)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評2階)
        Me.Group上部構造評点精密.Controls.Add(Me.Label精評3階)
        Me.Group上部構造評点精密.Controls.Add(Me.Label140)
        Me.Group上部構造評点精密.Controls.Add(Me.ShapeContainer4)
        Me.Group上部構造評点精密.ForeColor = System.Drawing.Color.Black
        Me.Group上部構造評点精密.Location = New System.Drawing.Point(9, 607)
        Me.Group上部構造評点精密.Name = "Group上部構造評点精密"
        Me.Group上部構造評点精密.Size = New System.Drawing.Size(781, 171)
        Me.Group上部構造評点精密.TabIndex = 36
        Me.Group上部構造評点精密.TabStop = False
        Me.Group上部構造評点精密.Text = "上部構造評点"
        Me.Group上部構造評点精密.Visible = False
        '
        'Label精評1階Y判定
        '
        Me.Label精評1階Y判定.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評1階Y判定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評1階Y判定.Location = New System.Drawing.Point(616, 145)
        Me.Label精評1階Y判定.Name = "Label精評1階Y判定"
        Me.Label精評1階Y判定.Size = New System.Drawing.Size(151, 12)
        Me.Label精評1階Y判定.TabIndex = 73
        Me.Label精評1階Y判定.Text = "数値中央"
        Me.Label精評1階Y判定.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評1階X判定
        '
        Me.Label精評1階X判定.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評1階X判定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評1階X判定.Location = New System.Drawing.Point(616, 128)
        Me.Label精評1階X判定.Name = "Label精評1階X判定"
        Me.Label精評1階X判定.Size = New System.Drawing.Size(151, 12)
        Me.Label精評1階X判定.TabIndex = 72
        Me.Label精評1階X判定.Text = "数値中央"
        Me.Label精評1階X判定.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評2階Y判定
        '
        Me.Label精評2階Y判定.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評2階Y判定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評2階Y判定.Location = New System.Drawing.Point(616, 107)
        Me.Label精評2階Y判定.Name = "Label精評2階Y判定"
        Me.Label精評2階Y判定.Size = New System.Drawing.Size(151, 12)
        Me.Label精評2階Y判定.TabIndex = 71
        Me.Label精評2階Y判定.Text = "数値中央"
        Me.Label精評2階Y判定.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評2階X判定
        '
        Me.Label精評2階X判定.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評2階X判定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評2階X判定.Location = New System.Drawing.Point(616, 90)
        Me.Label精評2階X判定.Name = "Label精評2階X判定"
        Me.Label精評2階X判定.Size = New System.Drawing.Size(151, 12)
        Me.Label精評2階X判定.TabIndex = 70
        Me.Label精評2階X判定.Text = "数値中央"
        Me.Label精評2階X判定.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評3階Y判定
        '
        Me.Label精評3階Y判定.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評3階Y判定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評3階Y判定.Location = New System.Drawing.Point(616, 69)
        Me.Label精評3階Y判定.Name = "Label精評3階Y判定"
        Me.Label精評3階Y判定.Size = New System.Drawing.Size(151, 12)
        Me.Label精評3階Y判定.TabIndex = 69
        Me.Label精評3階Y判定.Text = "数値中央"
        Me.Label精評3階Y判定.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評1階Y点
        '
        Me.Label精評1階Y点.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評1階Y点.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評1階Y点.Location = New System.Drawing.Point(543, 145)
        Me.Label精評1階Y点.Name = "Label精評1階Y点"
        Me.Label精評1階Y点.Size = New System.Drawing.Size(53, 12)
        Me.Label精評1階Y点.TabIndex = 68
        Me.Label精評1階Y点.Text = "数値中央"
        Me.Label精評1階Y点.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評1階X点
        '
        Me.Label精評1階X点.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評1階X点.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評1階X点.Location = New System.Drawing.Point(543, 128)
        Me.Label精評1階X点.Name = "Label精評1階X点"
        Me.Label精評1階X点.Size = New System.Drawing.Size(53, 12)
        Me.Label精評1階X点.TabIndex = 67
        Me.Label精評1階X点.Text = "数値中央"
        Me.Label精評1階X点.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評2階Y点
        '
        Me.Label精評2階Y点.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評2階Y点.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評2階Y点.Location = New System.Drawing.Point(543, 107)
        Me.Label精評2階Y点.Name = "Label精評2階Y点"
        Me.Label精評2階Y点.Size = New System.Drawing.Size(53, 12)
        Me.Label精評2階Y点.TabIndex = 66
        Me.Label精評2階Y点.Text = "数値中央"
        Me.Label精評2階Y点.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評2階X点
        '
        Me.Label精評2階X点.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評2階X点.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評2階X点.Location = New System.Drawing.Point(543, 90)
        Me.Label精評2階X点.Name = "Label精評2階X点"
        Me.Label精評2階X点.Size = New System.Drawing.Size(53, 12)
        Me.Label精評2階X点.TabIndex = 65
        Me.Label精評2階X点.Text = "数値中央"
        Me.Label精評2階X点.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評3階Y点
        '
        Me.Label精評3階Y点.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評3階Y点.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評3階Y点.Location = New System.Drawing.Point(543, 69)
        Me.Label精評3階Y点.Name = "Label精評3階Y点"
        Me.Label精評3階Y点.Size = New System.Drawing.Size(53, 12)
        Me.Label精評3階Y点.TabIndex = 64
        Me.Label精評3階Y点.Text = "数値中央"
        Me.Label精評3階Y点.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評1階YQd
        '
        Me.Label精評1階YQd.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評1階YQd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評1階YQd.Location = New System.Drawing.Point(459, 145)
        Me.Label精評1階YQd.Name = "Label精評1階YQd"
        Me.Label精評1階YQd.Size = New System.Drawing.Size(53, 12)
        Me.Label精評1階YQd.TabIndex = 63
        Me.Label精評1階YQd.Text = "数値右"
        Me.Label精評1階YQd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精評1階XQd
        '
        Me.Label精評1階XQd.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評1階XQd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評1階XQd.Location = New System.Drawing.Point(459, 128)
        Me.Label精評1階XQd.Name = "Label精評1階XQd"
        Me.Label精評1階XQd.Size = New System.Drawing.Size(53, 12)
        Me.Label精評1階XQd.TabIndex = 62
        Me.Label精評1階XQd.Text = "数値右"
        Me.Label精評1階XQd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精評2階YQd
        '
        Me.Label精評2階YQd.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評2階YQd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評2階YQd.Location = New System.Drawing.Point(459, 107)
        Me.Label精評2階YQd.Name = "Label精評2階YQd"
        Me.Label精評2階YQd.Size = New System.Drawing.Size(53, 12)
        Me.Label精評2階YQd.TabIndex = 61
        Me.Label精評2階YQd.Text = "数値右"
        Me.Label精評2階YQd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精評2階XQd
        '
        Me.Label精評2階XQd.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評2階XQd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評2階XQd.Location = New System.Drawing.Point(459, 90)
        Me.Label精評2階XQd.Name = "Label精評2階XQd"
        Me.Label精評2階XQd.Size = New System.Drawing.Size(53, 12)
        Me.Label精評2階XQd.TabIndex = 60
        Me.Label精評2階XQd.Text = "数値右"
        Me.Label精評2階XQd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精評3階YQd
        '
        Me.Label精評3階YQd.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評3階YQd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評3階YQd.Location = New System.Drawing.Point(459, 69)
        Me.Label精評3階YQd.Name = "Label精評3階YQd"
        Me.Label精評3階YQd.Size = New System.Drawing.Size(53, 12)
        Me.Label精評3階YQd.TabIndex = 59
        Me.Label精評3階YQd.Text = "数値右"
        Me.Label精評3階YQd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精評1階YFef
        '
        Me.Label精評1階YFef.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評1階YFef.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評1階YFef.Location = New System.Drawing.Point(382, 145)
        Me.Label精評1階YFef.Name = "Label精評1階YFef"
        Me.Label精評1階YFef.Size = New System.Drawing.Size(41, 12)
        Me.Label精評1階YFef.TabIndex = 58
        Me.Label精評1階YFef.Text = "数値右"
        Me.Label精評1階YFef.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評1階XFef
        '
        Me.Label精評1階XFef.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評1階XFef.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評1階XFef.Location = New System.Drawing.Point(382, 128)
        Me.Label精評1階XFef.Name = "Label精評1階XFef"
        Me.Label精評1階XFef.Size = New System.Drawing.Size(41, 12)
        Me.Label精評1階XFef.TabIndex = 57
        Me.Label精評1階XFef.Text = "数値右"
        Me.Label精評1階XFef.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評2階YFef
        '
        Me.Label精評2階YFef.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評2階YFef.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評2階YFef.Location = New System.Drawing.Point(382, 107)
        Me.Label精評2階YFef.Name = "Label精評2階YFef"
        Me.Label精評2階YFef.Size = New System.Drawing.Size(41, 12)
        Me.Label精評2階YFef.TabIndex = 56
        Me.Label精評2階YFef.Text = "数値右"
        Me.Label精評2階YFef.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評2階XFef
        '
        Me.Label精評2階XFef.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評2階XFef.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評2階XFef.Location = New System.Drawing.Point(382, 90)
        Me.Label精評2階XFef.Name = "Label精評2階XFef"
        Me.Label精評2階XFef.Size = New System.Drawing.Size(41, 12)
        Me.Label精評2階XFef.TabIndex = 55
        Me.Label精評2階XFef.Text = "数値右"
        Me.Label精評2階XFef.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評3階YFef
        '
        Me.Label精評3階YFef.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評3階YFef.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評3階YFef.Location = New System.Drawing.Point(382, 69)
        Me.Label精評3階YFef.Name = "Label精評3階YFef"
        Me.Label精評3階YFef.Size = New System.Drawing.Size(41, 12)
        Me.Label精評3階YFef.TabIndex = 54
        Me.Label精評3階YFef.Text = "数値右"
        Me.Label精評3階YFef.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評1階YFep
        '
        Me.Label精評1階YFep.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評1階YFep.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評1階YFep.Location = New System.Drawing.Point(291, 145)
        Me.Label精評1階YFep.Name = "Label精評1階YFep"
        Me.Label精評1階YFep.Size = New System.Drawing.Size(53, 12)
        Me.Label精評1階YFep.TabIndex = 53
        Me.Label精評1階YFep.Text = "数値中央"
        Me.Label精評1階YFep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評1階XFep
        '
        Me.Label精評1階XFep.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評1階XFep.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評1階XFep.Location = New System.Drawing.Point(291, 128)
        Me.Label精評1階XFep.Name = "Label精評1階XFep"
        Me.Label精評1階XFep.Size = New System.Drawing.Size(53, 12)
        Me.Label精評1階XFep.TabIndex = 52
        Me.Label精評1階XFep.Text = "数値中央"
        Me.Label精評1階XFep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評2階YFep
        '
        Me.Label精評2階YFep.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評2階YFep.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評2階YFep.Location = New System.Drawing.Point(291, 107)
        Me.Label精評2階YFep.Name = "Label精評2階YFep"
        Me.Label精評2階YFep.Size = New System.Drawing.Size(53, 12)
        Me.Label精評2階YFep.TabIndex = 51
        Me.Label精評2階YFep.Text = "数値中央"
        Me.Label精評2階YFep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評2階XFep
        '
        Me.Label精評2階XFep.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評2階XFep.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評2階XFep.Location = New System.Drawing.Point(291, 90)
        Me.Label精評2階XFep.Name = "Label精評2階XFep"
        Me.Label精評2階XFep.Size = New System.Drawing.Size(53, 12)
        Me.Label精評2階XFep.TabIndex = 50
        Me.Label精評2階XFep.Text = "数値中央"
        Me.Label精評2階XFep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評3階YFep
        '
        Me.Label精評3階YFep.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評3階YFep.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評3階YFep.Location = New System.Drawing.Point(291, 69)
        Me.Label精評3階YFep.Name = "Label精評3階YFep"
        Me.Label精評3階YFep.Size = New System.Drawing.Size(53, 12)
        Me.Label精評3階YFep.TabIndex = 49
        Me.Label精評3階YFep.Text = "数値中央"
        Me.Label精評3階YFep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評1階YFs
        '
        Me.Label精評1階YFs.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評1階YFs.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評1階YFs.Location = New System.Drawing.Point(207, 145)
        Me.Label精評1階YFs.Name = "Label精評1階YFs"
        Me.Label精評1階YFs.Size = New System.Drawing.Size(53, 12)
        Me.Label精評1階YFs.TabIndex = 48
        Me.Label精評1階YFs.Text = "数値中央"
        Me.Label精評1階YFs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評1階XFs
        '
        Me.Label精評1階XFs.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評1階XFs.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評1階XFs.Location = New System.Drawing.Point(207, 128)
        Me.Label精評1階XFs.Name = "Label精評1階XFs"
        Me.Label精評1階XFs.Size = New System.Drawing.Size(53, 12)
        Me.Label精評1階XFs.TabIndex = 47
        Me.Label精評1階XFs.Text = "数値中央"
        Me.Label精評1階XFs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評2階YFs
        '
        Me.Label精評2階YFs.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評2階YFs.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評2階YFs.Location = New System.Drawing.Point(207, 107)
        Me.Label精評2階YFs.Name = "Label精評2階YFs"
        Me.Label精評2階YFs.Size = New System.Drawing.Size(53, 12)
        Me.Label精評2階YFs.TabIndex = 46
        Me.Label精評2階YFs.Text = "数値中央"
        Me.Label精評2階YFs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評2階XFs
        '
        Me.Label精評2階XFs.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評2階XFs.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評2階XFs.Location = New System.Drawing.Point(207, 90)
        Me.Label精評2階XFs.Name = "Label精評2階XFs"
        Me.Label精評2階XFs.Size = New System.Drawing.Size(53, 12)
        Me.Label精評2階XFs.TabIndex = 45
        Me.Label精評2階XFs.Text = "数値中央"
        Me.Label精評2階XFs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評3階YFs
        '
        Me.Label精評3階YFs.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評3階YFs.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評3階YFs.Location = New System.Drawing.Point(207, 69)
        Me.Label精評3階YFs.Name = "Label精評3階YFs"
        Me.Label精評3階YFs.Size = New System.Drawing.Size(53, 12)
        Me.Label精評3階YFs.TabIndex = 44
        Me.Label精評3階YFs.Text = "数値中央"
        Me.Label精評3階YFs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評1階YQw
        '
        Me.Label精評1階YQw.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評1階YQw.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評1階YQw.Location = New System.Drawing.Point(123, 145)
        Me.Label精評1階YQw.Name = "Label精評1階YQw"
        Me.Label精評1階YQw.Size = New System.Drawing.Size(53, 12)
        Me.Label精評1階YQw.TabIndex = 43
        Me.Label精評1階YQw.Text = "数値右"
        Me.Label精評1階YQw.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精評1階XQw
        '
        Me.Label精評1階XQw.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評1階XQw.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評1階XQw.Location = New System.Drawing.Point(123, 128)
        Me.Label精評1階XQw.Name = "Label精評1階XQw"
        Me.Label精評1階XQw.Size = New System.Drawing.Size(53, 12)
        Me.Label精評1階XQw.TabIndex = 42
        Me.Label精評1階XQw.Text = "数値右"
        Me.Label精評1階XQw.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精評2階YQw
        '
        Me.Label精評2階YQw.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評2階YQw.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評2階YQw.Location = New System.Drawing.Point(123, 107)
        Me.Label精評2階YQw.Name = "Label精評2階YQw"
        Me.Label精評2階YQw.Size = New System.Drawing.Size(53, 12)
        Me.Label精評2階YQw.TabIndex = 41
        Me.Label精評2階YQw.Text = "数値右"
        Me.Label精評2階YQw.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精評2階XQw
        '
        Me.Label精評2階XQw.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評2階XQw.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評2階XQw.Location = New System.Drawing.Point(123, 90)
        Me.Label精評2階XQw.Name = "Label精評2階XQw"
        Me.Label精評2階XQw.Size = New System.Drawing.Size(53, 12)
        Me.Label精評2階XQw.TabIndex = 40
        Me.Label精評2階XQw.Text = "数値右"
        Me.Label精評2階XQw.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精評3階YQw
        '
        Me.Label精評3階YQw.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評3階YQw.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評3階YQw.Location = New System.Drawing.Point(123, 69)
        Me.Label精評3階YQw.Name = "Label精評3階YQw"
        Me.Label精評3階YQw.Size = New System.Drawing.Size(53, 12)
        Me.Label精評3階YQw.TabIndex = 39
        Me.Label精評3階YQw.Text = "数値右"
        Me.Label精評3階YQw.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精評3階XQd
        '
        Me.Label精評3階XQd.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評3階XQd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評3階XQd.Location = New System.Drawing.Point(459, 52)
        Me.Label精評3階XQd.Name = "Label精評3階XQd"
        Me.Label精評3階XQd.Size = New System.Drawing.Size(53, 12)
        Me.Label精評3階XQd.TabIndex = 38
        Me.Label精評3階XQd.Text = "数値右"
        Me.Label精評3階XQd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label精評3階XFef
        '
        Me.Label精評3階XFef.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評3階XFef.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評3階XFef.Location = New System.Drawing.Point(382, 52)
        Me.Label精評3階XFef.Name = "Label精評3階XFef"
        Me.Label精評3階XFef.Size = New System.Drawing.Size(41, 12)
        Me.Label精評3階XFef.TabIndex = 37
        Me.Label精評3階XFef.Text = "数値右"
        Me.Label精評3階XFef.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評3階X点
        '
        Me.Label精評3階X点.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評3階X点.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評3階X点.Location = New System.Drawing.Point(543, 52)
        Me.Label精評3階X点.Name = "Label精評3階X点"
        Me.Label精評3階X点.Size = New System.Drawing.Size(53, 12)
        Me.Label精評3階X点.TabIndex = 36
        Me.Label精評3階X点.Text = "数値中央"
        Me.Label精評3階X点.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評3階XFep
        '
        Me.Label精評3階XFep.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評3階XFep.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評3階XFep.Location = New System.Drawing.Point(291, 52)
        Me.Label精評3階XFep.Name = "Label精評3階XFep"
        Me.Label精評3階XFep.Size = New System.Drawing.Size(53, 12)
        Me.Label精評3階XFep.TabIndex = 35
        Me.Label精評3階XFep.Text = "数値中央"
        Me.Label精評3階XFep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評3階X判定
        '
        Me.Label精評3階X判定.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評3階X判定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評3階X判定.Location = New System.Drawing.Point(616, 52)
        Me.Label精評3階X判定.Name = "Label精評3階X判定"
        Me.Label精評3階X判定.Size = New System.Drawing.Size(151, 12)
        Me.Label精評3階X判定.TabIndex = 34
        Me.Label精評3階X判定.Text = "数値中央"
        Me.Label精評3階X判定.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評3階XFs
        '
        Me.Label精評3階XFs.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評3階XFs.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評3階XFs.Location = New System.Drawing.Point(207, 52)
        Me.Label精評3階XFs.Name = "Label精評3階XFs"
        Me.Label精評3階XFs.Size = New System.Drawing.Size(53, 12)
        Me.Label精評3階XFs.TabIndex = 33
        Me.Label精評3階XFs.Text = "数値中央"
        Me.Label精評3階XFs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label精評3階XQw
        '
        Me.Label精評3階XQw.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評3階XQw.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評3階XQw.Location = New System.Drawing.Point(123, 52)
        Me.Label精評3階XQw.Name = "Label精評3階XQw"
        Me.Label精評3階XQw.Size = New System.Drawing.Size(53, 12)
        Me.Label精評3階XQw.TabIndex = 31
        Me.Label精評3階XQw.Text = "数値右"
        Me.Label精評3階XQw.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.BackColor = System.Drawing.SystemColors.Control
        Me.Label88.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label88.Location = New System.Drawing.Point(670, 25)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(41, 12)
        Me.Label88.TabIndex = 30
        Me.Label88.Text = "判　定"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.BackColor = System.Drawing.SystemColors.Control
        Me.Label89.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label89.Location = New System.Drawing.Point(548, 33)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(47, 12)
        Me.Label89.TabIndex = 29
        Me.Label89.Text = "Ｑd/Ｑr"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.BackColor = System.Drawing.SystemColors.Control
        Me.Label100.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label100.Location = New System.Drawing.Point(531, 18)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(77, 12)
        Me.Label100.TabIndex = 28
        Me.Label100.Text = "上部構造評点"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.BackColor = System.Drawing.SystemColors.Control
        Me.Label101.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label101.Location = New System.Drawing.Point(475, 33)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(23, 12)
        Me.Label101.TabIndex = 27
        Me.Label101.Text = "Ｑd"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.BackColor = System.Drawing.SystemColors.Control
        Me.Label102.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label102.Location = New System.Drawing.Point(449, 18)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(71, 12)
        Me.Label102.TabIndex = 26
        Me.Label102.Text = "保有耐力 kN"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.BackColor = System.Drawing.SystemColors.Control
        Me.Label103.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label103.Location = New System.Drawing.Point(376, 33)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(53, 12)
        Me.Label103.TabIndex = 25
        Me.Label103.Text = "低減 Ｆe"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.BackColor = System.Drawing.SystemColors.Control
        Me.Label104.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label104.Location = New System.Drawing.Point(362, 18)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(77, 12)
        Me.Label104.TabIndex = 24
        Me.Label104.Text = "偏心率床仕様"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.BackColor = System.Drawing.SystemColors.Control
        Me.Label109.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label109.Location = New System.Drawing.Point(304, 33)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(23, 12)
        Me.Label109.TabIndex = 23
        Me.Label109.Text = "Ｆs"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.BackColor = System.Drawing.SystemColors.Control
        Me.Label110.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label110.Location = New System.Drawing.Point(285, 18)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(65, 12)
        Me.Label110.TabIndex = 22
        Me.Label110.Text = "剛性率低減"
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.BackColor = System.Drawing.SystemColors.Control
        Me.Label111.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label111.Location = New System.Drawing.Point(218, 33)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(29, 12)
        Me.Label111.TabIndex = 21
        Me.Label111.Text = "Ｑwo"
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.BackColor = System.Drawing.SystemColors.Control
        Me.Label115.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label115.Location = New System.Drawing.Point(209, 18)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(47, 12)
        Me.Label115.TabIndex = 20
        Me.Label115.Text = "耐力 kN"
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.BackColor = System.Drawing.SystemColors.Control
        Me.Label116.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label116.Location = New System.Drawing.Point(135, 33)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(23, 12)
        Me.Label116.TabIndex = 19
        Me.Label116.Text = "Ｑw"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.BackColor = System.Drawing.SystemColors.Control
        Me.Label118.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label118.Location = New System.Drawing.Point(126, 18)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(47, 12)
        Me.Label118.TabIndex = 18
        Me.Label118.Text = "耐力 kN"
        '
        'Label精評1階Y
        '
        Me.Label精評1階Y.AutoSize = True
        Me.Label精評1階Y.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評1階Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評1階Y.Location = New System.Drawing.Point(72, 145)
        Me.Label精評1階Y.Name = "Label精評1階Y"
        Me.Label精評1階Y.Size = New System.Drawing.Size(17, 12)
        Me.Label精評1階Y.TabIndex = 17
        Me.Label精評1階Y.Text = "Ｙ"
        '
        'Label精評1階X
        '
        Me.Label精評1階X.AutoSize = True
        Me.Label精評1階X.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評1階X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評1階X.Location = New System.Drawing.Point(72, 128)
        Me.Label精評1階X.Name = "Label精評1階X"
        Me.Label精評1階X.Size = New System.Drawing.Size(17, 12)
        Me.Label精評1階X.TabIndex = 16
        Me.Label精評1階X.Text = "Ｘ"
        '
        'Label精評2階Y
        '
        Me.Label精評2階Y.AutoSize = True
        Me.Label精評2階Y.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評2階Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評2階Y.Location = New System.Drawing.Point(72, 107)
        Me.Label精評2階Y.Name = "Label精評2階Y"
        Me.Label精評2階Y.Size = New System.Drawing.Size(17, 12)
        Me.Label精評2階Y.TabIndex = 15
        Me.Label精評2階Y.Text = "Ｙ"
        '
        'Label精評2階X
        '
        Me.Label精評2階X.AutoSize = True
        Me.Label精評2階X.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評2階X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評2階X.Location = New System.Drawing.Point(72, 90)
        Me.Label精評2階X.Name = "Label精評2階X"
        Me.Label精評2階X.Size = New System.Drawing.Size(17, 12)
        Me.Label精評2階X.TabIndex = 14
        Me.Label精評2階X.Text = "Ｘ"
        '
        'Label精評3階Y
        '
        Me.Label精評3階Y.AutoSize = True
        Me.Label精評3階Y.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評3階Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評3階Y.Location = New System.Drawing.Point(72, 69)
        Me.Label精評3階Y.Name = "Label精評3階Y"
        Me.Label精評3階Y.Size = New System.Drawing.Size(17, 12)
        Me.Label精評3階Y.TabIndex = 13
        Me.Label精評3階Y.Text = "Ｙ"
        '
        'Label精評3階X
        '
        Me.Label精評3階X.AutoSize = True
        Me.Label精評3階X.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評3階X.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評3階X.Location = New System.Drawing.Point(72, 52)
        Me.Label精評3階X.Name = "Label精評3階X"
        Me.Label精評3階X.Size = New System.Drawing.Size(17, 12)
        Me.Label精評3階X.TabIndex = 12
        Me.Label精評3階X.Text = "Ｘ"
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.BackColor = System.Drawing.SystemColors.Control
        Me.Label136.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label136.Location = New System.Drawing.Point(66, 25)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(29, 12)
        Me.Label136.TabIndex = 11
        Me.Label136.Text = "方向"
        '
        'Label精評1階
        '
        Me.Label精評1階.AutoSize = True
        Me.Label精評1階.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評1階.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評1階.Location = New System.Drawing.Point(15, 137)
        Me.Label精評1階.Name = "Label精評1階"
        Me.Label精評1階.Size = New System.Drawing.Size(29, 12)
        Me.Label精評1階.TabIndex = 10
        Me.Label精評1階.Text = "１階"
        '
        'Label精評2階
        '
        Me.Label精評2階.AutoSize = True
        Me.Label精評2階.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評2階.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評2階.Location = New System.Drawing.Point(15, 99)
        Me.Label精評2階.Name = "Label精評2階"
        Me.Label精評2階.Size = New System.Drawing.Size(29, 12)
        Me.Label精評2階.TabIndex = 9
        Me.Label精評2階.Text = "２階"
        '
        'Label精評3階
        '
        Me.Label精評3階.AutoSize = True
        Me.Label精評3階.BackColor = System.Drawing.SystemColors.Control
        Me.Label精評3階.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label精評3階.Location = New System.Drawing.Point(15, 61)
        Me.Label精評3階.Name = "Label精評3階"
        Me.Label精評3階.Size = New System.Drawing.Size(29, 12)
        Me.Label精評3階.TabIndex = 8
        Me.Label精評3階.Text = "３階"
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.BackColor = System.Drawing.SystemColors.Control
        Me.Label140.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label140.Location = New System.Drawing.Point(24, 25)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(17, 12)
        Me.Label140.TabIndex = 7
        Me.Label140.Text = "階"
        '
        'ShapeContainer4
        '
        Me.ShapeContainer4.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer4.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer4.Name = "ShapeContainer4"
        Me.ShapeContainer4.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape59, Me.LineShape60, Me.LineShape61, Me.LineShape62, Me.LineShape63, Me.LineShape64, Me.LineShape65, Me.LineShape66, Me.LineShape67, Me.LineShape68, Me.LineShape69, Me.LineShape70, Me.LineShape71, Me.LineShape72, Me.LineShape73, Me.LineShape74, Me.LineShape75, Me.LineShape76})
        Me.ShapeContainer4.Size = New System.Drawing.Size(775, 153)
        Me.ShapeContainer4.TabIndex = 0
        Me.ShapeContainer4.TabStop = False
        '
        'LineShape59
        '
        Me.LineShape59.BorderWidth = 2
        Me.LineShape59.Name = "LineShape58"
        Me.LineShape59.X1 = 770
        Me.LineShape59.X2 = 770
        Me.LineShape59.Y1 = 0
        Me.LineShape59.Y2 = 146
        '
        'LineShape60
        '
        Me.LineShape60.Name = "LineShape57"
        Me.LineShape60.X1 = 607
        Me.LineShape60.X2 = 607
        Me.LineShape60.Y1 = 0
        Me.LineShape60.Y2 = 146
        '
        'LineShape61
        '
        Me.LineShape61.BorderWidth = 2
        Me.LineShape61.Name = "LineShape56"
        Me.LineShape61.X1 = 523
        Me.LineShape61.X2 = 523
        Me.LineShape61.Y1 = 0
        Me.LineShape61.Y2 = 146
        '
        'LineShape62
        '
        Me.LineShape62.Name = "LineShape55"
        Me.LineShape62.X1 = 355
        Me.LineShape62.X2 = 355
        Me.LineShape62.Y1 = 0
        Me.LineShape62.Y2 = 146
        '
        'LineShape63
        '
        Me.LineShape63.Name = "LineShape54"
        Me.LineShape63.X1 = 439
        Me.LineShape63.X2 = 439
        Me.LineShape63.Y1 = 0
        Me.LineShape63.Y2 = 146
        '
        'LineShape64
        '
        Me.LineShape64.Name = "LineShape53"
        Me.LineShape64.X1 = 271
        Me.LineShape64.X2 = 271
        Me.LineShape64.Y1 = 0
        Me.LineShape64.Y2 = 146
        '
        'LineShape65
        '
        Me.LineShape65.Name = "LineShape52"
        Me.LineShape65.X1 = 187
        Me.LineShape65.X2 = 187
        Me.LineShape65.Y1 = 0
        Me.LineShape65.Y2 = 146
        '
        'LineShape66
        '
        Me.LineShape66.BorderWidth = 2
        Me.LineShape66.Name = "LineShape51"
        Me.LineShape66.X1 = 103
        Me.LineShape66.X2 = 103
        Me.LineShape66.Y1 = 0
        Me.LineShape66.Y2 = 146
        '
        'LineShape67
        '
        Me.LineShape67.Name = "LineShape50"
        Me.LineShape67.X1 = 53
        Me.LineShape67.X2 = 53
        Me.LineShape67.Y1 = 0
        Me.LineShape67.Y2 = 146
        '
        'LineShape68
        '
        Me.LineShape68.BorderWidth = 2
        Me.LineShape68.Name = "LineShape49"
        Me.LineShape68.X1 = 3
        Me.LineShape68.X2 = 3
        Me.LineShape68.Y1 = 0
        Me.LineShape68.Y2 = 146
        '
        'LineShape69
        '
        Me.LineShape69.BorderWidth = 2
        Me.LineShape69.Name = "LineShape48"
        Me.LineShape69.X1 = 3
        Me.LineShape69.X2 = 770
        Me.LineShape69.Y1 = 146
        Me.LineShape69.Y2 = 146
        '
        'LineShape70
        '
        Me.LineShape70.Name = "LineShape47"
        Me.LineShape70.X1 = 53
        Me.LineShape70.X2 = 770
        Me.LineShape70.Y1 = 127
        Me.LineShape70.Y2 = 127
        '
        'LineShape71
        '
        Me.LineShape71.BorderWidth = 2
        Me.LineShape71.Name = "LineShape46"
        Me.LineShape71.X1 = 3
        Me.LineShape71.X2 = 770
        Me.LineShape71.Y1 = 108
        Me.LineShape71.Y2 = 108
        '
        'LineShape72
        '
        Me.LineShape72.Name = "LineShape45"
        Me.LineShape72.X1 = 53
        Me.LineShape72.X2 = 770
        Me.LineShape72.Y1 = 89
        Me.LineShape72.Y2 = 89
        '
        'LineShape73
        '
        Me.LineShape73.BorderWidth = 2
        Me.LineShape73.Name = "LineShape44"
        Me.LineShape73.X1 = 3
        Me.LineShape73.X2 = 770
        Me.LineShape73.Y1 = 70
        Me.LineShape73.Y2 = 70
        '
        'LineShape74
        '
        Me.LineShape74.Name = "LineShape43"
        Me.LineShape74.X1 = 53
        Me.LineShape74.X2 = 770
        Me.LineShape74.Y1 = 51
        Me.LineShape74.Y2 = 51
        '
        'LineShape75
        '
        Me.LineShape75.BorderWidth = 2
        Me.LineShape75.Name = "LineShape42"
        Me.LineShape75.X1 = 3
        Me.LineShape75.X2 = 770
        Me.LineShape75.Y1 = 32
        Me.LineShape75.Y2 = 32
        '
        'LineShape76
        '
        Me.LineShape76.BorderWidth = 2
        Me.LineShape76.Name = "LineShape41"
        Me.LineShape76.X1 = 3
        Me.LineShape76.X2 = 770
        Me.LineShape76.Y1 = 0
        Me.LineShape76.Y2 = 0
        '
        'Button計算内容
        '
        Me.Button計算内容.BackColor = System.Drawing.SystemColors.Control
        Me.Button計算内容.Location = New System.Drawing.Point(729, 366)
        Me.Button計算内容.Name = "Button計算内容"
        Me.Button計算内容.Size = New System.Drawing.Size(62, 20)
        Me.Button計算内容.TabIndex = 34
        Me.Button計算内容.Text = "計算内容"
        Me.Button計算内容.UseVisualStyleBackColor = False
        '
        'Group上部構造評点一般
        '
        Me.Group上部構造評点一般.BackColor = System.Drawing.SystemColors.Control
        Me.Group上部構造評点一般.Controls.Add(Me.Label評1階Y判定)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評1階X判定)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評2階Y判定)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評2階X判定)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評3階Y判定)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評1階Y点)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評1階X点)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評2階Y点)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評2階X点)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評3階Y点)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評1階YQr)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評1階XQr)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評2階YQr)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評2階XQr)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評3階YQr)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評1階YPd)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評1階XPd)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評2階YPd)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評2階XPd)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評3階YPd)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評1階YD)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評1階XD)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評2階YD)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評2階XD)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評3階YD)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評1階YE)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評1階XE)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評2階YE)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評2階XE)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評3階YE)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評1階YP)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評1階XP)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評2階YP)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評2階XP)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評3階YP)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評3階XQr)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評3階XPd)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評3階X点)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評3階XD)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評3階X判定)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評3階XE)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評3階XP)
        Me.Group上部構造評点一般.Controls.Add(Me.Label64)
        Me.Group上部構造評点一般.Controls.Add(Me.Label63)
        Me.Group上部構造評点一般.Controls.Add(Me.Label62)
        Me.Group上部構造評点一般.Controls.Add(Me.Label61)
        Me.Group上部構造評点一般.Controls.Add(Me.Label60)
        Me.Group上部構造評点一般.Controls.Add(Me.Label59)
        Me.Group上部構造評点一般.Controls.Add(Me.Label58)
        Me.Group上部構造評点一般.Controls.Add(Me.Label57)
        Me.Group上部構造評点一般.Controls.Add(Me.Label56)
        Me.Group上部構造評点一般.Controls.Add(Me.Label55)
        Me.Group上部構造評点一般.Controls.Add(Me.Label54)
        Me.Group上部構造評点一般.Controls.Add(Me.Label53)
        Me.Group上部構造評点一般.Controls.Add(Me.Label52)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評1階Y)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評1階X)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評2階Y)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評2階X)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評3階Y)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評3階X)
        Me.Group上部構造評点一般.Controls.Add(Me.Label45)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評1階)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評2階)
        Me.Group上部構造評点一般.Controls.Add(Me.Label評3階)
        Me.Group上部構造評点一般.Controls.Add(Me.Label41)
        Me.Group上部構造評点一般.Controls.Add(Me.ShapeContainer2)
        Me.Group上部構造評点一般.ForeColor = System.Drawing.Color.Black
        Me.Group上部構造評点一般.Location = New System.Drawing.Point(10, 416)
        Me.Group上部構造評点一般.Name = "Group上部構造評点一般"
        Me.Group上部構造評点一般.Size = New System.Drawing.Size(781, 171)
        Me.Group上部構造評点一般.TabIndex = 30
        Me.Group上部構造評点一般.TabStop = False
        Me.Group上部構造評点一般.Text = "上部構造評点"
    End Sub

End Class
