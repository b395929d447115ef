Partial Class SankozuSansyo
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button存在部位クリア As System.Windows.Forms.Button
    Friend WithEvents Group水平構面仕様 As System.Windows.Forms.GroupBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    Friend WithEvents Check最前面 As System.Windows.Forms.CheckBox
    Friend WithEvents Label仕様番号 As System.Windows.Forms.Label
    Friend WithEvents Radio地盤状況11 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio地盤状況10 As System.Windows.Forms.RadioButton

End Class
