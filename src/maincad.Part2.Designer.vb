Partial Class maincad
    Friend WithEvents Check劣化１０未満２ As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
End Class
