<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OffsetBord
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Group平行複写 = New System.Windows.Forms.GroupBox()
        Me.Label距離 = New System.Windows.Forms.Label()
        Me.Text距離 = New System.Windows.Forms.TextBox()
        Me.Label距離mm = New System.Windows.Forms.Label()
        Me.Radio複写 = New System.Windows.Forms.RadioButton()
        Me.Radio移動 = New System.Windows.Forms.RadioButton()
        Me.Group火打 = New System.Windows.Forms.GroupBox()
        Me.Radio火打右上 = New System.Windows.Forms.RadioButton()
        Me.Radio火打左上 = New System.Windows.Forms.RadioButton()
        Me.Radio火打左下 = New System.Windows.Forms.RadioButton()
        Me.Radio火打右下 = New System.Windows.Forms.RadioButton()
        Me.Label火打Ｘ = New System.Windows.Forms.Label()
        Me.Text火打Ｘ = New System.Windows.Forms.TextBox()
        Me.Label火打Ｘmm = New System.Windows.Forms.Label()
        Me.Label火打Ｙ = New System.Windows.Forms.Label()
        Me.Text火打Ｙ = New System.Windows.Forms.TextBox()
        Me.Label火打Ｙmm = New System.Windows.Forms.Label()
        Me.Group制震金具 = New System.Windows.Forms.GroupBox()
        Me.Radio金具上 = New System.Windows.Forms.RadioButton()
        Me.Radio金具左 = New System.Windows.Forms.RadioButton()
        Me.Radio金具右 = New System.Windows.Forms.RadioButton()
        Me.Radio金具下 = New System.Windows.Forms.RadioButton()
        Me.Check金具２本 = New System.Windows.Forms.CheckBox()
        Me.ButtonＯＫ = New System.Windows.Forms.Button()
        Me.Buttonキャンセル = New System.Windows.Forms.Button()
        Me.Group平行複写.SuspendLayout()
        Me.Group火打.SuspendLayout()
        Me.Group制震金具.SuspendLayout()
        Me.SuspendLayout()
        '
        'Group平行複写
        '
        Me.Group平行複写.Controls.Add(Me.Label距離)
        Me.Group平行複写.Controls.Add(Me.Text距離)
        Me.Group平行複写.Controls.Add(Me.Label距離mm)
        Me.Group平行複写.Controls.Add(Me.Radio複写)
        Me.Group平行複写.Controls.Add(Me.Radio移動)
        Me.Group平行複写.Location = New System.Drawing.Point(12, 8)
        Me.Group平行複写.Name = "Group平行複写"
        Me.Group平行複写.Size = New System.Drawing.Size(236, 78)
        Me.Group平行複写.TabIndex = 0
        Me.Group平行複写.TabStop = False
        Me.Group平行複写.Text = "平行複写"
        Me.Group平行複写.Visible = False
        '
        'Label距離
        '
        Me.Label距離.AutoSize = True
        Me.Label距離.Location = New System.Drawing.Point(12, 22)
        Me.Label距離.Name = "Label距離"
        Me.Label距離.Size = New System.Drawing.Size(60, 12)
        Me.Label距離.TabIndex = 1
        Me.Label距離.Text = "距離"
        '
        'Text距離
        '
        Me.Text距離.Location = New System.Drawing.Point(80, 19)
        Me.Text距離.Name = "Text距離"
        Me.Text距離.Size = New System.Drawing.Size(70, 19)
        Me.Text距離.TabIndex = 2
        Me.Text距離.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label距離mm
        '
        Me.Label距離mm.AutoSize = True
        Me.Label距離mm.Location = New System.Drawing.Point(156, 22)
        Me.Label距離mm.Name = "Label距離mm"
        Me.Label距離mm.Size = New System.Drawing.Size(60, 12)
        Me.Label距離mm.TabIndex = 3
        Me.Label距離mm.Text = "mm"
        '
        'Radio複写
        '
        Me.Radio複写.AutoSize = True
        Me.Radio複写.Checked = True
        Me.Radio複写.Location = New System.Drawing.Point(12, 50)
        Me.Radio複写.Name = "Radio複写"
        Me.Radio複写.Size = New System.Drawing.Size(60, 16)
        Me.Radio複写.TabIndex = 4
        Me.Radio複写.TabStop = True
        Me.Radio複写.Text = "複写"
        Me.Radio複写.UseVisualStyleBackColor = True
        '
        'Radio移動
        '
        Me.Radio移動.AutoSize = True
        Me.Radio移動.Location = New System.Drawing.Point(80, 50)
        Me.Radio移動.Name = "Radio移動"
        Me.Radio移動.Size = New System.Drawing.Size(60, 16)
        Me.Radio移動.TabIndex = 5
        Me.Radio移動.TabStop = True
        Me.Radio移動.Text = "移動"
        Me.Radio移動.UseVisualStyleBackColor = True
        '
        'Group火打
        '
        Me.Group火打.Controls.Add(Me.Radio火打右上)
        Me.Group火打.Controls.Add(Me.Radio火打左上)
        Me.Group火打.Controls.Add(Me.Radio火打左下)
        Me.Group火打.Controls.Add(Me.Radio火打右下)
        Me.Group火打.Controls.Add(Me.Label火打Ｘ)
        Me.Group火打.Controls.Add(Me.Text火打Ｘ)
        Me.Group火打.Controls.Add(Me.Label火打Ｘmm)
        Me.Group火打.Controls.Add(Me.Label火打Ｙ)
        Me.Group火打.Controls.Add(Me.Text火打Ｙ)
        Me.Group火打.Controls.Add(Me.Label火打Ｙmm)
        Me.Group火打.Location = New System.Drawing.Point(12, 8)
        Me.Group火打.Name = "Group火打"
        Me.Group火打.Size = New System.Drawing.Size(236, 122)
        Me.Group火打.TabIndex = 6
        Me.Group火打.TabStop = False
        Me.Group火打.Text = "火打"
        Me.Group火打.Visible = False
        '
        'Radio火打右上
        '
        Me.Radio火打右上.AutoSize = True
        Me.Radio火打右上.Checked = True
        Me.Radio火打右上.Location = New System.Drawing.Point(12, 20)
        Me.Radio火打右上.Name = "Radio火打右上"
        Me.Radio火打右上.Size = New System.Drawing.Size(60, 16)
        Me.Radio火打右上.TabIndex = 7
        Me.Radio火打右上.TabStop = True
        Me.Radio火打右上.Tag = "1"
        Me.Radio火打右上.Text = "右上"
        Me.Radio火打右上.UseVisualStyleBackColor = True
        '
        'Radio火打左上
        '
        Me.Radio火打左上.AutoSize = True
        Me.Radio火打左上.Location = New System.Drawing.Point(80, 20)
        Me.Radio火打左上.Name = "Radio火打左上"
        Me.Radio火打左上.Size = New System.Drawing.Size(60, 16)
        Me.Radio火打左上.TabIndex = 8
        Me.Radio火打左上.TabStop = True
        Me.Radio火打左上.Tag = "2"
        Me.Radio火打左上.Text = "左上"
        Me.Radio火打左上.UseVisualStyleBackColor = True
        '
        'Radio火打左下
        '
        Me.Radio火打左下.AutoSize = True
        Me.Radio火打左下.Location = New System.Drawing.Point(12, 42)
        Me.Radio火打左下.Name = "Radio火打左下"
        Me.Radio火打左下.Size = New System.Drawing.Size(60, 16)
        Me.Radio火打左下.TabIndex = 9
        Me.Radio火打左下.TabStop = True
        Me.Radio火打左下.Tag = "3"
        Me.Radio火打左下.Text = "左下"
        Me.Radio火打左下.UseVisualStyleBackColor = True
        '
        'Radio火打右下
        '
        Me.Radio火打右下.AutoSize = True
        Me.Radio火打右下.Location = New System.Drawing.Point(80, 42)
        Me.Radio火打右下.Name = "Radio火打右下"
        Me.Radio火打右下.Size = New System.Drawing.Size(60, 16)
        Me.Radio火打右下.TabIndex = 10
        Me.Radio火打右下.TabStop = True
        Me.Radio火打右下.Tag = "4"
        Me.Radio火打右下.Text = "右下"
        Me.Radio火打右下.UseVisualStyleBackColor = True
        '
        'Label火打Ｘ
        '
        Me.Label火打Ｘ.AutoSize = True
        Me.Label火打Ｘ.Location = New System.Drawing.Point(12, 72)
        Me.Label火打Ｘ.Name = "Label火打Ｘ"
        Me.Label火打Ｘ.Size = New System.Drawing.Size(60, 12)
        Me.Label火打Ｘ.TabIndex = 11
        Me.Label火打Ｘ.Text = "Ｘ方向"
        '
        'Text火打Ｘ
        '
        Me.Text火打Ｘ.Location = New System.Drawing.Point(80, 69)
        Me.Text火打Ｘ.Name = "Text火打Ｘ"
        Me.Text火打Ｘ.Size = New System.Drawing.Size(70, 19)
        Me.Text火打Ｘ.TabIndex = 12
        Me.Text火打Ｘ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label火打Ｘmm
        '
        Me.Label火打Ｘmm.AutoSize = True
        Me.Label火打Ｘmm.Location = New System.Drawing.Point(156, 72)
        Me.Label火打Ｘmm.Name = "Label火打Ｘmm"
        Me.Label火打Ｘmm.Size = New System.Drawing.Size(60, 12)
        Me.Label火打Ｘmm.TabIndex = 13
        Me.Label火打Ｘmm.Text = "mm"
        '
        'Label火打Ｙ
        '
        Me.Label火打Ｙ.AutoSize = True
        Me.Label火打Ｙ.Location = New System.Drawing.Point(12, 97)
        Me.Label火打Ｙ.Name = "Label火打Ｙ"
        Me.Label火打Ｙ.Size = New System.Drawing.Size(60, 12)
        Me.Label火打Ｙ.TabIndex = 14
        Me.Label火打Ｙ.Text = "Ｙ方向"
        '
        'Text火打Ｙ
        '
        Me.Text火打Ｙ.Location = New System.Drawing.Point(80, 94)
        Me.Text火打Ｙ.Name = "Text火打Ｙ"
        Me.Text火打Ｙ.Size = New System.Drawing.Size(70, 19)
        Me.Text火打Ｙ.TabIndex = 15
        Me.Text火打Ｙ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label火打Ｙmm
        '
        Me.Label火打Ｙmm.AutoSize = True
        Me.Label火打Ｙmm.Location = New System.Drawing.Point(156, 97)
        Me.Label火打Ｙmm.Name = "Label火打Ｙmm"
        Me.Label火打Ｙmm.Size = New System.Drawing.Size(60, 12)
        Me.Label火打Ｙmm.TabIndex = 16
        Me.Label火打Ｙmm.Text = "mm"
        '
        'Group制震金具
        '
        Me.Group制震金具.Controls.Add(Me.Radio金具上)
        Me.Group制震金具.Controls.Add(Me.Radio金具左)
        Me.Group制震金具.Controls.Add(Me.Radio金具右)
        Me.Group制震金具.Controls.Add(Me.Radio金具下)
        Me.Group制震金具.Controls.Add(Me.Check金具２本)
        Me.Group制震金具.Location = New System.Drawing.Point(12, 8)
        Me.Group制震金具.Name = "Group制震金具"
        Me.Group制震金具.Size = New System.Drawing.Size(236, 100)
        Me.Group制震金具.TabIndex = 17
        Me.Group制震金具.TabStop = False
        Me.Group制震金具.Text = "制震金具の方向"
        Me.Group制震金具.Visible = False
        '
        'Radio金具上
        '
        Me.Radio金具上.AutoSize = True
        Me.Radio金具上.Checked = True
        Me.Radio金具上.Location = New System.Drawing.Point(90, 20)
        Me.Radio金具上.Name = "Radio金具上"
        Me.Radio金具上.Size = New System.Drawing.Size(60, 16)
        Me.Radio金具上.TabIndex = 18
        Me.Radio金具上.TabStop = True
        Me.Radio金具上.Tag = "0"
        Me.Radio金具上.Text = "上"
        Me.Radio金具上.UseVisualStyleBackColor = True
        '
        'Radio金具左
        '
        Me.Radio金具左.AutoSize = True
        Me.Radio金具左.Location = New System.Drawing.Point(30, 42)
        Me.Radio金具左.Name = "Radio金具左"
        Me.Radio金具左.Size = New System.Drawing.Size(60, 16)
        Me.Radio金具左.TabIndex = 19
        Me.Radio金具左.TabStop = True
        Me.Radio金具左.Tag = "3"
        Me.Radio金具左.Text = "左"
        Me.Radio金具左.UseVisualStyleBackColor = True
        '
        'Radio金具右
        '
        Me.Radio金具右.AutoSize = True
        Me.Radio金具右.Location = New System.Drawing.Point(150, 42)
        Me.Radio金具右.Name = "Radio金具右"
        Me.Radio金具右.Size = New System.Drawing.Size(60, 16)
        Me.Radio金具右.TabIndex = 20
        Me.Radio金具右.TabStop = True
        Me.Radio金具右.Tag = "1"
        Me.Radio金具右.Text = "右"
        Me.Radio金具右.UseVisualStyleBackColor = True
        '
        'Radio金具下
        '
        Me.Radio金具下.AutoSize = True
        Me.Radio金具下.Location = New System.Drawing.Point(90, 64)
        Me.Radio金具下.Name = "Radio金具下"
        Me.Radio金具下.Size = New System.Drawing.Size(60, 16)
        Me.Radio金具下.TabIndex = 21
        Me.Radio金具下.TabStop = True
        Me.Radio金具下.Tag = "2"
        Me.Radio金具下.Text = "下"
        Me.Radio金具下.UseVisualStyleBackColor = True
        '
        'Check金具２本
        '
        Me.Check金具２本.AutoSize = True
        Me.Check金具２本.Location = New System.Drawing.Point(150, 76)
        Me.Check金具２本.Name = "Check金具２本"
        Me.Check金具２本.Size = New System.Drawing.Size(48, 16)
        Me.Check金具２本.TabIndex = 22
        Me.Check金具２本.Text = "２本"
        Me.Check金具２本.UseVisualStyleBackColor = True
        '
        'ButtonＯＫ
        '
        Me.ButtonＯＫ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonＯＫ.Location = New System.Drawing.Point(22, 138)
        Me.ButtonＯＫ.Name = "ButtonＯＫ"
        Me.ButtonＯＫ.Size = New System.Drawing.Size(90, 25)
        Me.ButtonＯＫ.TabIndex = 23
        Me.ButtonＯＫ.Text = "ＯＫ"
        Me.ButtonＯＫ.UseVisualStyleBackColor = True
        '
        'Buttonキャンセル
        '
        Me.Buttonキャンセル.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Buttonキャンセル.Location = New System.Drawing.Point(148, 138)
        Me.Buttonキャンセル.Name = "Buttonキャンセル"
        Me.Buttonキャンセル.Size = New System.Drawing.Size(90, 25)
        Me.Buttonキャンセル.TabIndex = 24
        Me.Buttonキャンセル.Text = "キャンセル"
        Me.Buttonキャンセル.UseVisualStyleBackColor = True
        '
        'OffsetBord
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(260, 175)
        Me.Controls.Add(Me.Buttonキャンセル)
        Me.Controls.Add(Me.ButtonＯＫ)
        Me.Controls.Add(Me.Group制震金具)
        Me.Controls.Add(Me.Group火打)
        Me.Controls.Add(Me.Group平行複写)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "OffsetBord"
        Me.ShowInTaskbar = False
        Me.Text = "　オフセット入力"
        Me.TopMost = True
        Me.Group平行複写.ResumeLayout(False)
        Me.Group平行複写.PerformLayout()
        Me.Group火打.ResumeLayout(False)
        Me.Group火打.PerformLayout()
        Me.Group制震金具.ResumeLayout(False)
        Me.Group制震金具.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Group平行複写 As System.Windows.Forms.GroupBox
    Friend WithEvents Label距離 As System.Windows.Forms.Label
    Friend WithEvents Text距離 As System.Windows.Forms.TextBox
    Friend WithEvents Label距離mm As System.Windows.Forms.Label
    Friend WithEvents Radio複写 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio移動 As System.Windows.Forms.RadioButton
    Friend WithEvents Group火打 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio火打右上 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio火打左上 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio火打左下 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio火打右下 As System.Windows.Forms.RadioButton
    Friend WithEvents Label火打Ｘ As System.Windows.Forms.Label
    Friend WithEvents Text火打Ｘ As System.Windows.Forms.TextBox
    Friend WithEvents Label火打Ｘmm As System.Windows.Forms.Label
    Friend WithEvents Label火打Ｙ As System.Windows.Forms.Label
    Friend WithEvents Text火打Ｙ As System.Windows.Forms.TextBox
    Friend WithEvents Label火打Ｙmm As System.Windows.Forms.Label
    Friend WithEvents Group制震金具 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio金具上 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio金具左 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio金具右 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio金具下 As System.Windows.Forms.RadioButton
    Friend WithEvents Check金具２本 As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonＯＫ As System.Windows.Forms.Button
    Friend WithEvents Buttonキャンセル As System.Windows.Forms.Button
End Class
