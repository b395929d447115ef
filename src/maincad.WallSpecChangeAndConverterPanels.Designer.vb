Partial Class maincad
    Inherits System.Windows.Forms.Form

    Friend WithEvents Text壁仕変４０ As System.Windows.Forms.TextBox
    Friend WithEvents Button壁仕変戻る As System.Windows.Forms.Button
    Friend WithEvents Button壁仕変設定 As System.Windows.Forms.Button
    Friend WithEvents Button壁仕変クリア As System.Windows.Forms.Button
    Friend WithEvents Text壁仕変２２ As System.Windows.Forms.TextBox
    Friend WithEvents Label262 As System.Windows.Forms.Label
    Friend WithEvents Label261 As System.Windows.Forms.Label
    Friend WithEvents Text壁仕変３３ As System.Windows.Forms.TextBox
    Friend WithEvents Text壁仕変２３ As System.Windows.Forms.TextBox
    Friend WithEvents Text壁仕変１３ As System.Windows.Forms.TextBox
    Friend WithEvents Label260 As System.Windows.Forms.Label
    Friend WithEvents Text壁仕変３１ As System.Windows.Forms.TextBox
    Friend WithEvents Text壁仕変２１ As System.Windows.Forms.TextBox
    Friend WithEvents Text壁仕変１１ As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox40 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio壁仕変筋902 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio壁仕変筋452 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio壁仕変筋302 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio壁仕変筋90 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio壁仕変筋45 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio壁仕変筋30 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio壁仕変筋なし As System.Windows.Forms.RadioButton
    Friend WithEvents Text壁仕変３０ As System.Windows.Forms.TextBox
    Friend WithEvents Text壁仕変２０ As System.Windows.Forms.TextBox
    Friend WithEvents Text壁仕変１０ As System.Windows.Forms.TextBox
    Friend WithEvents Label257 As System.Windows.Forms.Label
    Friend WithEvents Label258 As System.Windows.Forms.Label
    Friend WithEvents Label259 As System.Windows.Forms.Label
    Friend WithEvents Panel耐震Converter As System.Windows.Forms.Panel
    Friend WithEvents Button耐震Ｃｏｎクリア As System.Windows.Forms.Button
    Friend WithEvents Button耐震Ｃｏｎ不明 As System.Windows.Forms.Button
    Friend WithEvents Label耐震Ｃｏｎ合計 As System.Windows.Forms.Label
    Friend WithEvents Label270 As System.Windows.Forms.Label
    Friend WithEvents Label耐震Ｃｏｎ３ As System.Windows.Forms.Label
    Friend WithEvents Label耐震Ｃｏｎ２ As System.Windows.Forms.Label
    Friend WithEvents Label耐震Ｃｏｎ１ As System.Windows.Forms.Label
    Friend WithEvents Label264 As System.Windows.Forms.Label
    Friend WithEvents Label265 As System.Windows.Forms.Label
    Friend WithEvents Label266 As System.Windows.Forms.Label
    Friend WithEvents Combo耐震Ｃｏｎ３ As System.Windows.Forms.ComboBox
    Friend WithEvents Combo耐震Ｃｏｎ２ As System.Windows.Forms.ComboBox
    Friend WithEvents Combo耐震Ｃｏｎ１ As System.Windows.Forms.ComboBox
    Friend WithEvents Panel精密荷重設定 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox41 As System.Windows.Forms.GroupBox
    Friend WithEvents Label281 As System.Windows.Forms.Label
    Friend WithEvents Text精荷設１階７ As System.Windows.Forms.TextBox
    Friend WithEvents Text精荷設２階７ As System.Windows.Forms.TextBox
    Friend WithEvents Text精荷設３階７ As System.Windows.Forms.TextBox
    Friend WithEvents Label280 As System.Windows.Forms.Label
    Friend WithEvents Text精荷設１階６ As System.Windows.Forms.TextBox
    Friend WithEvents Text精荷設２階６ As System.Windows.Forms.TextBox

End Class
