Partial Class maincad
    Inherits System.Windows.Forms.Form

    Friend WithEvents テキスト全選択ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 床剛性範囲下地塗ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button劣化度差違 As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator43 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 読込履歴ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴01ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents 読込履歴02ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴03ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴04ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴05ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴06ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴07ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴08ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴09ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴10ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴11ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴12ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴13ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴14ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴15ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴16ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴17ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴18ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴19ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴20ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込履歴クリアToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 軸組と一覧ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 起動不具合ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListBox7 As System.Windows.Forms.ListBox
    Friend WithEvents RadioButton境界線 As System.Windows.Forms.RadioButton
    Friend WithEvents 床剛性一覧表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 赤枠異常ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ＤＸＦ出力当階ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ＤＸＦ出力全階ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListBox8 As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox34 As System.Windows.Forms.GroupBox
    Friend WithEvents Text地盤基礎サンプル As System.Windows.Forms.TextBox
    Friend WithEvents Button地盤サンプル保存 As System.Windows.Forms.Button
    Friend WithEvents Label201 As System.Windows.Forms.Label
    Friend WithEvents Label基礎仕様DF As System.Windows.Forms.Label
    Friend WithEvents Button筋かい耐力計算 As System.Windows.Forms.Button
    Friend WithEvents 壁仕様精密窓掃出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents グリッド表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 補助線延長ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 補助線連結ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
