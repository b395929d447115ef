Partial Class insatu
    Inherits System.Windows.Forms.Form

    Friend WithEvents Check軸組Ｙ方向 As System.Windows.Forms.CheckBox
    Friend WithEvents Check軸組Ｘ方向 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio部分印刷 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio全頁印刷無 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio全頁印刷有 As System.Windows.Forms.RadioButton
    Friend WithEvents Check耐力要２階 As System.Windows.Forms.CheckBox
    Friend WithEvents Check耐力要３階 As System.Windows.Forms.CheckBox
    Friend WithEvents Check耐力要１階 As System.Windows.Forms.CheckBox
    Friend WithEvents Check注意事項 As System.Windows.Forms.CheckBox
    Friend WithEvents Check必要保有耐力 As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化度低減 As System.Windows.Forms.CheckBox
    Friend WithEvents Check耐力要素 As System.Windows.Forms.CheckBox
    Friend WithEvents Check床面積 As System.Windows.Forms.CheckBox
    Friend WithEvents Check水平構２階 As System.Windows.Forms.CheckBox
    Friend WithEvents Check水平構３階 As System.Windows.Forms.CheckBox
    Friend WithEvents Check水平構１階 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Check平面劣化 As System.Windows.Forms.CheckBox
    Friend WithEvents Check平面接合 As System.Windows.Forms.CheckBox
    Friend WithEvents Check平面基礎 As System.Windows.Forms.CheckBox
    Friend WithEvents Check平面改修 As System.Windows.Forms.CheckBox
    Friend WithEvents Check壁仕様一覧 As System.Windows.Forms.CheckBox
    Friend WithEvents Check建物概要 As System.Windows.Forms.CheckBox
    Friend WithEvents Check水平構面 As System.Windows.Forms.CheckBox
    Friend WithEvents Check平面図 As System.Windows.Forms.CheckBox
    Friend WithEvents Check全頁選択 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Check室名表示 As System.Windows.Forms.CheckBox
    Friend WithEvents ListBox4 As System.Windows.Forms.ListBox
    Friend WithEvents Check接合 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Check直下率 As System.Windows.Forms.CheckBox
    Friend WithEvents Checkズレ修正 As System.Windows.Forms.CheckBox
End Class
