' Two menu handlers each enter an auxiliary-line editing mode. Each saves the current status-bar
' text into Word1, shows click instructions, and disables the menus, panels, lists and undo
' controls. The handlers differ only in the prompt and the value written to HojoHensyu: 1 for
' extending or shortening a line, 2 for joining two lines.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the status-bar text from before a mode began. Each handler overwrites it, so entering
    ''' a second mode while one is active stores the first mode's prompt instead.
    ''' </summary>
    Dim Word1 As String

    Private Sub 補助線延長ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 補助線延長ToolStripMenuItem.Click
        ' Read before the prompt replaces it, so the earlier text stays available.
        word1 = ToolStripStatusLabel1.Text
        ToolStripStatusLabel1.Text = "　変更補助線を左クリック、延長・短縮する位置を左クリック　終了：右クリック"

        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        ' The side panels and lists are locked as well, so none of them can be used while the mode
        ' is active.
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        Panel属性移動.Enabled = False
        ListBox7.Enabled = False
        Group精密Box.Enabled = False
        List室名一覧.Enabled = False
        Button接合金物一覧.Enabled = False
        Panel筋かい表.Enabled = False
        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False

        ' Set last, after the interface is locked.
        HojoHensyu = 1
    End Sub

    Private Sub 補助線連結ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 補助線連結ToolStripMenuItem.Click

        word1 = ToolStripStatusLabel1.Text
        ToolStripStatusLabel1.Text = "　連結する２本の補助線を左クリック　終了：右クリック"
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        Panel属性移動.Enabled = False
        ListBox7.Enabled = False
        Group精密Box.Enabled = False
        List室名一覧.Enabled = False
        Button接合金物一覧.Enabled = False
        Panel筋かい表.Enabled = False
        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False

        ' The steps above match the extend handler exactly, so this value alone tells the two
        ' modes apart.
        HojoHensyu = 2
    End Sub

End Class
