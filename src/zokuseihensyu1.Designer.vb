<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class zokuseihensyu1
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
        Me.LabelＸ = New System.Windows.Forms.Label()
        Me.LabelＹ = New System.Windows.Forms.Label()
        Me.Text原点Ｘ = New System.Windows.Forms.TextBox()
        Me.Text原点Ｙ = New System.Windows.Forms.TextBox()
        Me.Button画面指定 = New System.Windows.Forms.Button()
        Me.ButtonＯＫ = New System.Windows.Forms.Button()
        Me.Buttonキャンセル = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelＸ
        '
        Me.LabelＸ.AutoSize = True
        Me.LabelＸ.Location = New System.Drawing.Point(12, 15)
        Me.LabelＸ.Name = "LabelＸ"
        Me.LabelＸ.Size = New System.Drawing.Size(89, 12)
        Me.LabelＸ.TabIndex = 0
        Me.LabelＸ.Text = "新しい原点　Ｘ"
        '
        'LabelＹ
        '
        Me.LabelＹ.AutoSize = True
        Me.LabelＹ.Location = New System.Drawing.Point(12, 42)
        Me.LabelＹ.Name = "LabelＹ"
        Me.LabelＹ.Size = New System.Drawing.Size(89, 12)
        Me.LabelＹ.TabIndex = 2
        Me.LabelＹ.Text = "新しい原点　Ｙ"
        '
        'Text原点Ｘ
        '
        Me.Text原点Ｘ.Location = New System.Drawing.Point(110, 12)
        Me.Text原点Ｘ.Name = "Text原点Ｘ"
        Me.Text原点Ｘ.Size = New System.Drawing.Size(100, 19)
        Me.Text原点Ｘ.TabIndex = 1
        Me.Text原点Ｘ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text原点Ｙ
        '
        Me.Text原点Ｙ.Location = New System.Drawing.Point(110, 39)
        Me.Text原点Ｙ.Name = "Text原点Ｙ"
        Me.Text原点Ｙ.Size = New System.Drawing.Size(100, 19)
        Me.Text原点Ｙ.TabIndex = 3
        Me.Text原点Ｙ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button画面指定
        '
        Me.Button画面指定.Location = New System.Drawing.Point(222, 12)
        Me.Button画面指定.Name = "Button画面指定"
        Me.Button画面指定.Size = New System.Drawing.Size(90, 46)
        Me.Button画面指定.TabIndex = 4
        Me.Button画面指定.Text = "画面で指定"
        Me.Button画面指定.UseVisualStyleBackColor = True
        '
        'ButtonＯＫ
        '
        Me.ButtonＯＫ.Location = New System.Drawing.Point(110, 70)
        Me.ButtonＯＫ.Name = "ButtonＯＫ"
        Me.ButtonＯＫ.Size = New System.Drawing.Size(90, 25)
        Me.ButtonＯＫ.TabIndex = 5
        Me.ButtonＯＫ.Text = "ＯＫ"
        Me.ButtonＯＫ.UseVisualStyleBackColor = True
        '
        'Buttonキャンセル
        '
        Me.Buttonキャンセル.Location = New System.Drawing.Point(222, 70)
        Me.Buttonキャンセル.Name = "Buttonキャンセル"
        Me.Buttonキャンセル.Size = New System.Drawing.Size(90, 25)
        Me.Buttonキャンセル.TabIndex = 6
        Me.Buttonキャンセル.Text = "キャンセル"
        Me.Buttonキャンセル.UseVisualStyleBackColor = True
        '
        'zokuseihensyu1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(324, 107)
        Me.Controls.Add(Me.Buttonキャンセル)
        Me.Controls.Add(Me.ButtonＯＫ)
        Me.Controls.Add(Me.Button画面指定)
        Me.Controls.Add(Me.Text原点Ｙ)
        Me.Controls.Add(Me.Text原点Ｘ)
        Me.Controls.Add(Me.LabelＹ)
        Me.Controls.Add(Me.LabelＸ)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "zokuseihensyu1"
        Me.ShowInTaskbar = False
        Me.Text = "　原点移動"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelＸ As System.Windows.Forms.Label
    Friend WithEvents LabelＹ As System.Windows.Forms.Label
    Friend WithEvents Text原点Ｘ As System.Windows.Forms.TextBox
    Friend WithEvents Text原点Ｙ As System.Windows.Forms.TextBox
    Friend WithEvents Button画面指定 As System.Windows.Forms.Button
    Friend WithEvents ButtonＯＫ As System.Windows.Forms.Button
    Friend WithEvents Buttonキャンセル As System.Windows.Forms.Button
End Class
