<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetugoKekka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Evaluated once per instance when the form is constructed; Path.GetTempPath returns the
    ''' folder with a trailing separator, so a file name can be appended directly.
    ''' </summary>
    Dim TempPath As String = System.IO.Path.GetTempPath
    Dim fileNO As Integer
    Dim MM As Object

    '----------印刷------------
    Dim PrinterErrChk As Boolean
    ''' <summary>
    ''' The print flags start False and the print counters start at 0 on each new form instance.
    ''' </summary>
    Dim PrinterAllChk As Boolean
    Dim PrintChk As Boolean
    Dim PrintSetugoChk As Integer
    Dim PrintSetugo As Integer
    Dim PrintSetugoKaisi As Integer
    Dim PrinterEndChk As Boolean
    '---------------------
    Dim ww_width As Object
    ''' <summary>
    ''' Fields typed Object are late-bound, so arithmetic or member calls on them are resolved at
    ''' run time, and they hold Nothing until assigned.
    ''' </summary>
    Dim ww_height As Object
    Dim LineWidth As Object
    Dim ItijiHyoji As Integer
    Dim SujiTakasa1 As Object
    Dim SujiTakasa2 As Object
    Dim SujiNagasa1 As Object
    Dim SujiNagasa2 As Object
    Dim SudoriChk As Boolean
    Dim W As String = ""
    '移動画像用
    Dim IsDragging As Boolean
    ''' <summary>
    ''' Drag state starts with IsDragging False and DiffPoint at (0, 0).
    ''' </summary>
    Dim DiffPoint As Point
    Dim Pcount As Integer

    ''' <summary>
    ''' Every WithEvents control stays Nothing until InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed components are
            ' left alone.
            If disposing AndAlso components IsNot Nothing Then
                ' ToolTip1 was created with components as its container, so this call disposes it
                ' as well.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetugoKekka))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.Radio３階 = New System.Windows.Forms.RadioButton()
        Me.Radio２階 = New System.Windows.Forms.RadioButton()
        Me.Radio１階 = New System.Windows.Forms.RadioButton()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button次頁 = New System.Windows.Forms.Button()
        Me.Button前頁 = New System.Windows.Forms.Button()
        Me.Check接合 = New System.Windows.Forms.CheckBox()
        Me.Button２階からの補正 = New System.Windows.Forms.Button()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(6, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(460, 326)
        Me.Panel1.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(222, 143)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'GroupBox16
        '
        Me.GroupBox16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox16.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox16.Controls.Add(Me.Radio３階)
        Me.GroupBox16.Controls.Add(Me.Radio２階)
        Me.GroupBox16.Controls.Add(Me.Radio１階)
        Me.GroupBox16.ForeColor = System.Drawing.Color.Black
        Me.GroupBox16.Location = New System.Drawing.Point(468, 0)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(27, 82)
        Me.GroupBox16.TabIndex = 11
        Me.GroupBox16.TabStop = False
        '
        'Radio３階
        '
        Me.Radio３階.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio３階.BackColor = System.Drawing.Color.Lime
        Me.Radio３階.Image = CType(resources.GetObject("Radio３階.Image"), System.Drawing.Image)
        Me.Radio３階.Location = New System.Drawing.Point(2, 55)
        Me.Radio３階.Name = "Radio３階"
        Me.Radio３階.Size = New System.Drawing.Size(24, 24)
        Me.Radio３階.TabIndex = 70
        Me.Radio３階.TabStop = True
        Me.Radio３階.Tag = "2"
        Me.ToolTip1.SetToolTip(Me.Radio３階, "３階")
        Me.Radio３階.UseVisualStyleBackColor = False
        '
        'Radio２階
        '
        Me.Radio２階.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio２階.BackColor = System.Drawing.Color.Lime
        Me.Radio２階.Image = CType(resources.GetObject("Radio２階.Image"), System.Drawing.Image)
        Me.Radio２階.Location = New System.Drawing.Point(2, 32)
        Me.Radio２階.Name = "Radio２階"
        Me.Radio２階.Size = New System.Drawing.Size(24, 24)
        Me.Radio２階.TabIndex = 69
        Me.Radio２階.TabStop = True
        Me.Radio２階.Tag = "1"
        Me.ToolTip1.SetToolTip(Me.Radio２階, "２階")
        Me.Radio２階.UseVisualStyleBackColor = False
        '
        'Radio１階
        '
        Me.Radio１階.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio１階.BackColor = System.Drawing.Color.Lime
        Me.Radio１階.Image = CType(resources.GetObject("Radio１階.Image"), System.Drawing.Image)
        Me.Radio１階.Location = New System.Drawing.Point(2, 9)
        Me.Radio１階.Name = "Radio１階"
        Me.Radio１階.Size = New System.Drawing.Size(24, 24)
        Me.Radio１階.TabIndex = 68
        Me.Radio１階.TabStop = True
        Me.Radio１階.Tag = "0"
        Me.ToolTip1.SetToolTip(Me.Radio１階, "１階")
        Me.Radio１階.UseVisualStyleBackColor = False
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(472, 170)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(57, 16)
        Me.ListBox1.Sorted = True
        Me.ListBox1.TabIndex = 13
        Me.ListBox1.Visible = False
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 12
        Me.ListBox2.Location = New System.Drawing.Point(472, 192)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(57, 16)
        Me.ListBox2.Sorted = True
        Me.ListBox2.TabIndex = 14
        Me.ListBox2.Visible = False
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 12
        Me.ListBox3.Location = New System.Drawing.Point(470, 219)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(57, 16)
        Me.ListBox3.Sorted = True
        Me.ListBox3.TabIndex = 15
        Me.ListBox3.Visible = False
        '
        'Button次頁
        '
        Me.Button次頁.Image = CType(resources.GetObject("Button次頁.Image"), System.Drawing.Image)
        Me.Button次頁.Location = New System.Drawing.Point(2, 32)
        Me.Button次頁.Name = "Button次頁"
        Me.Button次頁.Size = New System.Drawing.Size(24, 24)
        Me.Button次頁.TabIndex = 1
        Me.Button次頁.Tag = ""
        Me.ToolTip1.SetToolTip(Me.Button次頁, "次頁")
        Me.Button次頁.UseVisualStyleBackColor = True
        '
        'Button前頁
        '
        Me.Button前頁.Image = CType(resources.GetObject("Button前頁.Image"), System.Drawing.Image)
        Me.Button前頁.Location = New System.Drawing.Point(2, 9)
        Me.Button前頁.Name = "Button前頁"
        Me.Button前頁.Size = New System.Drawing.Size(24, 24)
        Me.Button前頁.TabIndex = 0
        Me.Button前頁.Tag = ""
        Me.ToolTip1.SetToolTip(Me.Button前頁, "前頁")
        Me.Button前頁.UseVisualStyleBackColor = True
        '
        'Check接合
        '
        Me.Check接合.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Check接合.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check接合.BackColor = System.Drawing.SystemColors.Control
        Me.Check接合.ForeColor = System.Drawing.Color.Black
        Me.Check接合.Location = New System.Drawing.Point(470, 140)
        Me.Check接合.Name = "Check接合"
        Me.Check接合.Size = New System.Drawing.Size(27, 50)
        Me.Check接合.TabIndex = 18
        Me.Check接合.Text = "接合部"
        Me.Check接合.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Check接合, "接合部仕様で表示")
        Me.Check接合.UseVisualStyleBackColor = False
        Me.Check接合.Visible = False
        '
        'Button２階からの補正
        '
        Me.Button２階からの補正.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button２階からの補正.Location = New System.Drawing.Point(470, 196)
        Me.Button２階からの補正.Name = "Button２階からの補正"
        Me.Button２階からの補正.Size = New System.Drawing.Size(27, 100)
        Me.Button２階からの補正.TabIndex = 19
        Me.Button２階からの補正.Text = "２階からの補正"
        Me.ToolTip1.SetToolTip(Me.Button２階からの補正, "２階からの補正の解説")
        Me.Button２階からの補正.UseVisualStyleBackColor = True
        Me.Button２階からの補正.Visible = False
        '
        'ListBox4
        '
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.ItemHeight = 12
        Me.ListBox4.Location = New System.Drawing.Point(472, 241)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(57, 16)
        Me.ListBox4.TabIndex = 16
        Me.ListBox4.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Button次頁)
        Me.GroupBox1.Controls.Add(Me.Button前頁)
        Me.GroupBox1.Location = New System.Drawing.Point(468, 78)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(27, 58)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'SetugoKekka
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(500, 339)
        Me.Controls.Add(Me.Button２階からの補正)
        Me.Controls.Add(Me.Check接合)
        Me.Controls.Add(Me.ListBox4)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.GroupBox16)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "SetugoKekka"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "　接合結果一覧"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' Panel1 is anchored on all four sides and auto-scrolls, so it grows with the form and shows
    ''' scrollbars when PictureBox1 is larger than it; the group boxes and buttons on the right are
    ''' anchored top-right and stay beside it.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Floor buttons carry Tag "0", "1", "2" for the first to third floor, a zero-based index held
    ''' as text.
    ''' </summary>
    Friend WithEvents Radio２階 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio１階 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' ListBox1 to ListBox3 are hidden and Sorted, so items come back in string order; ListBox4
    ''' keeps insertion order.
    ''' </summary>
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ListBox4 As System.Windows.Forms.ListBox
    Friend WithEvents Radio３階 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The paging buttons, joint-spec toggle and correction button all start hidden.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Both page buttons sit inside GroupBox1, so they show or hide together with it.
    ''' </summary>
    Friend WithEvents Button次頁 As System.Windows.Forms.Button
    Friend WithEvents Button前頁 As System.Windows.Forms.Button
    ''' <summary>
    ''' Appearance is Button, so the checked state shows as a pressed toggle button rather than a
    ''' tick box.
    ''' </summary>
    Friend WithEvents Check接合 As System.Windows.Forms.CheckBox
    Friend WithEvents Button２階からの補正 As System.Windows.Forms.Button
End Class
