Public Class FormsTests

    ' ヘルプ: the menu item disables the main window and opens HelpForm; closing it gives the window back.
    <Fact>
    Public Sub HelpGivesTheMainWindowBack()
        Dim m As maincad = My.Forms.maincad
        m.Show()
        m.ヘルプToolStripMenuItem1.PerformClick()
        Assert.False(m.Enabled)
        Assert.True(My.Forms.HelpForm.Visible)
        My.Forms.HelpForm.Button閉じる.PerformClick()
        Assert.True(m.Enabled)
        Assert.False(HelpFormChk)
    End Sub

    ' 設計者選択: a registered designer is kept in KihonFolder and, chosen again later, fills the Text設計 fields.
    <Fact>
    Public Sub DesignerChoiceFillsTheDesignerFields()
        Dim m As maincad = My.Forms.maincad
        m.Show()
        KihonFolder = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())
        IO.Directory.CreateDirectory(KihonFolder)
        m.Text設計事名１.Text = "黒田設計" : m.Text設計氏名.Text = "黒田　一" : m.Text設計住所２.Text = "二丁目"
        Events.Raise(m.Button設計者選択, "Click", EventArgs.Empty)
        My.Forms.sekeisya.Button登録.PerformClick()
        My.Forms.sekeisya.Button閉じる.PerformClick()
        m.Text設計事名１.Text = "" : m.Text設計氏名.Text = "" : m.Text設計住所２.Text = ""

        Events.Raise(m.Button設計者選択, "Click", EventArgs.Empty)
        Assert.False(m.TabControl1.Enabled)
        My.Forms.sekeisya.List設計者.SelectedIndex = 0
        My.Forms.sekeisya.Button選択.PerformClick()
        Assert.Equal("黒田設計", m.Text設計事名１.Text)
        Assert.Equal("黒田　一", m.Text設計氏名.Text)
        Assert.Equal("二丁目", m.Text設計住所２.Text)
        Assert.True(m.TabControl1.Enabled)
        Assert.False(SekeiFormChk)
    End Sub

    ' 原点移動 (全階): the entered point becomes the origin of every floor's data.
    <Fact>
    Public Sub OriginMoveShiftsThePlan()
        Dim m As maincad = My.Forms.maincad
        m.Show()
        LineCount = 2 : Kaisu = 1
        For i = 1 To 2
            CadData(i, 0) = 1 : CadData(i, 1) = 1000 : CadData(i, 2) = 2000 : CadData(i, 3) = 3000 : CadData(i, 4) = 2000 : CadData(i, 8) = i
        Next
        m.全ＤＡＴＡToolStripMenuItem.PerformClick()
        Dim z As zokuseihensyu1 = My.Forms.zokuseihensyu1
        z.Text原点Ｘ.Text = "1000" : z.Text原点Ｙ.Text = "500"
        z.ButtonＯＫ.PerformClick()
        Assert.Equal(0.0, CDbl(CadData(2, 1)))
        Assert.Equal(1500.0, CDbl(CadData(2, 4)))
        Assert.True(m.前に戻すToolStripMenuItem.Enabled)
        Assert.True(m.main_bord.Enabled)
    End Sub

End Class
