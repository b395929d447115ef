Public Class MaincadDesignerTests

    ' The main window as the program makes it: its boards, its autosave timer and a setting group of the first tab.
    <Fact>
    Public Sub MainWindowHasItsBoardsTimerAndSettingGroups()
        Dim f As maincad = My.Forms.maincad
        Assert.Same(f, f.main_bord.Parent)
        Assert.True(f.main_bord.Width > 0 AndAlso f.main_bord.Height > 0)
        Assert.Equal(f.Panel座標面積.Left, f.main_bord.Left)
        Assert.True(f.main_bord.Right <= f.ClientSize.Width)
        Assert.Same(f, f.sub_bord.Parent)
        Assert.NotNull(f.Timer2.Site)
        Assert.Equal(1000, f.Timer2.Interval)
        Assert.Same(f.GroupBox17, f.Radio地域係数10.Parent)
        Assert.Same(f.Panel設計概要, f.GroupBox17.Parent)
        Assert.Equal(11, f.ShapeContainer1.Shapes.Count)
    End Sub

End Class
