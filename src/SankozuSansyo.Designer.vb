<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SankozuSansyo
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
        Me.components = New System.ComponentModel.Container
        Me.Group階数 = New System.Windows.Forms.GroupBox
        Me.Radio３階 = New System.Windows.Forms.RadioButton
        Me.Radio２階 = New System.Windows.Forms.RadioButton
        Me.Radio１階 = New System.Windows.Forms.RadioButton
        Me.Group直下率 = New System.Windows.Forms.GroupBox
        Me.Group隅部両方向 = New System.Windows.Forms.GroupBox
        Me.Group隅部片方向 = New System.Windows.Forms.GroupBox
        Me.Panel隅部判定表 = New System.Windows.Forms.Panel
        Me.Label柱直下率判定 = New System.Windows.Forms.Label
        Me.Label柱直下率 = New System.Windows.Forms.Label
        Me.Label202 = New System.Windows.Forms.Label
        Me.Label隅片率判定 = New System.Windows.Forms.Label
        Me.Label隅両率判定 = New System.Windows.Forms.Label
        Me.Label隅片率 = New System.Windows.Forms.Label
        Me.Label隅両率 = New System.Windows.Forms.Label
        Me.LabelＹ直下率判定 = New System.Windows.Forms.Label
        Me.LabelＹ直下率 = New System.Windows.Forms.Label
        Me.LabelＸ直下率判定 = New System.Windows.Forms.Label
        Me.LabelＸ直下率 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape110 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape14 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape13 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape12 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape11 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape10 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape9 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape8 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape7 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape6 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape5 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape4 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Label隅部注意書 = New System.Windows.Forms.Label
        Me.Panel制震金具表 = New System.Windows.Forms.Panel
        Me.Label制震壁倍率 = New System.Windows.Forms.Label
        Me.Label184 = New System.Windows.Forms.Label
        Me.Label制震壁Ｙ箇所 = New System.Windows.Forms.Label
        Me.Label制震壁Ｘ箇所 = New System.Windows.Forms.Label
        Me.Label制震Ｙ２箇所 = New System.Windows.Forms.Label
        Me.Label制震Ｘ２箇所 = New System.Windows.Forms.Label
        Me.Label制震Ｙ１箇所 = New System.Windows.Forms.Label
        Me.Label制震Ｘ１箇所 = New System.Windows.Forms.Label
        Me.Label制震２倍率 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label制震１倍率 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape109 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape108 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape107 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape79 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape76 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape24 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape23 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape22 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape21 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape20 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape19 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape18 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape17 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape16 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape15 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Group重心剛心 = New System.Windows.Forms.GroupBox
        Me.Label重剛心差Ｙ方向 = New System.Windows.Forms.Label
        Me.Label重剛心差Ｘ方向 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox25 = New System.Windows.Forms.GroupBox
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Radio調査図有無５ = New System.Windows.Forms.RadioButton
        Me.Radio調査図有無４ = New System.Windows.Forms.RadioButton
        Me.Radio調査図有無３ = New System.Windows.Forms.RadioButton
        Me.Radio調査図有無２ = New System.Windows.Forms.RadioButton
        Me.Radio調査図有無１ = New System.Windows.Forms.RadioButton
        Me.Check調査図面６ = New System.Windows.Forms.CheckBox
        Me.Check調査図面５ = New System.Windows.Forms.CheckBox
        Me.Check調査図面４ = New System.Windows.Forms.CheckBox
        Me.Check調査図面３ = New System.Windows.Forms.CheckBox
        Me.Check調査図面２ = New System.Windows.Forms.CheckBox
        Me.Check調査図面１ = New System.Windows.Forms.CheckBox
        Me.Radio調査公庫２ = New System.Windows.Forms.RadioButton
        Me.Radio調査公庫１ = New System.Windows.Forms.RadioButton
        Me.Check調査災害２ = New System.Windows.Forms.CheckBox
        Me.Check調査災害１ = New System.Windows.Forms.CheckBox
        Me.Label66 = New System.Windows.Forms.Label
        Me.Text調査工事特記 = New System.Windows.Forms.TextBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.Radio調査工事４２ = New System.Windows.Forms.RadioButton
        Me.Radio調査工事４１ = New System.Windows.Forms.RadioButton
        Me.Text調査工事内容４ = New System.Windows.Forms.TextBox
        Me.Text調査工事施工４ = New System.Windows.Forms.TextBox
        Me.Text調査工事種別４ = New System.Windows.Forms.TextBox
        Me.Radio調査工事３２ = New System.Windows.Forms.RadioButton
        Me.Radio調査工事３１ = New System.Windows.Forms.RadioButton
        Me.Text調査工事内容３ = New System.Windows.Forms.TextBox
        Me.Text調査工事施工３ = New System.Windows.Forms.TextBox
        Me.Text調査工事種別３ = New System.Windows.Forms.TextBox
        Me.Radio調査工事２２ = New System.Windows.Forms.RadioButton
        Me.Radio調査工事２１ = New System.Windows.Forms.RadioButton
        Me.Text調査工事内容２ = New System.Windows.Forms.TextBox
        Me.Text調査工事施工２ = New System.Windows.Forms.TextBox
        Me.Text調査工事種別２ = New System.Windows.Forms.TextBox
        Me.Radio調査工事１２ = New System.Windows.Forms.RadioButton
        Me.Radio調査工事１１ = New System.Windows.Forms.RadioButton
        Me.Text調査工事内容１ = New System.Windows.Forms.TextBox
        Me.Text調査工事施工１ = New System.Windows.Forms.TextBox
        Me.Text調査工事種別１ = New System.Windows.Forms.TextBox
        Me.Label196 = New System.Windows.Forms.Label
        Me.Button短辺割増１ = New System.Windows.Forms.Button
        Me.Label195 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Text調査短辺スパン = New System.Windows.Forms.TextBox
        Me.Radio調査短辺３ = New System.Windows.Forms.RadioButton
        Me.Radio調査短辺２ = New System.Windows.Forms.RadioButton
        Me.Radio調査短辺１ = New System.Windows.Forms.RadioButton
        Me.Button調査診断面 = New System.Windows.Forms.Button
        Me.Button調査小屋面 = New System.Windows.Forms.Button
        Me.Text調査１階小屋 = New System.Windows.Forms.TextBox
        Me.Text調査２階小屋 = New System.Windows.Forms.TextBox
        Me.Text調査３階小屋 = New System.Windows.Forms.TextBox
        Me.Text調査延べ床 = New System.Windows.Forms.TextBox
        Me.Text調査地階床 = New System.Windows.Forms.TextBox
        Me.Text調査１階床 = New System.Windows.Forms.TextBox
        Me.Text調査２階床 = New System.Windows.Forms.TextBox
        Me.Text調査３階床 = New System.Windows.Forms.TextBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Radio調査小屋裏２ = New System.Windows.Forms.RadioButton
        Me.Radio調査小屋裏１ = New System.Windows.Forms.RadioButton
        Me.Check調査露出躯３ = New System.Windows.Forms.CheckBox
        Me.Check調査露出躯２ = New System.Windows.Forms.CheckBox
        Me.Check調査露出躯１ = New System.Windows.Forms.CheckBox
        Me.Text調査樋材 = New System.Windows.Forms.TextBox
        Me.Check調査樋材３ = New System.Windows.Forms.CheckBox
        Me.Check調査樋材２ = New System.Windows.Forms.CheckBox
        Me.Check調査樋材１ = New System.Windows.Forms.CheckBox
        Me.Text調査外壁材 = New System.Windows.Forms.TextBox
        Me.Check調査外壁材７ = New System.Windows.Forms.CheckBox
        Me.Check調査外壁材６ = New System.Windows.Forms.CheckBox
        Me.Check調査外壁材５ = New System.Windows.Forms.CheckBox
        Me.Check調査外壁材４ = New System.Windows.Forms.CheckBox
        Me.Check調査外壁材３ = New System.Windows.Forms.CheckBox
        Me.Check調査外壁材２ = New System.Windows.Forms.CheckBox
        Me.Check調査外壁材１ = New System.Windows.Forms.CheckBox
        Me.Text調査構造特記 = New System.Windows.Forms.TextBox
        Me.Text調査屋根材 = New System.Windows.Forms.TextBox
        Me.Check調査屋根材５ = New System.Windows.Forms.CheckBox
        Me.Check調査屋根材４ = New System.Windows.Forms.CheckBox
        Me.Check調査屋根材３ = New System.Windows.Forms.CheckBox
        Me.Check調査屋根材２ = New System.Windows.Forms.CheckBox
        Me.Check調査屋根材１ = New System.Windows.Forms.CheckBox
        Me.Check調査構造４ = New System.Windows.Forms.CheckBox
        Me.Check調査構造３ = New System.Windows.Forms.CheckBox
        Me.Check調査構造２ = New System.Windows.Forms.CheckBox
        Me.Check調査構造１ = New System.Windows.Forms.CheckBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Text調査階数地下 = New System.Windows.Forms.TextBox
        Me.Text調査階数地上 = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Text調査柱径 = New System.Windows.Forms.TextBox
        Me.Text調査柱スパン = New System.Windows.Forms.TextBox
        Me.Button築年数 = New System.Windows.Forms.Button
        Me.Radio調査竣工令和 = New System.Windows.Forms.RadioButton
        Me.Text調査竣工築年 = New System.Windows.Forms.TextBox
        Me.Label調査竣工西暦年 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Text調査竣工月 = New System.Windows.Forms.TextBox
        Me.Text調査竣工年 = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Radio調査竣工平成 = New System.Windows.Forms.RadioButton
        Me.Radio調査竣工昭和 = New System.Windows.Forms.RadioButton
        Me.Radio調査竣工大正 = New System.Windows.Forms.RadioButton
        Me.Radio調査竣工明治 = New System.Windows.Forms.RadioButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Text調査申込所在地 = New System.Windows.Forms.TextBox
        Me.Text調査申込名称 = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Text調査申込電話 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Text調査申込住所 = New System.Windows.Forms.TextBox
        Me.Text調査申込氏名 = New System.Windows.Forms.TextBox
        Me.Text調査申込郵番 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Radio調査申込他 = New System.Windows.Forms.RadioButton
        Me.Radio調査申込併住 = New System.Windows.Forms.RadioButton
        Me.Radio調査申込専住 = New System.Windows.Forms.RadioButton
        Me.Radio調査申込借家 = New System.Windows.Forms.RadioButton
        Me.Radio調査申込持家 = New System.Windows.Forms.RadioButton
        Me.Combo報告年1 = New System.Windows.Forms.ComboBox
        Me.Combo報告年2 = New System.Windows.Forms.ComboBox
        Me.Text報告日2 = New System.Windows.Forms.TextBox
        Me.Label203 = New System.Windows.Forms.Label
        Me.Text報告日 = New System.Windows.Forms.TextBox
        Me.Text報告月2 = New System.Windows.Forms.TextBox
        Me.Label208 = New System.Windows.Forms.Label
        Me.Text報告月 = New System.Windows.Forms.TextBox
        Me.Text報告年 = New System.Windows.Forms.TextBox
        Me.Label209 = New System.Windows.Forms.Label
        Me.Text報告年2 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Combo調査年 = New System.Windows.Forms.ComboBox
        Me.Label調査西暦年 = New System.Windows.Forms.Label
        Me.Text調査日 = New System.Windows.Forms.TextBox
        Me.Text調査月 = New System.Windows.Forms.TextBox
        Me.Text調査年 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Text調査備考 = New System.Windows.Forms.TextBox
        Me.GroupBox39 = New System.Windows.Forms.GroupBox
        Me.GroupBox38 = New System.Windows.Forms.GroupBox
        Me.Label98 = New System.Windows.Forms.Label
        Me.Label97 = New System.Windows.Forms.Label
        Me.Label96 = New System.Windows.Forms.Label
        Me.Label95 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.Label93 = New System.Windows.Forms.Label
        Me.GroupBox36 = New System.Windows.Forms.GroupBox
        Me.GroupBox37 = New System.Windows.Forms.GroupBox
        Me.GroupBox35 = New System.Windows.Forms.GroupBox
        Me.GroupBox33 = New System.Windows.Forms.GroupBox
        Me.GroupBox32 = New System.Windows.Forms.GroupBox
        Me.Label88 = New System.Windows.Forms.Label
        Me.Label87 = New System.Windows.Forms.Label
        Me.Label86 = New System.Windows.Forms.Label
        Me.Label85 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.GroupBox31 = New System.Windows.Forms.GroupBox
        Me.GroupBox30 = New System.Windows.Forms.GroupBox
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.GroupBox28 = New System.Windows.Forms.GroupBox
        Me.GroupBox27 = New System.Windows.Forms.GroupBox
        Me.GroupBox26 = New System.Windows.Forms.GroupBox
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.ShapeContainer3 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.Check調査がけ４ = New System.Windows.Forms.CheckBox
        Me.Check調査がけ３ = New System.Windows.Forms.CheckBox
        Me.Check調査がけ２ = New System.Windows.Forms.CheckBox
        Me.Check調査がけ１ = New System.Windows.Forms.CheckBox
        Me.Check調査擁壁４ = New System.Windows.Forms.CheckBox
        Me.Check調査擁壁３ = New System.Windows.Forms.CheckBox
        Me.Check調査擁壁２ = New System.Windows.Forms.CheckBox
        Me.Check調査擁壁１ = New System.Windows.Forms.CheckBox
        Me.Radio調査下屋金３ = New System.Windows.Forms.RadioButton
        Me.Radio調査下屋金２ = New System.Windows.Forms.RadioButton
        Me.Radio調査下屋金１ = New System.Windows.Forms.RadioButton
        Me.Radio調査ＣＢ塀３ = New System.Windows.Forms.RadioButton
        Me.Radio調査ＣＢ塀２ = New System.Windows.Forms.RadioButton
        Me.Radio調査ＣＢ塀１ = New System.Windows.Forms.RadioButton
        Me.Label92 = New System.Windows.Forms.Label
        Me.Label91 = New System.Windows.Forms.Label
        Me.Label90 = New System.Windows.Forms.Label
        Me.Label89 = New System.Windows.Forms.Label
        Me.Text調査吹抜横 = New System.Windows.Forms.TextBox
        Me.Text調査吹抜縦 = New System.Windows.Forms.TextBox
        Me.Radio調査吹抜２ = New System.Windows.Forms.RadioButton
        Me.Radio調査吹抜１ = New System.Windows.Forms.RadioButton
        Me.Radio調査火合板３ = New System.Windows.Forms.RadioButton
        Me.Radio調査火合板２ = New System.Windows.Forms.RadioButton
        Me.Radio調査火合板１ = New System.Windows.Forms.RadioButton
        Me.GroupBox34 = New System.Windows.Forms.GroupBox
        Me.Radio調査火打１３ = New System.Windows.Forms.RadioButton
        Me.Radio調査火打１２ = New System.Windows.Forms.RadioButton
        Me.Radio調査火打１１ = New System.Windows.Forms.RadioButton
        Me.Radio調査火打２２ = New System.Windows.Forms.RadioButton
        Me.Radio調査火打２１ = New System.Windows.Forms.RadioButton
        Me.Radio調査筋金３ = New System.Windows.Forms.RadioButton
        Me.Radio調査筋金２ = New System.Windows.Forms.RadioButton
        Me.Radio調査筋金１ = New System.Windows.Forms.RadioButton
        Me.Radio調査足固３ = New System.Windows.Forms.RadioButton
        Me.Radio調査足固２ = New System.Windows.Forms.RadioButton
        Me.Radio調査足固１ = New System.Windows.Forms.RadioButton
        Me.GroupBox29 = New System.Windows.Forms.GroupBox
        Me.Radio調査軸接合１３ = New System.Windows.Forms.RadioButton
        Me.Radio調査軸接合１２ = New System.Windows.Forms.RadioButton
        Me.Radio調査軸接合１１ = New System.Windows.Forms.RadioButton
        Me.Radio調査軸接合２４ = New System.Windows.Forms.RadioButton
        Me.Radio調査軸接合２３ = New System.Windows.Forms.RadioButton
        Me.Radio調査軸接合２２ = New System.Windows.Forms.RadioButton
        Me.Radio調査軸接合２１ = New System.Windows.Forms.RadioButton
        Me.Radio調査軸欠割２３ = New System.Windows.Forms.RadioButton
        Me.Radio調査軸欠割２２ = New System.Windows.Forms.RadioButton
        Me.Radio調査軸欠割２１ = New System.Windows.Forms.RadioButton
        Me.Radio調査軸欠割１３ = New System.Windows.Forms.RadioButton
        Me.Radio調査軸欠割１２ = New System.Windows.Forms.RadioButton
        Me.Radio調査軸欠割１１ = New System.Windows.Forms.RadioButton
        Me.LineShape45 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape44 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape43 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape42 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape41 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape40 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape39 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape38 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape37 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape36 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape35 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape34 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape33 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape32 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape31 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape30 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape29 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape28 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape27 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape26 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape25 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.GroupBox46 = New System.Windows.Forms.GroupBox
        Me.GroupBox45 = New System.Windows.Forms.GroupBox
        Me.GroupBox44 = New System.Windows.Forms.GroupBox
        Me.GroupBox43 = New System.Windows.Forms.GroupBox
        Me.GroupBox42 = New System.Windows.Forms.GroupBox
        Me.GroupBox41 = New System.Windows.Forms.GroupBox
        Me.GroupBox40 = New System.Windows.Forms.GroupBox
        Me.Label105 = New System.Windows.Forms.Label
        Me.Label103 = New System.Windows.Forms.Label
        Me.Text聞取他 = New System.Windows.Forms.TextBox
        Me.Check聞取他７ = New System.Windows.Forms.CheckBox
        Me.Check聞取他６ = New System.Windows.Forms.CheckBox
        Me.Check聞取他５ = New System.Windows.Forms.CheckBox
        Me.Check聞取他４ = New System.Windows.Forms.CheckBox
        Me.Check聞取他３ = New System.Windows.Forms.CheckBox
        Me.Check聞取他２ = New System.Windows.Forms.CheckBox
        Me.Check聞取他１ = New System.Windows.Forms.CheckBox
        Me.Radio聞取地形４ = New System.Windows.Forms.RadioButton
        Me.Radio聞取地形３ = New System.Windows.Forms.RadioButton
        Me.Radio聞取地形２ = New System.Windows.Forms.RadioButton
        Me.Radio聞取地形１ = New System.Windows.Forms.RadioButton
        Me.Radio聞取地盤４ = New System.Windows.Forms.RadioButton
        Me.Radio聞取地盤３ = New System.Windows.Forms.RadioButton
        Me.Radio聞取地盤２ = New System.Windows.Forms.RadioButton
        Me.Radio聞取地盤１ = New System.Windows.Forms.RadioButton
        Me.Radio聞取白蟻５ = New System.Windows.Forms.RadioButton
        Me.Radio聞取白蟻４ = New System.Windows.Forms.RadioButton
        Me.Radio聞取白蟻３ = New System.Windows.Forms.RadioButton
        Me.Radio聞取白蟻２ = New System.Windows.Forms.RadioButton
        Me.Radio聞取白蟻１ = New System.Windows.Forms.RadioButton
        Me.Radio聞取基礎４ = New System.Windows.Forms.RadioButton
        Me.Label106 = New System.Windows.Forms.Label
        Me.Radio聞取基礎３ = New System.Windows.Forms.RadioButton
        Me.Radio聞取基礎２ = New System.Windows.Forms.RadioButton
        Me.Radio聞取基礎１ = New System.Windows.Forms.RadioButton
        Me.Label101 = New System.Windows.Forms.Label
        Me.Label104 = New System.Windows.Forms.Label
        Me.Text聞取土塗厚 = New System.Windows.Forms.TextBox
        Me.Radio聞取土塗３ = New System.Windows.Forms.RadioButton
        Me.Radio聞取土塗２ = New System.Windows.Forms.RadioButton
        Me.Radio聞取土塗１ = New System.Windows.Forms.RadioButton
        Me.Label99 = New System.Windows.Forms.Label
        Me.Label100 = New System.Windows.Forms.Label
        Me.Label102 = New System.Windows.Forms.Label
        Me.Text聞取筋２ = New System.Windows.Forms.TextBox
        Me.Text聞取筋１ = New System.Windows.Forms.TextBox
        Me.Radio聞取筋３ = New System.Windows.Forms.RadioButton
        Me.Radio聞取筋２ = New System.Windows.Forms.RadioButton
        Me.Radio聞取筋１ = New System.Windows.Forms.RadioButton
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.GroupBox48 = New System.Windows.Forms.GroupBox
        Me.GroupBox47 = New System.Windows.Forms.GroupBox
        Me.Label111 = New System.Windows.Forms.Label
        Me.Label112 = New System.Windows.Forms.Label
        Me.Radio地形状況４ = New System.Windows.Forms.RadioButton
        Me.Radio地形状況３ = New System.Windows.Forms.RadioButton
        Me.Radio地形状況２ = New System.Windows.Forms.RadioButton
        Me.Radio地形状況１ = New System.Windows.Forms.RadioButton
        Me.ShapeContainer5 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape54 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape55 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape56 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape57 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape58 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape59 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Radio地盤状況11 = New System.Windows.Forms.RadioButton
        Me.Radio地盤状況10 = New System.Windows.Forms.RadioButton
        Me.Label197 = New System.Windows.Forms.Label
        Me.Label109 = New System.Windows.Forms.Label
        Me.Label108 = New System.Windows.Forms.Label
        Me.Label107 = New System.Windows.Forms.Label
        Me.Radio地盤状況８ = New System.Windows.Forms.RadioButton
        Me.Radio地盤状況７ = New System.Windows.Forms.RadioButton
        Me.Radio地盤状況６ = New System.Windows.Forms.RadioButton
        Me.Radio地盤状況５ = New System.Windows.Forms.RadioButton
        Me.Radio地盤状況４ = New System.Windows.Forms.RadioButton
        Me.Radio地盤状況３ = New System.Windows.Forms.RadioButton
        Me.Radio地盤状況２ = New System.Windows.Forms.RadioButton
        Me.Radio地盤状況１ = New System.Windows.Forms.RadioButton
        Me.ShapeContainer4 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape52 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape51 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape50 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape49 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape48 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape47 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape46 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.GroupBox50 = New System.Windows.Forms.GroupBox
        Me.GroupBox49 = New System.Windows.Forms.GroupBox
        Me.Button存在部位クリア = New System.Windows.Forms.Button
        Me.GroupBox53 = New System.Windows.Forms.GroupBox
        Me.GroupBox52 = New System.Windows.Forms.GroupBox
        Me.GroupBox51 = New System.Windows.Forms.GroupBox
        Me.Check老朽内存３６ = New System.Windows.Forms.CheckBox
        Me.Label159 = New System.Windows.Forms.Label
        Me.Check老朽内存３５ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存５３ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存５２ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存６１ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存５１ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存４３ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存３４ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存２２ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存７１ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存４１ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存３１ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存３３ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存１４ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存２１ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存１３ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存７３ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存７２ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存３２ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存４２ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存１２ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存７０ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存６０ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存５０ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存４０ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存３０ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存２０ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存１０ = New System.Windows.Forms.CheckBox
        Me.Check老朽内存１１ = New System.Windows.Forms.CheckBox
        Me.Text老朽内存事象 = New System.Windows.Forms.TextBox
        Me.Label131 = New System.Windows.Forms.Label
        Me.Label139 = New System.Windows.Forms.Label
        Me.Label140 = New System.Windows.Forms.Label
        Me.Label141 = New System.Windows.Forms.Label
        Me.Label142 = New System.Windows.Forms.Label
        Me.Label143 = New System.Windows.Forms.Label
        Me.Label148 = New System.Windows.Forms.Label
        Me.Label149 = New System.Windows.Forms.Label
        Me.Label150 = New System.Windows.Forms.Label
        Me.Label151 = New System.Windows.Forms.Label
        Me.Label152 = New System.Windows.Forms.Label
        Me.Label153 = New System.Windows.Forms.Label
        Me.Label154 = New System.Windows.Forms.Label
        Me.Label155 = New System.Windows.Forms.Label
        Me.Label156 = New System.Windows.Forms.Label
        Me.Label157 = New System.Windows.Forms.Label
        Me.Label158 = New System.Windows.Forms.Label
        Me.ShapeContainer8 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape106 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape77 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape80 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape93 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape94 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape95 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape96 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape97 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape98 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape99 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape100 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape101 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape102 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape103 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape104 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape105 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Check老朽Ｂ存４４ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存４３ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存５２ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存３６ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存４２ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存２５ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存３７ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存１６ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存１４ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存３５ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存２４ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存１２ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存４１ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存２１ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存５１ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存１１ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存３４ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存２３ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存１５ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存３１ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存２２ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存１３ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存３３ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存３２ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存５０ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存４０ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存３０ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存２０ = New System.Windows.Forms.CheckBox
        Me.Check老朽Ｂ存１０ = New System.Windows.Forms.CheckBox
        Me.Text老朽Ｂ存事象 = New System.Windows.Forms.TextBox
        Me.Label132 = New System.Windows.Forms.Label
        Me.Label133 = New System.Windows.Forms.Label
        Me.Label134 = New System.Windows.Forms.Label
        Me.Label135 = New System.Windows.Forms.Label
        Me.Label136 = New System.Windows.Forms.Label
        Me.Label137 = New System.Windows.Forms.Label
        Me.Label138 = New System.Windows.Forms.Label
        Me.Label144 = New System.Windows.Forms.Label
        Me.Label145 = New System.Windows.Forms.Label
        Me.Label146 = New System.Windows.Forms.Label
        Me.Label147 = New System.Windows.Forms.Label
        Me.ShapeContainer7 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape78 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape81 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape82 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape83 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape84 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape85 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape86 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape87 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape88 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape89 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape90 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape91 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape92 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Check老朽外存９５ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存９４ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存８３ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存９３ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存７６ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存８２ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存６５ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存７７ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存５６ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存５４ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存７５ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存１５ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存２４ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存３５ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存４５ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存６４ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存５２ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存８１ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存６１ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存９１ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存９２ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存５１ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存２２ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存７４ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存６３ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存５５ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存４４ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存３４ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存２３ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存７１ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存４１ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存３１ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存６２ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存５３ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存４３ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存３３ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存１４ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存２１ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存１３ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存７３ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存７２ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存３２ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存４２ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存１２ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存９０ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存８０ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存７０ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存６０ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存５０ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存４０ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存３０ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存２０ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存１０ = New System.Windows.Forms.CheckBox
        Me.Check老朽外存１１ = New System.Windows.Forms.CheckBox
        Me.Text老朽外存事象 = New System.Windows.Forms.TextBox
        Me.Label130 = New System.Windows.Forms.Label
        Me.Label129 = New System.Windows.Forms.Label
        Me.Label128 = New System.Windows.Forms.Label
        Me.Label127 = New System.Windows.Forms.Label
        Me.Label126 = New System.Windows.Forms.Label
        Me.Label125 = New System.Windows.Forms.Label
        Me.Label124 = New System.Windows.Forms.Label
        Me.Label123 = New System.Windows.Forms.Label
        Me.Label122 = New System.Windows.Forms.Label
        Me.Label121 = New System.Windows.Forms.Label
        Me.Label120 = New System.Windows.Forms.Label
        Me.Label119 = New System.Windows.Forms.Label
        Me.Label118 = New System.Windows.Forms.Label
        Me.Label117 = New System.Windows.Forms.Label
        Me.Label116 = New System.Windows.Forms.Label
        Me.Label115 = New System.Windows.Forms.Label
        Me.Label114 = New System.Windows.Forms.Label
        Me.ShapeContainer6 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape75 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape74 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape73 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape72 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape71 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape70 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape69 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape68 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape67 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape66 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape65 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape64 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape63 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape62 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape61 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape60 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape53 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Label110 = New System.Windows.Forms.Label
        Me.Label113 = New System.Windows.Forms.Label
        Me.Text伝統柱寸法 = New System.Windows.Forms.TextBox
        Me.Check伝統構法２ = New System.Windows.Forms.CheckBox
        Me.Check伝統構法１ = New System.Windows.Forms.CheckBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.GroupBox55 = New System.Windows.Forms.GroupBox
        Me.GroupBox54 = New System.Windows.Forms.GroupBox
        Me.Combo受付年月日 = New System.Windows.Forms.ComboBox
        Me.Text市町村受付３ = New System.Windows.Forms.TextBox
        Me.Text市町村受付２ = New System.Windows.Forms.TextBox
        Me.Text市町村受付６ = New System.Windows.Forms.TextBox
        Me.Text市町村受付５ = New System.Windows.Forms.TextBox
        Me.Text市町村受付４ = New System.Windows.Forms.TextBox
        Me.Label198 = New System.Windows.Forms.Label
        Me.Label199 = New System.Windows.Forms.Label
        Me.Label200 = New System.Windows.Forms.Label
        Me.Label204 = New System.Windows.Forms.Label
        Me.Label205 = New System.Windows.Forms.Label
        Me.Label206 = New System.Windows.Forms.Label
        Me.Label207 = New System.Windows.Forms.Label
        Me.Text市町村受付１ = New System.Windows.Forms.TextBox
        Me.Combo診断技術者登録 = New System.Windows.Forms.ComboBox
        Me.Combo診断事務所登録 = New System.Windows.Forms.ComboBox
        Me.Combo事務所登録 = New System.Windows.Forms.ComboBox
        Me.Button診断技術者読込 = New System.Windows.Forms.Button
        Me.Button診断技術者登録 = New System.Windows.Forms.Button
        Me.Text診断技術者１１ = New System.Windows.Forms.TextBox
        Me.Label182 = New System.Windows.Forms.Label
        Me.Text診断技術者１４ = New System.Windows.Forms.TextBox
        Me.Label180 = New System.Windows.Forms.Label
        Me.Label181 = New System.Windows.Forms.Label
        Me.Text診断技術者９ = New System.Windows.Forms.TextBox
        Me.Label178 = New System.Windows.Forms.Label
        Me.Label179 = New System.Windows.Forms.Label
        Me.Text診断技術者１３ = New System.Windows.Forms.TextBox
        Me.Text診断技術者１２ = New System.Windows.Forms.TextBox
        Me.Text診断技術者５ = New System.Windows.Forms.TextBox
        Me.Label174 = New System.Windows.Forms.Label
        Me.Label175 = New System.Windows.Forms.Label
        Me.Label176 = New System.Windows.Forms.Label
        Me.Label177 = New System.Windows.Forms.Label
        Me.Text診断技術者４ = New System.Windows.Forms.TextBox
        Me.Text診断技術者３ = New System.Windows.Forms.TextBox
        Me.Text診断技術者２ = New System.Windows.Forms.TextBox
        Me.Label170 = New System.Windows.Forms.Label
        Me.Label171 = New System.Windows.Forms.Label
        Me.Label172 = New System.Windows.Forms.Label
        Me.Text診断技術者８ = New System.Windows.Forms.TextBox
        Me.Text診断技術者７ = New System.Windows.Forms.TextBox
        Me.Text診断技術者６ = New System.Windows.Forms.TextBox
        Me.Label166 = New System.Windows.Forms.Label
        Me.Label167 = New System.Windows.Forms.Label
        Me.Label168 = New System.Windows.Forms.Label
        Me.Label165 = New System.Windows.Forms.Label
        Me.Label164 = New System.Windows.Forms.Label
        Me.Label163 = New System.Windows.Forms.Label
        Me.Label160 = New System.Windows.Forms.Label
        Me.Label161 = New System.Windows.Forms.Label
        Me.Label162 = New System.Windows.Forms.Label
        Me.Text診断技術者１０ = New System.Windows.Forms.TextBox
        Me.Text診断技術者１ = New System.Windows.Forms.TextBox
        Me.Radio建築士３ = New System.Windows.Forms.RadioButton
        Me.Radio建築士２ = New System.Windows.Forms.RadioButton
        Me.Radio建築士１ = New System.Windows.Forms.RadioButton
        Me.Panel設定ボタン = New System.Windows.Forms.Panel
        Me.Button終了 = New System.Windows.Forms.Button
        Me.Button上書保存 = New System.Windows.Forms.Button
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Label194 = New System.Windows.Forms.Label
        Me.Label193 = New System.Windows.Forms.Label
        Me.Label192 = New System.Windows.Forms.Label
        Me.Label191 = New System.Windows.Forms.Label
        Me.Label190 = New System.Windows.Forms.Label
        Me.Label189 = New System.Windows.Forms.Label
        Me.Label188 = New System.Windows.Forms.Label
        Me.Label187 = New System.Windows.Forms.Label
        Me.Label186 = New System.Windows.Forms.Label
        Me.Label185 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Button短辺割増２ = New System.Windows.Forms.Button
        Me.Group任意文字Ｙ = New System.Windows.Forms.GroupBox
        Me.DataGridView任意Ｙ = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Button戻る = New System.Windows.Forms.Button
        Me.Group任意文字Ｘ = New System.Windows.Forms.GroupBox
        Me.DataGridView任意Ｘ = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Button設定 = New System.Windows.Forms.Button
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.Group水平構面仕様 = New System.Windows.Forms.GroupBox
        Me.Label仕様番号 = New System.Windows.Forms.Label
        Me.Check最前面 = New System.Windows.Forms.CheckBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.ListView3 = New System.Windows.Forms.ListView
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Group階数.SuspendLayout()
        Me.Group直下率.SuspendLayout()
        Me.Group隅部両方向.SuspendLayout()
        Me.Group隅部片方向.SuspendLayout()
        Me.Panel隅部判定表.SuspendLayout()
        Me.Panel制震金具表.SuspendLayout()
        Me.Group重心剛心.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox39.SuspendLayout()
        Me.GroupBox38.SuspendLayout()
        Me.GroupBox36.SuspendLayout()
        Me.GroupBox37.SuspendLayout()
        Me.GroupBox35.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        Me.GroupBox34.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox46.SuspendLayout()
        Me.GroupBox45.SuspendLayout()
        Me.GroupBox44.SuspendLayout()
        Me.GroupBox43.SuspendLayout()
        Me.GroupBox42.SuspendLayout()
        Me.GroupBox41.SuspendLayout()
        Me.GroupBox40.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox48.SuspendLayout()
        Me.GroupBox47.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox50.SuspendLayout()
        Me.GroupBox53.SuspendLayout()
        Me.GroupBox52.SuspendLayout()
        Me.GroupBox51.SuspendLayout()
        Me.GroupBox49.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.GroupBox55.SuspendLayout()
        Me.GroupBox54.SuspendLayout()
        Me.Panel設定ボタン.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Group任意文字Ｙ.SuspendLayout()
        Me.Group任意文字Ｘ.SuspendLayout()
        Me.Group水平構面仕様.SuspendLayout()
        CType(Me.DataGridView任意Ｙ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView任意Ｘ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Group階数
        '
        Me.Group階数.BackColor = System.Drawing.SystemColors.Control
        Me.Group階数.Controls.Add(Me.Radio３階)
        Me.Group階数.Controls.Add(Me.Radio２階)
        Me.Group階数.Controls.Add(Me.Radio１階)
        Me.Group階数.ForeColor = System.Drawing.Color.Black
        Me.Group階数.Location = New System.Drawing.Point(312, 3)
        Me.Group階数.Name = "Group階数"
        Me.Group階数.Size = New System.Drawing.Size(74, 45)
        Me.Group階数.TabIndex = 21
        Me.Group階数.TabStop = False
        Me.Group階数.Text = "階数"
        Me.Group階数.Visible = False
        '
        'Radio３階
        '
        Me.Radio３階.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio３階.BackColor = System.Drawing.SystemColors.Control
        Me.Radio３階.Location = New System.Drawing.Point(50, 16)
        Me.Radio３階.Name = "Radio３階"
        Me.Radio３階.Size = New System.Drawing.Size(21, 23)
        Me.Radio３階.TabIndex = 2
        Me.Radio３階.TabStop = True
        Me.Radio３階.Tag = "3"
        Me.Radio３階.Text = "３"
        Me.Radio３階.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio３階, "３階")
        Me.Radio３階.UseVisualStyleBackColor = False
        '
        'Radio２階
        '
        Me.Radio２階.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio２階.BackColor = System.Drawing.SystemColors.Control
        Me.Radio２階.Location = New System.Drawing.Point(27, 16)
        Me.Radio２階.Name = "Radio２階"
        Me.Radio２階.Size = New System.Drawing.Size(21, 23)
        Me.Radio２階.TabIndex = 1
        Me.Radio２階.TabStop = True
        Me.Radio２階.Tag = "2"
        Me.Radio２階.Text = "２"
        Me.Radio２階.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio２階, "２階")
        Me.Radio２階.UseVisualStyleBackColor = False
        '
        'Radio１階
        '
        Me.Radio１階.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio１階.BackColor = System.Drawing.SystemColors.Control
        Me.Radio１階.Location = New System.Drawing.Point(4, 16)
        Me.Radio１階.Name = "Radio１階"
        Me.Radio１階.Size = New System.Drawing.Size(21, 23)
        Me.Radio１階.TabIndex = 0
        Me.Radio１階.TabStop = True
        Me.Radio１階.Tag = "1"
        Me.Radio１階.Text = "１"
        Me.Radio１階.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio１階, "１階")
        Me.Radio１階.UseVisualStyleBackColor = False
        '
        'Group直下率
        '
        Me.Group直下率.BackColor = System.Drawing.SystemColors.Control
        Me.Group直下率.ForeColor = System.Drawing.Color.Black
        Me.Group直下率.Location = New System.Drawing.Point(2, 3)
        Me.Group直下率.Name = "Group直下率"
        Me.Group直下率.Size = New System.Drawing.Size(96, 74)
        Me.Group直下率.TabIndex = 10
        Me.Group直下率.TabStop = False
        Me.Group直下率.Text = "直下率"
        Me.Group直下率.Visible = False
        '
        'Group隅部両方向
        '
        Me.Group隅部両方向.BackColor = System.Drawing.SystemColors.Control
        Me.Group隅部両方向.ForeColor = System.Drawing.Color.Black
        Me.Group隅部両方向.Location = New System.Drawing.Point(100, 3)
        Me.Group隅部両方向.Name = "Group隅部両方向"
        Me.Group隅部両方向.Size = New System.Drawing.Size(104, 74)
        Me.Group隅部両方向.TabIndex = 11
        Me.Group隅部両方向.TabStop = False
        Me.Group隅部両方向.Text = "隅部両方向"
        Me.Group隅部両方向.Visible = False
        '
        'Group隅部片方向
        '
        Me.Group隅部片方向.BackColor = System.Drawing.SystemColors.Control
        Me.Group隅部片方向.ForeColor = System.Drawing.Color.Black
        Me.Group隅部片方向.Location = New System.Drawing.Point(206, 3)
        Me.Group隅部片方向.Name = "Group隅部片方向"
        Me.Group隅部片方向.Size = New System.Drawing.Size(104, 74)
        Me.Group隅部片方向.TabIndex = 12
        Me.Group隅部片方向.TabStop = False
        Me.Group隅部片方向.Text = "隅部片方向"
        Me.Group隅部片方向.Visible = False
        '
        'Panel隅部判定表
        '
        Me.Panel隅部判定表.BackColor = System.Drawing.SystemColors.Control
        Me.Panel隅部判定表.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel隅部判定表.Controls.Add(Me.Label柱直下率判定)
        Me.Panel隅部判定表.Controls.Add(Me.Label柱直下率)
        Me.Panel隅部判定表.Controls.Add(Me.Label202)
        Me.Panel隅部判定表.Controls.Add(Me.Label隅片率判定)
        Me.Panel隅部判定表.Controls.Add(Me.Label隅両率判定)
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        Me.InitializeComponentPart6()
        Me.InitializeComponentPart7()
        Me.InitializeComponentPart8()
        Me.InitializeComponentPart9()
    End Sub

    Friend WithEvents Text市町村受付２ As System.Windows.Forms.TextBox
    Friend WithEvents Text市町村受付３ As System.Windows.Forms.TextBox
    Friend WithEvents Text市町村受付５ As System.Windows.Forms.TextBox
    Friend WithEvents Text市町村受付６ As System.Windows.Forms.TextBox
    Friend WithEvents Text診断技術者１ As System.Windows.Forms.TextBox
    Friend WithEvents Text診断技術者２ As System.Windows.Forms.TextBox
    Friend WithEvents Text診断技術者３ As System.Windows.Forms.TextBox
    Friend WithEvents Text診断技術者４ As System.Windows.Forms.TextBox
    Friend WithEvents Text診断技術者５ As System.Windows.Forms.TextBox
    Friend WithEvents Text診断技術者６ As System.Windows.Forms.TextBox
    Friend WithEvents Text診断技術者７ As System.Windows.Forms.TextBox
    Friend WithEvents Text診断技術者８ As System.Windows.Forms.TextBox
    Friend WithEvents Text診断技術者９ As System.Windows.Forms.TextBox
    Friend WithEvents Text診断技術者１０ As System.Windows.Forms.TextBox
    Friend WithEvents Text診断技術者１１ As System.Windows.Forms.TextBox
    Friend WithEvents Text診断技術者１２ As System.Windows.Forms.TextBox
    Friend WithEvents Text診断技術者１３ As System.Windows.Forms.TextBox
    Friend WithEvents Text診断技術者１４ As System.Windows.Forms.TextBox
    Friend WithEvents Group階数 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio３階 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio２階 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio１階 As System.Windows.Forms.RadioButton
    Friend WithEvents Group直下率 As System.Windows.Forms.GroupBox
    Friend WithEvents Group隅部両方向 As System.Windows.Forms.GroupBox
    Friend WithEvents Group隅部片方向 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel隅部判定表 As System.Windows.Forms.Panel
    Friend WithEvents Label隅片率判定 As System.Windows.Forms.Label
    Friend WithEvents Label隅両率判定 As System.Windows.Forms.Label
    Friend WithEvents Label隅片率 As System.Windows.Forms.Label
    Friend WithEvents Label隅両率 As System.Windows.Forms.Label
    Friend WithEvents LabelＹ直下率判定 As System.Windows.Forms.Label
    Friend WithEvents LabelＹ直下率 As System.Windows.Forms.Label
    Friend WithEvents LabelＸ直下率判定 As System.Windows.Forms.Label
    Friend WithEvents LabelＸ直下率 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape14 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape13 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape12 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape11 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape10 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape9 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape8 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape7 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape6 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape5 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Label隅部注意書 As System.Windows.Forms.Label
    Friend WithEvents Panel制震金具表 As System.Windows.Forms.Panel
    Friend WithEvents Label制震Ｙ２箇所 As System.Windows.Forms.Label
    Friend WithEvents Label制震Ｘ２箇所 As System.Windows.Forms.Label
    Friend WithEvents Label制震Ｙ１箇所 As System.Windows.Forms.Label
    Friend WithEvents Label制震Ｘ１箇所 As System.Windows.Forms.Label
    Friend WithEvents Label制震２倍率 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label制震１倍率 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape24 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape23 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape22 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape21 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape20 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape19 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape18 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape17 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape16 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape15 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Group重心剛心 As System.Windows.Forms.GroupBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Check調査図面２ As System.Windows.Forms.CheckBox
    Friend WithEvents Check調査図面１ As System.Windows.Forms.CheckBox
    Friend WithEvents Radio調査公庫２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査公庫１ As System.Windows.Forms.RadioButton
    Friend WithEvents Check調査災害２ As System.Windows.Forms.CheckBox
    Friend WithEvents Check調査災害１ As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio調査申込他 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査申込併住 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査申込専住 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査申込借家 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査申込持家 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox35 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox33 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox32 As System.Windows.Forms.GroupBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents GroupBox31 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox30 As System.Windows.Forms.GroupBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents GroupBox28 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer3 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Text調査吹抜横 As System.Windows.Forms.TextBox
    Friend WithEvents Text調査吹抜縦 As System.Windows.Forms.TextBox
    Friend WithEvents Radio調査吹抜２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査吹抜１ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査火合板３ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査火合板２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査火合板１ As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox34 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio調査火打１３ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査火打１２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査火打２２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査火打２１ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査筋金３ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査筋金２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査筋金１ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査足固３ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査足固２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査足固１ As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox29 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio調査軸接合１３ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査軸接合１２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査軸接合１１ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査軸接合２４ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査軸接合２３ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査軸接合２２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査軸接合２１ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査軸欠割２３ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査軸欠割２２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査軸欠割２１ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査軸欠割１３ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査軸欠割１２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio調査軸欠割１１ As System.Windows.Forms.RadioButton
    Friend WithEvents LineShape37 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape36 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape35 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape34 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape33 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape32 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape31 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape30 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape29 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape28 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape27 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape26 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape25 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape105 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox55 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox54 As System.Windows.Forms.GroupBox
    Friend WithEvents Label182 As System.Windows.Forms.Label
    Friend WithEvents Label180 As System.Windows.Forms.Label
    Friend WithEvents Label181 As System.Windows.Forms.Label
    Friend WithEvents Label178 As System.Windows.Forms.Label
    Friend WithEvents Label179 As System.Windows.Forms.Label
    Friend WithEvents Label174 As System.Windows.Forms.Label
    Friend WithEvents Label175 As System.Windows.Forms.Label
    Friend WithEvents Label176 As System.Windows.Forms.Label
    Friend WithEvents Label177 As System.Windows.Forms.Label
    Friend WithEvents Label170 As System.Windows.Forms.Label
    Friend WithEvents Label171 As System.Windows.Forms.Label
    Friend WithEvents Label172 As System.Windows.Forms.Label
    Friend WithEvents Label166 As System.Windows.Forms.Label
    Friend WithEvents Label167 As System.Windows.Forms.Label
    Friend WithEvents Label168 As System.Windows.Forms.Label
    Friend WithEvents Label165 As System.Windows.Forms.Label
    Friend WithEvents Label164 As System.Windows.Forms.Label
    Friend WithEvents Label163 As System.Windows.Forms.Label
    Friend WithEvents Label160 As System.Windows.Forms.Label
    Friend WithEvents Label161 As System.Windows.Forms.Label
    Friend WithEvents Label162 As System.Windows.Forms.Label
    Friend WithEvents Radio建築士３ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio建築士２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio建築士１ As System.Windows.Forms.RadioButton
End Class
