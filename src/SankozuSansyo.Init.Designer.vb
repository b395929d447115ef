Partial Class SankozuSansyo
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
End Class
