<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sekeisya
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
        Me.List設計者 = New System.Windows.Forms.ListBox()
        Me.Button選択 = New System.Windows.Forms.Button()
        Me.Button登録 = New System.Windows.Forms.Button()
        Me.Button閉じる = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'List設計者
        '
        Me.List設計者.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.List設計者.ItemHeight = 12
        Me.List設計者.Location = New System.Drawing.Point(12, 12)
        Me.List設計者.Name = "List設計者"
        Me.List設計者.Size = New System.Drawing.Size(360, 196)
        Me.List設計者.TabIndex = 0
        '
        'Button選択
        '
        Me.Button選択.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button選択.Location = New System.Drawing.Point(12, 218)
        Me.Button選択.Name = "Button選択"
        Me.Button選択.Size = New System.Drawing.Size(109, 25)
        Me.Button選択.TabIndex = 1
        Me.Button選択.Text = "選　択"
        Me.Button選択.UseVisualStyleBackColor = True
        '
        'Button登録
        '
        Me.Button登録.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button登録.Location = New System.Drawing.Point(138, 218)
        Me.Button登録.Name = "Button登録"
        Me.Button登録.Size = New System.Drawing.Size(109, 25)
        Me.Button登録.TabIndex = 2
        Me.Button登録.Text = "入力中を登録"
        Me.Button登録.UseVisualStyleBackColor = True
        '
        'Button閉じる
        '
        Me.Button閉じる.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button閉じる.Location = New System.Drawing.Point(263, 218)
        Me.Button閉じる.Name = "Button閉じる"
        Me.Button閉じる.Size = New System.Drawing.Size(109, 25)
        Me.Button閉じる.TabIndex = 3
        Me.Button閉じる.Text = "閉じる"
        Me.Button閉じる.UseVisualStyleBackColor = True
        '
        'sekeisya
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(384, 255)
        Me.Controls.Add(Me.Button閉じる)
        Me.Controls.Add(Me.Button登録)
        Me.Controls.Add(Me.Button選択)
        Me.Controls.Add(Me.List設計者)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "sekeisya"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "　診断者選択"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents List設計者 As System.Windows.Forms.ListBox
    Friend WithEvents Button選択 As System.Windows.Forms.Button
    Friend WithEvents Button登録 As System.Windows.Forms.Button
    Friend WithEvents Button閉じる As System.Windows.Forms.Button
End Class
