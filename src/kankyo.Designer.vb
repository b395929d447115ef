Partial Class kankyo
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox81 = New System.Windows.Forms.GroupBox
        Me.Radio表示5 = New System.Windows.Forms.RadioButton
        Me.Radio表示4 = New System.Windows.Forms.RadioButton
        Me.Radio表示3 = New System.Windows.Forms.RadioButton
        Me.Radio表示2 = New System.Windows.Forms.RadioButton
        Me.Radio表示1 = New System.Windows.Forms.RadioButton
        Me.GroupBox79 = New System.Windows.Forms.GroupBox
        Me.サブパネル表示Check = New System.Windows.Forms.CheckBox
        Me.GroupBox77 = New System.Windows.Forms.GroupBox
        Me.CheckＹ方向表示 = New System.Windows.Forms.CheckBox
        Me.Check斜め表示 = New System.Windows.Forms.CheckBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Text制震分割 = New System.Windows.Forms.TextBox
        Me.Text制震幅 = New System.Windows.Forms.TextBox
        Me.Text制震高 = New System.Windows.Forms.TextBox
        Me.Text制震基点 = New System.Windows.Forms.TextBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Radio拡大倍率６ = New System.Windows.Forms.RadioButton
        Me.Radio拡大倍率５ = New System.Windows.Forms.RadioButton
        Me.Radio拡大倍率４ = New System.Windows.Forms.RadioButton
        Me.Radio拡大倍率３ = New System.Windows.Forms.RadioButton
        Me.Radio拡大倍率２ = New System.Windows.Forms.RadioButton
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Radio画面標準５ = New System.Windows.Forms.RadioButton
        Me.Radio画面標準４ = New System.Windows.Forms.RadioButton
        Me.Radio画面標準３ = New System.Windows.Forms.RadioButton
        Me.Radio画面標準２ = New System.Windows.Forms.RadioButton
        Me.Radio画面標準１ = New System.Windows.Forms.RadioButton
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Radio通り芯Ｙ7 = New System.Windows.Forms.RadioButton
        Me.Radio通り芯Ｙ6 = New System.Windows.Forms.RadioButton
        Me.Radio通り芯Ｙ5 = New System.Windows.Forms.RadioButton
        Me.Radio通り芯Ｙ4 = New System.Windows.Forms.RadioButton
        Me.Radio通り芯Ｙ3 = New System.Windows.Forms.RadioButton
        Me.Radio通り芯Ｙ2 = New System.Windows.Forms.RadioButton
        Me.Radio通り芯Ｙ1 = New System.Windows.Forms.RadioButton
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Radio原点右下 = New System.Windows.Forms.RadioButton
        Me.Radio原点左下 = New System.Windows.Forms.RadioButton
        Me.Radio原点右上 = New System.Windows.Forms.RadioButton
        Me.Radio原点左上 = New System.Windows.Forms.RadioButton
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Radio通り芯Ｘ7 = New System.Windows.Forms.RadioButton
        Me.Radio通り芯Ｘ6 = New System.Windows.Forms.RadioButton
        Me.Radio通り芯Ｘ5 = New System.Windows.Forms.RadioButton
        Me.Radio通り芯Ｘ4 = New System.Windows.Forms.RadioButton
        Me.Radio通り芯Ｘ3 = New System.Windows.Forms.RadioButton
        Me.Radio通り芯Ｘ2 = New System.Windows.Forms.RadioButton
        Me.Radio通り芯Ｘ1 = New System.Windows.Forms.RadioButton
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Text作図誤差 = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Text吸着距離 = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Radioスケール４ = New System.Windows.Forms.RadioButton
        Me.Radioスケール３ = New System.Windows.Forms.RadioButton
        Me.Radioスケール２ = New System.Windows.Forms.RadioButton
        Me.Radioスケール１ = New System.Windows.Forms.RadioButton
        Me.Radioスケール０ = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Check許容偏心距離表示 = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Check矢印操作 = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Check視認性向上 = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Check部屋中グリッド印刷 = New System.Windows.Forms.CheckBox
        Me.Checkグリッド表示 = New System.Windows.Forms.CheckBox
        Me.Textグリッド寸法 = New System.Windows.Forms.TextBox
        Me.Radioグリッド濃 = New System.Windows.Forms.RadioButton
        Me.Radioグリッドやや濃 = New System.Windows.Forms.RadioButton
        Me.Radioグリッドやや淡 = New System.Windows.Forms.RadioButton
        Me.Radioグリッド淡 = New System.Windows.Forms.RadioButton
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox80 = New System.Windows.Forms.GroupBox
        Me.Radio文字6 = New System.Windows.Forms.RadioButton
        Me.Radio文字4 = New System.Windows.Forms.RadioButton
        Me.Radio文字5 = New System.Windows.Forms.RadioButton
        Me.Radio文字3 = New System.Windows.Forms.RadioButton
        Me.Check室名リスト行間 = New System.Windows.Forms.CheckBox
        Me.GroupBox39 = New System.Windows.Forms.GroupBox
        Me.CheckFile保存方法 = New System.Windows.Forms.CheckBox
        Me.Check保存方式変更 = New System.Windows.Forms.CheckBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Check保存方法変更 = New System.Windows.Forms.CheckBox
        Me.GroupBox31 = New System.Windows.Forms.GroupBox
        Me.Check出力WEE = New System.Windows.Forms.CheckBox
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.CheckＢａｌ印刷方法 = New System.Windows.Forms.CheckBox
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.Check日時印刷 = New System.Windows.Forms.CheckBox
        Me.GroupBox25 = New System.Windows.Forms.GroupBox
        Me.Radio日付印刷 = New System.Windows.Forms.RadioButton
        Me.Radio日時印刷 = New System.Windows.Forms.RadioButton
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Check壁色黒 = New System.Windows.Forms.CheckBox
        Me.Check壁厚太く = New System.Windows.Forms.CheckBox
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Text表示座標 = New System.Windows.Forms.TextBox
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.RadioＭＳ明朝 = New System.Windows.Forms.RadioButton
        Me.RadioＭＳゴシック = New System.Windows.Forms.RadioButton
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.Button関連付解除 = New System.Windows.Forms.Button
        Me.Button関連付設定 = New System.Windows.Forms.Button
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.Checkプリンター設定 = New System.Windows.Forms.CheckBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.Comboプリンター = New System.Windows.Forms.ComboBox
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.Check床重複 = New System.Windows.Forms.CheckBox
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Text自動保存時間 = New System.Windows.Forms.TextBox
        Me.Check自動保存 = New System.Windows.Forms.CheckBox
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.Checkフォームタイトル = New System.Windows.Forms.CheckBox
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.GroupBox42 = New System.Windows.Forms.GroupBox
        Me.GroupBox44 = New System.Windows.Forms.GroupBox
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.Label85 = New System.Windows.Forms.Label
        Me.Text剛低略２Ｙ = New System.Windows.Forms.TextBox
        Me.Text剛低略２Ｘ = New System.Windows.Forms.TextBox
        Me.Text剛低略３Ｙ = New System.Windows.Forms.TextBox
        Me.Label86 = New System.Windows.Forms.Label
        Me.Text剛低略３Ｘ = New System.Windows.Forms.TextBox
        Me.GroupBox43 = New System.Windows.Forms.GroupBox
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.Text剛低基２Ｙ = New System.Windows.Forms.TextBox
        Me.Text剛低基２Ｘ = New System.Windows.Forms.TextBox
        Me.Text剛低基３Ｙ = New System.Windows.Forms.TextBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.Text剛低基３Ｘ = New System.Windows.Forms.TextBox
        Me.GroupBox71 = New System.Windows.Forms.GroupBox
        Me.Label118 = New System.Windows.Forms.Label
        Me.TextＤＸＦ文字制限 = New System.Windows.Forms.TextBox
        Me.GroupBox65 = New System.Windows.Forms.GroupBox
        Me.GroupBox68 = New System.Windows.Forms.GroupBox
        Me.RadioDXFＤＲＡＣＡＤ = New System.Windows.Forms.RadioButton
        Me.RadioDXFＣＡＤ一般 = New System.Windows.Forms.RadioButton
        Me.GroupBox66 = New System.Windows.Forms.GroupBox
        Me.Label120 = New System.Windows.Forms.Label
        Me.TextＤＸＦ柱幅 = New System.Windows.Forms.TextBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox40 = New System.Windows.Forms.GroupBox
        Me.Check壁長桁数変更 = New System.Windows.Forms.CheckBox
        Me.GroupBox37 = New System.Windows.Forms.GroupBox
        Me.Check精算法表31 = New System.Windows.Forms.CheckBox
        Me.GroupBox34 = New System.Windows.Forms.GroupBox
        Me.Check精密劣化低減 = New System.Windows.Forms.CheckBox
        Me.GroupBox32 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Text壁内法１階 = New System.Windows.Forms.TextBox
        Me.Text壁内法２階 = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Text壁内法３階 = New System.Windows.Forms.TextBox
        Me.GroupBox36 = New System.Windows.Forms.GroupBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Radio壁T = New System.Windows.Forms.RadioButton
        Me.Radio壁S = New System.Windows.Forms.RadioButton
        Me.Radio壁R = New System.Windows.Forms.RadioButton
        Me.Radio壁Q = New System.Windows.Forms.RadioButton
        Me.Radio壁P = New System.Windows.Forms.RadioButton
        Me.Radio壁O = New System.Windows.Forms.RadioButton
        Me.Radio壁N = New System.Windows.Forms.RadioButton
        Me.Radio壁M = New System.Windows.Forms.RadioButton
        Me.Radio壁L = New System.Windows.Forms.RadioButton
        Me.Radio壁K = New System.Windows.Forms.RadioButton
        Me.Radio壁J = New System.Windows.Forms.RadioButton
        Me.Radio壁I = New System.Windows.Forms.RadioButton
        Me.Radio壁H = New System.Windows.Forms.RadioButton
        Me.Radio壁G = New System.Windows.Forms.RadioButton
        Me.Radio壁F = New System.Windows.Forms.RadioButton
        Me.Radio壁E = New System.Windows.Forms.RadioButton
        Me.Radio壁D = New System.Windows.Forms.RadioButton
        Me.Radio壁C = New System.Windows.Forms.RadioButton
        Me.Radio壁B = New System.Windows.Forms.RadioButton
        Me.Radio壁A = New System.Windows.Forms.RadioButton
        Me.Label25 = New System.Windows.Forms.Label
        Me.GroupBox28 = New System.Windows.Forms.GroupBox
        Me.Check基礎仕様表示 = New System.Windows.Forms.CheckBox
        Me.GroupBox35 = New System.Windows.Forms.GroupBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Text斜め壁誤差 = New System.Windows.Forms.TextBox
        Me.GroupBox33 = New System.Windows.Forms.GroupBox
        Me.Check９００未満連続壁 = New System.Windows.Forms.CheckBox
        Me.GroupBox27 = New System.Windows.Forms.GroupBox
        Me.Check任意形状割増 = New System.Windows.Forms.CheckBox
        Me.GroupBox30 = New System.Windows.Forms.GroupBox
        Me.Check精密有開口 = New System.Windows.Forms.CheckBox
        Me.GroupBox26 = New System.Windows.Forms.GroupBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Check壁位置階数 = New System.Windows.Forms.CheckBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GroupBox29 = New System.Windows.Forms.GroupBox
        Me.Check壁倍率３位 = New System.Windows.Forms.CheckBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Radio壁倍率変換２ = New System.Windows.Forms.RadioButton
        Me.Radio壁倍率変換１ = New System.Windows.Forms.RadioButton
        Me.Group壁仕様算定 = New System.Windows.Forms.GroupBox
        Me.Checkその他ボード考慮 = New System.Windows.Forms.CheckBox
        Me.Check石膏ボード考慮 = New System.Windows.Forms.CheckBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.GroupBox38 = New System.Windows.Forms.GroupBox
        Me.RadioＮ値計算２ = New System.Windows.Forms.RadioButton
        Me.RadioＮ値計算１ = New System.Windows.Forms.RadioButton
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.GroupBox41 = New System.Windows.Forms.GroupBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.Check仕様１有56超 = New System.Windows.Forms.CheckBox
        Me.Check仕様１有56 = New System.Windows.Forms.CheckBox
        Me.Check仕様１有47 = New System.Windows.Forms.CheckBox
        Me.Check仕様１有37 = New System.Windows.Forms.CheckBox
        Me.Check仕様１有28 = New System.Windows.Forms.CheckBox
        Me.Check仕様１有18 = New System.Windows.Forms.CheckBox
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
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Text仕様１金物１１ = New System.Windows.Forms.TextBox
        Me.Text仕様１金物１０ = New System.Windows.Forms.TextBox
        Me.Text仕様１金物９ = New System.Windows.Forms.TextBox
        Me.Text仕様１金物８ = New System.Windows.Forms.TextBox
        Me.Text仕様１金物７ = New System.Windows.Forms.TextBox
        Me.Text仕様１金物６ = New System.Windows.Forms.TextBox
        Me.Text仕様１金物５ = New System.Windows.Forms.TextBox
        Me.Text仕様１金物４ = New System.Windows.Forms.TextBox
        Me.Text仕様１金物３ = New System.Windows.Forms.TextBox
        Me.Text仕様１金物２ = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Text仕様１金物１ = New System.Windows.Forms.TextBox
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.GroupBox73 = New System.Windows.Forms.GroupBox
        Me.CheckＨＡＳＰ起動同時終了 = New System.Windows.Forms.CheckBox
        Me.GroupBox72 = New System.Windows.Forms.GroupBox
        Me.RadioＨＡＳＰ確認３ = New System.Windows.Forms.RadioButton
        Me.RadioＨＡＳＰ確認２ = New System.Windows.Forms.RadioButton
        Me.RadioＨＡＳＰ確認１ = New System.Windows.Forms.RadioButton
        Me.Button設定 = New System.Windows.Forms.Button
        Me.Buttonキャンセル = New System.Windows.Forms.Button
        Me.GroupBox75 = New System.Windows.Forms.GroupBox
        Me.Label２階11 = New System.Windows.Forms.Label
        Me.Label２階10 = New System.Windows.Forms.Label
        Me.Label２階9 = New System.Windows.Forms.Label
        Me.Label２階8 = New System.Windows.Forms.Label
        Me.Label２階7 = New System.Windows.Forms.Label
        Me.Label２階6 = New System.Windows.Forms.Label
        Me.Label２階5 = New System.Windows.Forms.Label
        Me.Label２階4 = New System.Windows.Forms.Label
        Me.Label２階3 = New System.Windows.Forms.Label
        Me.Label２階2 = New System.Windows.Forms.Label
        Me.Label１階11 = New System.Windows.Forms.Label
        Me.Label１階10 = New System.Windows.Forms.Label
        Me.Label１階9 = New System.Windows.Forms.Label
        Me.Label１階8 = New System.Windows.Forms.Label
        Me.Label１階7 = New System.Windows.Forms.Label
        Me.Label１階6 = New System.Windows.Forms.Label
        Me.Label１階5 = New System.Windows.Forms.Label
        Me.Label１階4 = New System.Windows.Forms.Label
        Me.Label１階3 = New System.Windows.Forms.Label
        Me.Label１階2 = New System.Windows.Forms.Label
        Me.Label金物11 = New System.Windows.Forms.Label
        Me.Label金物10 = New System.Windows.Forms.Label
        Me.Label金物9 = New System.Windows.Forms.Label
        Me.Label金物8 = New System.Windows.Forms.Label
        Me.Label金物7 = New System.Windows.Forms.Label
        Me.Label金物6 = New System.Windows.Forms.Label
        Me.Label金物5 = New System.Windows.Forms.Label
        Me.Label金物4 = New System.Windows.Forms.Label
        Me.Label金物3 = New System.Windows.Forms.Label
        Me.Label金物2 = New System.Windows.Forms.Label
        Me.Label符号11 = New System.Windows.Forms.Label
        Me.Label符号10 = New System.Windows.Forms.Label
        Me.Label符号9 = New System.Windows.Forms.Label
        Me.Label符号8 = New System.Windows.Forms.Label
        Me.Label符号7 = New System.Windows.Forms.Label
        Me.Label符号6 = New System.Windows.Forms.Label
        Me.Label符号5 = New System.Windows.Forms.Label
        Me.Label符号4 = New System.Windows.Forms.Label
        Me.Label符号3 = New System.Windows.Forms.Label
        Me.Label符号2 = New System.Windows.Forms.Label
        Me.Label２階1 = New System.Windows.Forms.Label
        Me.Label１階1 = New System.Windows.Forms.Label
        Me.Label金物1 = New System.Windows.Forms.Label
        Me.Label符号1 = New System.Windows.Forms.Label
        Me.Label152 = New System.Windows.Forms.Label
        Me.Label151 = New System.Windows.Forms.Label
        Me.Label150 = New System.Windows.Forms.Label
        Me.Label149 = New System.Windows.Forms.Label
        Me.Label148 = New System.Windows.Forms.Label
        Me.Label147 = New System.Windows.Forms.Label
        Me.Label146 = New System.Windows.Forms.Label
        Me.Label145 = New System.Windows.Forms.Label
        Me.Label144 = New System.Windows.Forms.Label
        Me.Label143 = New System.Windows.Forms.Label
        Me.Label142 = New System.Windows.Forms.Label
        Me.Label141 = New System.Windows.Forms.Label
        Me.Label140 = New System.Windows.Forms.Label
        Me.Label139 = New System.Windows.Forms.Label
        Me.Label138 = New System.Windows.Forms.Label
        Me.Label137 = New System.Windows.Forms.Label
        Me.Label136 = New System.Windows.Forms.Label
        Me.Label135 = New System.Windows.Forms.Label
        Me.Label134 = New System.Windows.Forms.Label
        Me.Label133 = New System.Windows.Forms.Label
        Me.Label132 = New System.Windows.Forms.Label
        Me.Label131 = New System.Windows.Forms.Label
        Me.Label130 = New System.Windows.Forms.Label
        Me.Label129 = New System.Windows.Forms.Label
        Me.Label128 = New System.Windows.Forms.Label
        Me.Label127 = New System.Windows.Forms.Label
        Me.Label126 = New System.Windows.Forms.Label
        Me.Label125 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button金物等Def = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox81.SuspendLayout()
        Me.GroupBox79.SuspendLayout()
        Me.GroupBox77.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox80.SuspendLayout()
        Me.GroupBox39.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.GroupBox42.SuspendLayout()
        Me.GroupBox44.SuspendLayout()
        Me.GroupBox43.SuspendLayout()
        Me.GroupBox71.SuspendLayout()
        Me.GroupBox65.SuspendLayout()
        Me.GroupBox68.SuspendLayout()
        Me.GroupBox66.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox40.SuspendLayout()
        Me.GroupBox37.SuspendLayout()
        Me.GroupBox34.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        Me.GroupBox36.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.GroupBox35.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.Group壁仕様算定.SuspendLayout()
        Me.GroupBox38.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox41.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.GroupBox73.SuspendLayout()
        Me.GroupBox72.SuspendLayout()
        Me.GroupBox75.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.ItemSize = New System.Drawing.Size(140, 17)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(574, 423)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.GroupBox81)
        Me.TabPage1.Controls.Add(Me.GroupBox79)
        Me.TabPage1.Controls.Add(Me.GroupBox77)
        Me.TabPage1.Controls.Add(Me.GroupBox9)
        Me.TabPage1.Controls.Add(Me.GroupBox8)
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Controls.Add(Me.GroupBox10)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 38)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(566, 381)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "グリッド・図面"
        '
        'GroupBox81
        '
        Me.GroupBox81.Controls.Add(Me.Radio表示5)
        Me.GroupBox81.Controls.Add(Me.Radio表示4)
        Me.GroupBox81.Controls.Add(Me.Radio表示3)
        Me.GroupBox81.Controls.Add(Me.Radio表示2)
        Me.GroupBox81.Controls.Add(Me.Radio表示1)
        Me.GroupBox81.Location = New System.Drawing.Point(279, 188)
        Me.GroupBox81.Name = "GroupBox81"
        Me.GroupBox81.Size = New System.Drawing.Size(122, 95)
        Me.GroupBox81.TabIndex = 15
        Me.GroupBox81.TabStop = False
        Me.GroupBox81.Text = "Windows画面表示"
        '
        'Radio表示5
        '
        Me.Radio表示5.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio表示5.Location = New System.Drawing.Point(68, 70)
        Me.Radio表示5.Name = "Radio表示5"
        Me.Radio表示5.Size = New System.Drawing.Size(47, 20)
        Me.Radio表示5.TabIndex = 4
        Me.Radio表示5.TabStop = True
        Me.Radio表示5.Tag = "5"
        Me.Radio表示5.Text = "200%"
        Me.Radio表示5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio表示5.UseVisualStyleBackColor = True
        '
        'Radio表示4
        '
        Me.Radio表示4.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio表示4.Location = New System.Drawing.Point(15, 70)
        Me.Radio表示4.Name = "Radio表示4"
        Me.Radio表示4.Size = New System.Drawing.Size(48, 20)
        Me.Radio表示4.TabIndex = 3
        Me.Radio表示4.TabStop = True
        Me.Radio表示4.Tag = "4"
        Me.Radio表示4.Text = "175%"
        Me.Radio表示4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio表示4.UseVisualStyleBackColor = True
        '
        'Radio表示3
        '
        Me.Radio表示3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio表示3.Location = New System.Drawing.Point(68, 45)
        Me.Radio表示3.Name = "Radio表示3"
        Me.Radio表示3.Size = New System.Drawing.Size(47, 20)
        Me.Radio表示3.TabIndex = 2
        Me.Radio表示3.TabStop = True
        Me.Radio表示3.Tag = "3"
        Me.Radio表示3.Text = "150%"
        Me.Radio表示3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio表示3.UseVisualStyleBackColor = True
        '
        'Radio表示2
        '
        Me.Radio表示2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio表示2.Location = New System.Drawing.Point(15, 45)
        Me.Radio表示2.Name = "Radio表示2"
        Me.Radio表示2.Size = New System.Drawing.Size(48, 20)
        Me.Radio表示2.TabIndex = 1
        Me.Radio表示2.TabStop = True
        Me.Radio表示2.Tag = "2"
        Me.Radio表示2.Text = "125%"
        Me.Radio表示2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio表示2.UseVisualStyleBackColor = True
        '
        'Radio表示1
        '
        Me.Radio表示1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio表示1.Location = New System.Drawing.Point(15, 20)
        Me.Radio表示1.Name = "Radio表示1"
        Me.Radio表示1.Size = New System.Drawing.Size(100, 20)
        Me.Radio表示1.TabIndex = 0
        Me.Radio表示1.TabStop = True
        Me.Radio表示1.Tag = "1"
        Me.Radio表示1.Text = "100% (推奨)"
        Me.Radio表示1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio表示1.UseVisualStyleBackColor = True
        '
        'GroupBox79
        '
        Me.GroupBox79.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox79.Controls.Add(Me.サブパネル表示Check)
        Me.GroupBox79.ForeColor = System.Drawing.Color.Black
        Me.GroupBox79.Location = New System.Drawing.Point(479, 289)
        Me.GroupBox79.Name = "GroupBox79"
        Me.GroupBox79.Size = New System.Drawing.Size(80, 46)
        Me.GroupBox79.TabIndex = 14
        Me.GroupBox79.TabStop = False
        Me.GroupBox79.Text = "サブパネル"
        '
        'サブパネル表示Check
        '
        Me.サブパネル表示Check.AutoSize = True
        Me.サブパネル表示Check.Location = New System.Drawing.Point(15, 19)
        Me.サブパネル表示Check.Name = "サブパネル表示Check"
        Me.サブパネル表示Check.Size = New System.Drawing.Size(48, 16)
        Me.サブパネル表示Check.TabIndex = 2
        Me.サブパネル表示Check.Text = "表示"
        Me.サブパネル表示Check.UseVisualStyleBackColor = True
        '
        'GroupBox77
        '
        Me.GroupBox77.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox77.Controls.Add(Me.CheckＹ方向表示)
        Me.GroupBox77.Controls.Add(Me.Check斜め表示)
        Me.GroupBox77.Enabled = False
        Me.GroupBox77.ForeColor = System.Drawing.Color.Black
        Me.GroupBox77.Location = New System.Drawing.Point(279, 289)
        Me.GroupBox77.Name = "GroupBox77"
        Me.GroupBox77.Size = New System.Drawing.Size(194, 46)
        Me.GroupBox77.TabIndex = 13
        Me.GroupBox77.TabStop = False
        Me.GroupBox77.Text = "壁耐力文字の方向"
        '
        'CheckＹ方向表示
        '
        Me.CheckＹ方向表示.Location = New System.Drawing.Point(7, 15)
        Me.CheckＹ方向表示.Name = "CheckＹ方向表示"
        Me.CheckＹ方向表示.Size = New System.Drawing.Size(88, 28)
        Me.CheckＹ方向表示.TabIndex = 2
        Me.CheckＹ方向表示.Text = "Ｙ方向壁に沿って表示"
        Me.CheckＹ方向表示.UseVisualStyleBackColor = True
        '
        'Check斜め表示
        '
        Me.Check斜め表示.Location = New System.Drawing.Point(104, 15)
        Me.Check斜め表示.Name = "Check斜め表示"
        Me.Check斜め表示.Size = New System.Drawing.Size(88, 28)
        Me.Check斜め表示.TabIndex = 1
        Me.Check斜め表示.Text = "斜め壁に沿って表示"
        Me.Check斜め表示.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox9.Controls.Add(Me.Label15)
        Me.GroupBox9.Controls.Add(Me.Label14)
        Me.GroupBox9.Controls.Add(Me.Label13)
        Me.GroupBox9.Controls.Add(Me.Label12)
        Me.GroupBox9.Controls.Add(Me.Label11)
        Me.GroupBox9.Controls.Add(Me.Label10)
        Me.GroupBox9.Controls.Add(Me.Label9)
        Me.GroupBox9.Controls.Add(Me.Label8)
        Me.GroupBox9.Controls.Add(Me.Label7)
        Me.GroupBox9.Controls.Add(Me.Label6)
        Me.GroupBox9.Controls.Add(Me.Label5)
        Me.GroupBox9.Controls.Add(Me.Text制震分割)
        Me.GroupBox9.Controls.Add(Me.Text制震幅)
        Me.GroupBox9.Controls.Add(Me.Text制震高)
        Me.GroupBox9.Controls.Add(Me.Text制震基点)
        Me.GroupBox9.ForeColor = System.Drawing.Color.Black
        Me.GroupBox9.Location = New System.Drawing.Point(3, 188)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(273, 147)
        Me.GroupBox9.TabIndex = 12
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "制震金具の記号"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Location = New System.Drawing.Point(135, 110)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 24)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "三角形を塗りつぶす密度 ≧ 5"
        Me.Label15.Visible = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Location = New System.Drawing.Point(135, 80)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 24)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "三角形底辺の1/2長さ ≧ 100"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Location = New System.Drawing.Point(135, 50)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(107, 12)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "三角形高さ ≧ 100"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Location = New System.Drawing.Point(135, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(135, 24)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "柱から三角形頂点迄の距離 ≧ 10"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Location = New System.Drawing.Point(110, 80)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(17, 12)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "mm"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Location = New System.Drawing.Point(110, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(17, 12)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "mm"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Location = New System.Drawing.Point(110, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 12)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "mm"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Location = New System.Drawing.Point(15, 110)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "分 割 数"
        Me.Label8.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Location = New System.Drawing.Point(15, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "記 号 幅"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Location = New System.Drawing.Point(15, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "記号高さ"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Location = New System.Drawing.Point(15, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "記号基点"
        '
        'Text制震分割
        '
        Me.Text制震分割.Location = New System.Drawing.Point(74, 107)
        Me.Text制震分割.Name = "Text制震分割"
        Me.Text制震分割.Size = New System.Drawing.Size(35, 19)
        Me.Text制震分割.TabIndex = 9
        Me.Text制震分割.Visible = False
        '
        'Text制震幅
        '
        Me.Text制震幅.Location = New System.Drawing.Point(74, 77)
        Me.Text制震幅.Name = "Text制震幅"
        Me.Text制震幅.Size = New System.Drawing.Size(35, 19)
        Me.Text制震幅.TabIndex = 8
        '
        'Text制震高
        '
        Me.Text制震高.Location = New System.Drawing.Point(74, 47)
        Me.Text制震高.Name = "Text制震高"
        Me.Text制震高.Size = New System.Drawing.Size(35, 19)
        Me.Text制震高.TabIndex = 7
        '
        'Text制震基点
        '
        Me.Text制震基点.Location = New System.Drawing.Point(74, 18)
        Me.Text制震基点.Name = "Text制震基点"
        Me.Text制震基点.Size = New System.Drawing.Size(35, 19)
        Me.Text制震基点.TabIndex = 6
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox8.Controls.Add(Me.Radio拡大倍率６)
        Me.GroupBox8.Controls.Add(Me.Radio拡大倍率５)
        Me.GroupBox8.Controls.Add(Me.Radio拡大倍率４)
        Me.GroupBox8.Controls.Add(Me.Radio拡大倍率３)
        Me.GroupBox8.Controls.Add(Me.Radio拡大倍率２)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Black
        Me.GroupBox8.Location = New System.Drawing.Point(291, 133)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(110, 49)
        Me.GroupBox8.TabIndex = 11
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "拡大倍率"
        '
        'Radio拡大倍率６
        '
        Me.Radio拡大倍率６.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio拡大倍率６.BackColor = System.Drawing.SystemColors.Control
        Me.Radio拡大倍率６.Location = New System.Drawing.Point(83, 18)
        Me.Radio拡大倍率６.Name = "Radio拡大倍率６"
        Me.Radio拡大倍率６.Size = New System.Drawing.Size(20, 20)
        Me.Radio拡大倍率６.TabIndex = 12
        Me.Radio拡大倍率６.TabStop = True
        Me.Radio拡大倍率６.Tag = "6"
        Me.Radio拡大倍率６.Text = "6"
        Me.Radio拡大倍率６.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio拡大倍率６.UseVisualStyleBackColor = False
        '
        'Radio拡大倍率５
        '
        Me.Radio拡大倍率５.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio拡大倍率５.BackColor = System.Drawing.SystemColors.Control
        Me.Radio拡大倍率５.Location = New System.Drawing.Point(64, 18)
        Me.Radio拡大倍率５.Name = "Radio拡大倍率５"
        Me.Radio拡大倍率５.Size = New System.Drawing.Size(20, 20)
        Me.Radio拡大倍率５.TabIndex = 11
        Me.Radio拡大倍率５.TabStop = True
        Me.Radio拡大倍率５.Tag = "5"
        Me.Radio拡大倍率５.Text = "5"
        Me.Radio拡大倍率５.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio拡大倍率５.UseVisualStyleBackColor = False
        '
        'Radio拡大倍率４
        '
        Me.Radio拡大倍率４.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio拡大倍率４.BackColor = System.Drawing.SystemColors.Control
        Me.Radio拡大倍率４.Location = New System.Drawing.Point(45, 18)
        Me.Radio拡大倍率４.Name = "Radio拡大倍率４"
        Me.Radio拡大倍率４.Size = New System.Drawing.Size(20, 20)
        Me.Radio拡大倍率４.TabIndex = 10
        Me.Radio拡大倍率４.TabStop = True
        Me.Radio拡大倍率４.Tag = "4"
        Me.Radio拡大倍率４.Text = "4"
        Me.Radio拡大倍率４.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio拡大倍率４.UseVisualStyleBackColor = False
        '
        'Radio拡大倍率３
        '
        Me.Radio拡大倍率３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio拡大倍率３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio拡大倍率３.Location = New System.Drawing.Point(26, 18)
        Me.Radio拡大倍率３.Name = "Radio拡大倍率３"
        Me.Radio拡大倍率３.Size = New System.Drawing.Size(20, 20)
        Me.Radio拡大倍率３.TabIndex = 9
        Me.Radio拡大倍率３.TabStop = True
        Me.Radio拡大倍率３.Tag = "3"
        Me.Radio拡大倍率３.Text = "3"
        Me.Radio拡大倍率３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio拡大倍率３.UseVisualStyleBackColor = False
        '
        'Radio拡大倍率２
        '
        Me.Radio拡大倍率２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio拡大倍率２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio拡大倍率２.Location = New System.Drawing.Point(7, 18)
        Me.Radio拡大倍率２.Name = "Radio拡大倍率２"
        Me.Radio拡大倍率２.Size = New System.Drawing.Size(20, 20)
        Me.Radio拡大倍率２.TabIndex = 8
        Me.Radio拡大倍率２.TabStop = True
        Me.Radio拡大倍率２.Tag = "2"
        Me.Radio拡大倍率２.Text = "2"
        Me.Radio拡大倍率２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio拡大倍率２.UseVisualStyleBackColor = False
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox7.Controls.Add(Me.Radio画面標準５)
        Me.GroupBox7.Controls.Add(Me.Radio画面標準４)
        Me.GroupBox7.Controls.Add(Me.Radio画面標準３)
        Me.GroupBox7.Controls.Add(Me.Radio画面標準２)
        Me.GroupBox7.Controls.Add(Me.Radio画面標準１)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Black
        Me.GroupBox7.Location = New System.Drawing.Point(176, 133)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(110, 49)
        Me.GroupBox7.TabIndex = 10
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "画面標準時"
        '
        'Radio画面標準５
        '
        Me.Radio画面標準５.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio画面標準５.BackColor = System.Drawing.SystemColors.Control
        Me.Radio画面標準５.Location = New System.Drawing.Point(83, 18)
        Me.Radio画面標準５.Name = "Radio画面標準５"
        Me.Radio画面標準５.Size = New System.Drawing.Size(20, 20)
        Me.Radio画面標準５.TabIndex = 12
        Me.Radio画面標準５.TabStop = True
        Me.Radio画面標準５.Tag = "5"
        Me.Radio画面標準５.Text = "5"
        Me.Radio画面標準５.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio画面標準５.UseVisualStyleBackColor = False
        '
        'Radio画面標準４
        '
        Me.Radio画面標準４.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio画面標準４.BackColor = System.Drawing.SystemColors.Control
        Me.Radio画面標準４.Location = New System.Drawing.Point(64, 18)
        Me.Radio画面標準４.Name = "Radio画面標準４"
        Me.Radio画面標準４.Size = New System.Drawing.Size(20, 20)
        Me.Radio画面標準４.TabIndex = 11
        Me.Radio画面標準４.TabStop = True
        Me.Radio画面標準４.Tag = "4"
        Me.Radio画面標準４.Text = "4"
        Me.Radio画面標準４.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio画面標準４.UseVisualStyleBackColor = False
        '
        'Radio画面標準３
        '
        Me.Radio画面標準３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio画面標準３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio画面標準３.Location = New System.Drawing.Point(45, 18)
        Me.Radio画面標準３.Name = "Radio画面標準３"
        Me.Radio画面標準３.Size = New System.Drawing.Size(20, 20)
        Me.Radio画面標準３.TabIndex = 10
        Me.Radio画面標準３.TabStop = True
        Me.Radio画面標準３.Tag = "3"
        Me.Radio画面標準３.Text = "3"
        Me.Radio画面標準３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio画面標準３.UseVisualStyleBackColor = False
        '
        'Radio画面標準２
        '
        Me.Radio画面標準２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio画面標準２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio画面標準２.Location = New System.Drawing.Point(26, 18)
        Me.Radio画面標準２.Name = "Radio画面標準２"
        Me.Radio画面標準２.Size = New System.Drawing.Size(20, 20)
        Me.Radio画面標準２.TabIndex = 9
        Me.Radio画面標準２.TabStop = True
        Me.Radio画面標準２.Tag = "2"
        Me.Radio画面標準２.Text = "2"
        Me.Radio画面標準２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio画面標準２.UseVisualStyleBackColor = False
        '
        'Radio画面標準１
        '
        Me.Radio画面標準１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio画面標準１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio画面標準１.Location = New System.Drawing.Point(7, 18)
        Me.Radio画面標準１.Name = "Radio画面標準１"
        Me.Radio画面標準１.Size = New System.Drawing.Size(20, 20)
        Me.Radio画面標準１.TabIndex = 8
        Me.Radio画面標準１.TabStop = True
        Me.Radio画面標準１.Tag = "1"
        Me.Radio画面標準１.Text = "1"
        Me.Radio画面標準１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio画面標準１.UseVisualStyleBackColor = False
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox10.Controls.Add(Me.GroupBox12)
        Me.GroupBox10.Controls.Add(Me.GroupBox13)
        Me.GroupBox10.Controls.Add(Me.GroupBox11)
        Me.GroupBox10.ForeColor = System.Drawing.Color.Black
        Me.GroupBox10.Location = New System.Drawing.Point(406, 3)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(157, 280)
        Me.GroupBox10.TabIndex = 9
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "通り芯"
        '
        'GroupBox12
        '
        Me.GroupBox12.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox12.Controls.Add(Me.Radio通り芯Ｙ7)
        Me.GroupBox12.Controls.Add(Me.Radio通り芯Ｙ6)
        Me.GroupBox12.Controls.Add(Me.Radio通り芯Ｙ5)
        Me.GroupBox12.Controls.Add(Me.Radio通り芯Ｙ4)
        Me.GroupBox12.Controls.Add(Me.Radio通り芯Ｙ3)
        Me.GroupBox12.Controls.Add(Me.Radio通り芯Ｙ2)
        Me.GroupBox12.Controls.Add(Me.Radio通り芯Ｙ1)
        Me.GroupBox12.ForeColor = System.Drawing.Color.Black
        Me.GroupBox12.Location = New System.Drawing.Point(3, 115)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(151, 95)
        Me.GroupBox12.TabIndex = 11
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Ｙ軸名変更"
        '
        'Radio通り芯Ｙ7
        '
        Me.Radio通り芯Ｙ7.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio通り芯Ｙ7.BackColor = System.Drawing.SystemColors.Control
        Me.Radio通り芯Ｙ7.Location = New System.Drawing.Point(77, 71)
        Me.Radio通り芯Ｙ7.Name = "Radio通り芯Ｙ7"
        Me.Radio通り芯Ｙ7.Size = New System.Drawing.Size(60, 20)
        Me.Radio通り芯Ｙ7.TabIndex = 6
        Me.Radio通り芯Ｙ7.TabStop = True
        Me.Radio通り芯Ｙ7.Tag = "7"
        Me.Radio通り芯Ｙ7.Text = "ａｂｃ"
        Me.Radio通り芯Ｙ7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio通り芯Ｙ7.UseVisualStyleBackColor = False
        '
        'Radio通り芯Ｙ6
        '
        Me.Radio通り芯Ｙ6.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio通り芯Ｙ6.BackColor = System.Drawing.SystemColors.Control
        Me.Radio通り芯Ｙ6.Location = New System.Drawing.Point(12, 71)
        Me.Radio通り芯Ｙ6.Name = "Radio通り芯Ｙ6"
        Me.Radio通り芯Ｙ6.Size = New System.Drawing.Size(60, 20)
        Me.Radio通り芯Ｙ6.TabIndex = 5
        Me.Radio通り芯Ｙ6.TabStop = True
        Me.Radio通り芯Ｙ6.Tag = "6"
        Me.Radio通り芯Ｙ6.Text = "ＡＢＣ"
        Me.Radio通り芯Ｙ6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio通り芯Ｙ6.UseVisualStyleBackColor = False
        '
        'Radio通り芯Ｙ5
        '
        Me.Radio通り芯Ｙ5.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio通り芯Ｙ5.BackColor = System.Drawing.SystemColors.Control
        Me.Radio通り芯Ｙ5.Location = New System.Drawing.Point(77, 52)
        Me.Radio通り芯Ｙ5.Name = "Radio通り芯Ｙ5"
        Me.Radio通り芯Ｙ5.Size = New System.Drawing.Size(60, 20)
        Me.Radio通り芯Ｙ5.TabIndex = 4
        Me.Radio通り芯Ｙ5.TabStop = True
        Me.Radio通り芯Ｙ5.Tag = "5"
        Me.Radio通り芯Ｙ5.Text = "①②③"
        Me.Radio通り芯Ｙ5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio通り芯Ｙ5.UseVisualStyleBackColor = False
        '
        'Radio通り芯Ｙ4
        '
        Me.Radio通り芯Ｙ4.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio通り芯Ｙ4.BackColor = System.Drawing.SystemColors.Control
        Me.Radio通り芯Ｙ4.Location = New System.Drawing.Point(12, 52)
        Me.Radio通り芯Ｙ4.Name = "Radio通り芯Ｙ4"
        Me.Radio通り芯Ｙ4.Size = New System.Drawing.Size(60, 20)
        Me.Radio通り芯Ｙ4.TabIndex = 3
        Me.Radio通り芯Ｙ4.TabStop = True
        Me.Radio通り芯Ｙ4.Tag = "4"
        Me.Radio通り芯Ｙ4.Text = "１２３"
        Me.Radio通り芯Ｙ4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio通り芯Ｙ4.UseVisualStyleBackColor = False
        '
        'Radio通り芯Ｙ3
        '
        Me.Radio通り芯Ｙ3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio通り芯Ｙ3.BackColor = System.Drawing.SystemColors.Control
        Me.Radio通り芯Ｙ3.Location = New System.Drawing.Point(77, 33)
        Me.Radio通り芯Ｙ3.Name = "Radio通り芯Ｙ3"
        Me.Radio通り芯Ｙ3.Size = New System.Drawing.Size(60, 20)
        Me.Radio通り芯Ｙ3.TabIndex = 2
        Me.Radio通り芯Ｙ3.TabStop = True
        Me.Radio通り芯Ｙ3.Tag = "3"
        Me.Radio通り芯Ｙ3.Text = "イロハ"
        Me.Radio通り芯Ｙ3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio通り芯Ｙ3.UseVisualStyleBackColor = False
        '
        'Radio通り芯Ｙ2
        '
        Me.Radio通り芯Ｙ2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio通り芯Ｙ2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio通り芯Ｙ2.Location = New System.Drawing.Point(12, 33)
        Me.Radio通り芯Ｙ2.Name = "Radio通り芯Ｙ2"
        Me.Radio通り芯Ｙ2.Size = New System.Drawing.Size(60, 20)
        Me.Radio通り芯Ｙ2.TabIndex = 1
        Me.Radio通り芯Ｙ2.TabStop = True
        Me.Radio通り芯Ｙ2.Tag = "2"
        Me.Radio通り芯Ｙ2.Text = "いろは"
        Me.Radio通り芯Ｙ2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio通り芯Ｙ2.UseVisualStyleBackColor = False
        '
        'Radio通り芯Ｙ1
        '
        Me.Radio通り芯Ｙ1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio通り芯Ｙ1.BackColor = System.Drawing.SystemColors.Control
        Me.Radio通り芯Ｙ1.Location = New System.Drawing.Point(12, 14)
        Me.Radio通り芯Ｙ1.Name = "Radio通り芯Ｙ1"
        Me.Radio通り芯Ｙ1.Size = New System.Drawing.Size(125, 20)
        Me.Radio通り芯Ｙ1.TabIndex = 0
        Me.Radio通り芯Ｙ1.TabStop = True
        Me.Radio通り芯Ｙ1.Tag = "1"
        Me.Radio通り芯Ｙ1.Text = "デフォルト"
        Me.Radio通り芯Ｙ1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio通り芯Ｙ1.UseVisualStyleBackColor = False
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Radio原点右下)
        Me.GroupBox13.Controls.Add(Me.Radio原点左下)
        Me.GroupBox13.Controls.Add(Me.Radio原点右上)
        Me.GroupBox13.Controls.Add(Me.Radio原点左上)
        Me.GroupBox13.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox13.ForeColor = System.Drawing.Color.Black
        Me.GroupBox13.Location = New System.Drawing.Point(3, 216)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(151, 61)
        Me.GroupBox13.TabIndex = 10
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "原点位置"
        '
        'Radio原点右下
        '
        Me.Radio原点右下.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio原点右下.AutoSize = True
        Me.Radio原点右下.BackColor = System.Drawing.SystemColors.Control
        Me.Radio原点右下.Location = New System.Drawing.Point(95, 34)
        Me.Radio原点右下.Name = "Radio原点右下"
        Me.Radio原点右下.Size = New System.Drawing.Size(39, 22)
        Me.Radio原点右下.TabIndex = 10
        Me.Radio原点右下.TabStop = True
        Me.Radio原点右下.Tag = "4"
        Me.Radio原点右下.Text = "右下"
        Me.Radio原点右下.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio原点右下.UseVisualStyleBackColor = False
        '
        'Radio原点左下
        '
        Me.Radio原点左下.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio原点左下.AutoSize = True
        Me.Radio原点左下.BackColor = System.Drawing.SystemColors.Control
        Me.Radio原点左下.Location = New System.Drawing.Point(56, 34)
        Me.Radio原点左下.Name = "Radio原点左下"
        Me.Radio原点左下.Size = New System.Drawing.Size(39, 22)
        Me.Radio原点左下.TabIndex = 9
        Me.Radio原点左下.TabStop = True
        Me.Radio原点左下.Tag = "1"
        Me.Radio原点左下.Text = "左下"
        Me.Radio原点左下.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio原点左下.UseVisualStyleBackColor = False
        '
        'Radio原点右上
        '
        Me.Radio原点右上.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio原点右上.AutoSize = True
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
